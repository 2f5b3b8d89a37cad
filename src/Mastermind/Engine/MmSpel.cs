namespace Mastermind.Engine;

/// <summary>
/// De spellogica, los van scherm en geluid.
///
/// Het bord heeft 17 regels van 5 kolommen; rij 17 bevat de oplossing zodra die getoond wordt.
/// </summary>
public sealed partial class MmSpel
{
    public const int MaxRegels = 17;
    public const int MaxKolommen = 5;
    public const int AantalKleuren = 9;
    public const int Leeg = 0;

    private readonly Random toeval;
    /// <summary>
    /// The extra row holds the solution.
    /// </summary>
    private readonly int[,] bord = new int[MaxRegels + 1, MaxKolommen];   // rij 17 is de oplossing
    /// <summary>
    /// Feedback is stored only for the 17 guess rows, not for the solution row.
    /// </summary>
    private readonly int[] posGoed = new int[MaxRegels];                  // per regel: aantal op de goede plek
    private readonly int[] kleurGoed = new int[MaxRegels];
    private readonly int[] geheim = new int[MaxKolommen];

    /// <summary>Met een zaad is het telkens hetzelfde spel, bijvoorbeeld voor tests.</summary>
    public MmSpel(int? zaad = null)
    {
        toeval = zaad is int z ? new Random(z) : new Random();
        NieuwSpel();
    }

    public int Regel { get; private set; }        // het regelnummer dat ingevuld wordt; 0 t/m 16
    /// <summary>
    /// The value 5 means the cursor is past the last column, and Invoeren then refuses.
    /// </summary>
    public int PosInRegel { get; private set; }   // de kolom waar de volgende kleur komt; 0 t/m 5
    public Stand Stand { get; private set; }
    public bool OplossingZichtbaar { get; private set; }

    /// <summary>Het aantal beoordeelde regels; na winst telt de winnende regel mee.</summary>
    public int GebruikteRegels => Regel;

    /// <summary>Het bord: regel 0 t/m 16, kolom 0 t/m 4; 17 is de oplossing.</summary>
    public int this[int regel, int kolom] => bord[regel, kolom];

    /// <summary>Van een beoordeelde regel: het aantal kleuren op de goede plek.</summary>
    public int PosGoedVan(int regel) => posGoed[regel];

    /// <summary>Van een beoordeelde regel: het aantal goede kleuren op de verkeerde plek.</summary>
    public int KleurGoedVan(int regel) => kleurGoed[regel];

    /// <summary>Of de regel al beoordeeld is.</summary>
    public bool IsBeoordeeld(int regel) => regel < Regel;

    public IReadOnlyList<int> Geheim => geheim;

    /// <summary>Of de huidige regel helemaal ingevuld is.</summary>
    public bool RegelVol
    {
        get
        {
            for (int i = 0; i < MaxKolommen; i++)
                if (bord[Regel, i] == Leeg) return false;
            return true;
        }
    }

    /// <summary>Zet een kleur op de invoegpositie en schuift die een plek op. Werkt alleen tijdens het spel en zolang de invoegpositie binnen de regel ligt.</summary>
    public bool Invoeren(int kleur)
    {
        if (Stand != Stand.Bezig) return false;
        if (kleur < 1 || kleur > AantalKleuren) return false;
        if (PosInRegel >= MaxKolommen) return false;
        // The colour is written first and the cursor moves after, so filling column 4 leaves
        // PosInRegel at 5.
        bord[Regel, PosInRegel++] = kleur;
        return true;
    }

    /// <summary>Wijst de plek in de regel aan waar de volgende kleur komt, een positie 0 t/m 4.</summary>
    public bool Positie(int kolom)
    {
        if (Stand != Stand.Bezig) return false;
        if (kolom < 0 || kolom >= MaxKolommen) return false;
        // The cell is not cleared; the next Invoeren overwrites it.
        PosInRegel = kolom;
        return true;
    }

    /// <summary>Haalt de kleur links van de invoegpositie weer weg.</summary>
    public bool Terug()
    {
        if (Stand != Stand.Bezig || PosInRegel == 0) return false;
        // The cursor moves back first, so the cell left of the old position is cleared.
        bord[Regel, --PosInRegel] = Leeg;
        return true;
    }

