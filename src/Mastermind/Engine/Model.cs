namespace Mastermind.Engine
{
    /// <summary>De drie standen van een spel.</summary>
    public enum Stand
    {
        /// <summary>
        /// Bezig is listed first, so default(Stand) is Bezig.
        /// </summary>
        Bezig,      // "aan de gang"
        Gewonnen,
        Verloren,
    }

    /// <summary>De drie tekenwijzen.</summary>
    public enum Tekenwijze
    {
        Getekend,
        Gerekend,
        Origineel1995,
    }
}
