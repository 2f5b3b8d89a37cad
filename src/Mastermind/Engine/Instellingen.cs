namespace Mastermind.Engine;

/// <summary>Wat het programma onthoudt van de vorige keer: de keuzes uit de menu's
/// Beeld en Taal. Bewaard in de map van de gebruiker als gewone tekst, een keuze per regel;
/// staat er niets, dan blijft het standaard.</summary>
public static class Instellingen
{
    /// <summary>
    /// The file sits in the per-user application data folder.
    /// </summary>
    private static readonly string Bestand = Path.Combine(
        Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Mastermind", "instellingen.txt");

    /// <summary>De schaal: 0 laat het programma zelf kiezen wat op dit scherm past, anders 1, 2 of 3.</summary>
    public static int Schaal { get; set; } = 0;
    public static bool Geluid { get; set; } = true;
    public static Tekenwijze Tekening { get; set; } = Tekenwijze.Gerekend;

    /// <summary>Leest de instellingen; als het niet lukt, blijven de standaardwaarden gelden en is Fout gezet.</summary>
    public static void Lees()
    {
        Fout = null;
        try
        {
            if (!File.Exists(Bestand)) return;
            foreach (string regel in File.ReadAllLines(Bestand))
            {
                int i = regel.IndexOf('=');
                // Lines without '=' are skipped, so the heading line is ignored. Unknown keys
                // match no case and are ignored too.
                if (i < 0) continue;
                string sleutel = regel[..i].Trim().ToLowerInvariant();
                string waarde = regel[(i + 1)..].Trim();
                switch (sleutel)
                {
                    // Any value other than "en" means Dutch.
                    case "taal": Taal.Engels = waarde.Equals("en", StringComparison.OrdinalIgnoreCase); break;
                    // A value that is not a number leaves the default. Numbers out of range are
                    // clamped, e.g. 7 becomes 3 and -1 becomes 0.
                    case "schaal" when int.TryParse(waarde, out int gekozen): Schaal = Math.Clamp(gekozen, 0, 3); break;
                    // Only "0" or "nee" turn sound off; any other value turns it on.
                    case "geluid": Geluid = waarde != "0" && !waarde.Equals("nee", StringComparison.OrdinalIgnoreCase); break;
                    // An unknown value gives Gerekend, the same as the default.
                    case "tekening": Tekening = waarde.ToLowerInvariant() switch
                    {
                        "1995" => Tekenwijze.Origineel1995,
                        "getekend" => Tekenwijze.Getekend,
                        _ => Tekenwijze.Gerekend,
                    }; break;
                }
            }
        }
        catch (Exception ex) { Fout = ex; }
    }

    /// <summary>Schrijft de huidige stand weg; als het niet lukt, is Fout gezet.</summary>
    public static void Schrijf()
    {
        Fout = null;
        try
        {
            // WriteAllLines does not create folders, so the folder is made first.
            Directory.CreateDirectory(Path.GetDirectoryName(Bestand)!);
            File.WriteAllLines(Bestand, new[]
            {
                "# Instellingen van Mastermind. Weghalen mag; dan gelden de standaardwaarden.",
                "taal=" + (Taal.Engels ? "en" : "nl"),
                $"schaal={Schaal}",
                $"geluid={(Geluid ? 1 : 0)}",
                "tekening=" + Tekening switch { Tekenwijze.Gerekend => "gerekend", Tekenwijze.Origineel1995 => "1995", _ => "getekend" },
            });
        }
        catch (Exception ex) { Fout = ex; }
    }

    /// <summary>De fout van Lees() of Schrijf(), of null als alles klopte.</summary>
    public static Exception? Fout { get; private set; }
}