    /// <summary>Wist de ingevulde regel en legt de invoegpositie op de eerste kolom.</summary>
    public bool Wissen()
    {
        if (Stand != Stand.Bezig) return false;
        for (int i = 0; i < MaxKolommen; i++) bord[Regel, i] = Leeg;
        PosInRegel = 0;
        return true;
    }

    /// <summary>Telt goed en half goed in de ingevulde regel, schuift naar de volgende, en bepaalt of er gewonnen of verloren is.</summary>
    public bool Beoordelen()
    {
        if (Stand != Stand.Bezig) return false;
        Span<int> gok = stackalloc int[MaxKolommen];
        for (int i = 0; i < MaxKolommen; i++) gok[i] = bord[Regel, i];
        Tel(gok, geheim, out int goed, out int kleur);
        posGoed[Regel] = goed;
        kleurGoed[Regel] = kleur;
        ++Regel;
        PosInRegel = 0;

        // Winning is checked before losing, so a correct seventeenth row still wins.
        if (goed == MaxKolommen) Stand = Stand.Gewonnen;
        else if (Regel >= MaxRegels) Stand = Stand.Verloren;
        return true;
    }

    /// <summary>Zet de geheime combinatie in regel 17, voor aan het eind of na opgeven.</summary>
    public void ToonOplossing()
    {
        for (int i = 0; i < MaxKolommen; i++) bord[MaxRegels, i] = geheim[i];
        OplossingZichtbaar = true;
    }

    /// <summary>
    /// Telt het aantal kleuren op de goede plek, en het aantal kleuren uit
    /// <paramref name="gok"/> dat elders in het geheim voorkomt; elke plek telt hooguit een keer.
    /// </summary>
    public static void Tel(ReadOnlySpan<int> gok, ReadOnlySpan<int> geheim, out int posGoed, out int kleurGoed)
    {
        // Kleuren die niet op de goede plek staan, per kleur geteld in gok en geheim.
        Span<int> overigGok = stackalloc int[AantalKleuren + 1];
        // Index 0 (Leeg) is never counted. Size 10 lets colour 9 be used directly as an index.
        Span<int> overigGeheim = stackalloc int[AantalKleuren + 1];
        posGoed = 0;
        for (int k = 0; k < gok.Length; k++)
        {
            // An empty cell never counts as in place, not even against an empty cell.
            if (gok[k] != Leeg && gok[k] == geheim[k])
                ++posGoed;
            else
            {
                if (gok[k] != Leeg) overigGok[gok[k]]++;
                if (geheim[k] != Leeg) overigGeheim[geheim[k]]++;
            }
        }
        kleurGoed = 0;
        // For each colour, the smaller of the two leftover counts is taken. Example: guess 1 1 2 3
        // 4 against secret 1 2 1 5 6 gives one in place. The leftover guess 1 2 3 4 and leftover
        // secret 2 1 5 6 share colours 1 and 2, giving 2.
        for (int c = 1; c <= AantalKleuren; c++)
            kleurGoed += Math.Min(overigGok[c], overigGeheim[c]);
    }

    /// <summary>
    /// De oorspronkelijke telling: elke kleur in de gok wordt tegen elke andere plek in het
    /// geheim vergeleken, zodat dubbele kleuren meervoudig meetellen.
    /// </summary>
    public static void TelZoalsOrigineel(ReadOnlySpan<int> gok, ReadOnlySpan<int> geheim, out int posGoed, out int kleurGoed)
    {
        posGoed = 0;
        kleurGoed = 0;
        for (int i = 0; i < gok.Length; i++)
        {
            if (gok[i] == geheim[i]) posGoed++;
            // Example: guess 1 1 2 2 2 against secret 3 3 1 4 4 counts both 1s against the single
            // 1 in the secret, giving 2 where Tel gives 1.
            for (int j = 0; j < geheim.Length; j++)
                if (gok[i] == geheim[j] && i != j) kleurGoed++;
        }
    }
}
