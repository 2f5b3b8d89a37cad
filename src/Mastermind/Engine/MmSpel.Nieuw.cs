namespace Mastermind.Engine;

public sealed partial class MmSpel
{
    /// <summary>Maakt het bord leeg en kiest een nieuwe geheime combinatie van vijf verschillende kleuren.</summary>
    public void NieuwSpel()
    {
        // The solution row is cleared too, so the old code does not show in the new game.
        Array.Clear(bord, 0, bord.Length);
        Array.Clear(posGoed, 0, posGoed.Length);
        Array.Clear(kleurGoed, 0, kleurGoed.Length);
        Regel = 0;
        PosInRegel = 0;
        Stand = Stand.Bezig;
        OplossingZichtbaar = false;
        for (int i = 0; i < MaxKolommen; i++)
        {
            // Drawn again until the colour differs from those before it, so all five differ.
            int kleur;
            do kleur = toeval.Next(1, AantalKleuren + 1);
            while (Array.IndexOf(geheim, kleur, 0, i) >= 0);
            geheim[i] = kleur;
        }
    }
}
