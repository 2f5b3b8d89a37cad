/*
 * Supplies every user-facing string of the game: menus, window labels, end-of-game messages and
 * the help texts, as static properties or small formatting methods. Each entry that differs by
 * language hands a Dutch and an English version to the private selector, which returns the one the
 * shared Engels flag currently picks. The properties are evaluated on every read, so changing
 * Engels affects only strings fetched after the change. Text already shown keeps its old wording
 * until it is read again.
 */
namespace Mastermind.Engine
{
    /// <summary>
    /// Alle teksten op één plek. Engels is de standaard, Nederlands is de andere keuze.
    /// Wat hier staat is de interface en het einde van het spel.
    /// </summary>
    public static class Taal
    {
        /// <summary>Engels toont het Engelse alternatief, anders het Nederlands.</summary>
        public static bool Engels { get; set; } = true;

        /// <summary>
        /// Chooses between the two ready-made texts by the current Engels flag. Both arguments are
        /// built before the call, so interpolated texts are formatted in both languages even though
        /// one of them is discarded.
        /// </summary>
        static string T(string nl, string en) => Engels ? en : nl;

        // ---- het menu ---------------------------------------------------
        public static string MenuSpel => T("&Spel", "&Game");
        /// <summary>
        /// An ampersand marks the next letter as the menu access key, shown underlined. The chosen
        /// letter can differ per language: the Dutch solution entry uses O from Oplossing, and the
        /// English one also uses o, from s&amp;olution.
        /// </summary>
        public static string MenuNieuw => T("&Nieuw spel", "&New game");
        public static string MenuOplossing => T("&Oplossing tonen", "Show s&olution");
        public static string MenuAfsluiten => T("&Afsluiten", "E&xit");
        public static string MenuKopieer => T("Regels &kopiëren", "&Copy rows");

        public static string MenuBeeld => T("&Beeld", "&View");
        public static string MenuSchaal => T("&Grootte", "&Size");
        public static string MenuSchaalAuto => T("&Automatisch", "&Automatic");
        /// <summary>
        /// Labels a scale entry with its factor. For example, n = 3 gives "3 keer zo groot" in
        /// Dutch and "3x" in English.
        /// </summary>
        public static string MenuSchaalN(int n) => T($"{n} keer zo groot", $"{n}x");
        public static string MenuGeluid => T("Ge&luid", "&Sound");
        public static string MenuTekening => T("&Tekening", "&Artwork");
        public static string MenuGetekend => T("Met de hand ge&tekend", "&Hand-drawn");
        public static string MenuGerekend => T("Ge&rekend", "&Computed");
        public static string MenuOrigineel1995 => T("Zoals in &1995", "As in &1995");

        public static string MenuTaal => T("&Taal", "&Language");
        /// <summary>
        /// The two language names do not go through the selector. Each therefore reads the same
        /// whichever language is active, so a user can always find their own language.
        /// </summary>
        public static string MenuNederlands => "&Nederlands";
        public static string MenuEngels => "&English";

        public static string MenuHelp => T("&Help", "&Help");
        public static string MenuSpelregels => T("&Spelregels", "How to &play");
        public static string MenuOver => T("&Over Mastermind...", "&About Mastermind...");

        // ---- het venster ------------------------------------------------
        public static string Titel => "Mastermind";

        public static string NieuwSpel => T("Nieuw spel", "Start New Game");
        public static string Oplossing => T("Oplossing", "Solution");
        public static string Wissen => T("Wissen", "Clear");
        public static string Goed => T("Klaar", "OK");
        public static string Plaats => T("Plaats", "Position");
        /// <summary>
        /// Both numbers are inserted as given. For example, regel 4 and totaal 17 give "Row 4 of
        /// 17" or "Regel 4 van 17".
        /// </summary>
        public static string RegelVanTotaal(int regel, int totaal) =>
            T($"Regel {regel} van {totaal}", $"Row {regel} of {totaal}");
        public static string KiesEenKleur => T("Kies vijf kleuren en druk op Klaar", "Pick five colours and press OK");

        // ---- einde en meldingen ----------------------------------------
        public static string GewonnenIn(int regels) => T(
            regels == 1 ? "Geraden in één regel!" : $"Geraden in {regels} regels!",
            regels == 1 ? "Cracked in one row!" : $"Cracked in {regels} rows!");

        public static string Verloren => T("De regels zijn op. Dit was de code.", "Out of rows. This was the code.");

        public static string GewonnenTitel => T("Gewonnen", "You win");
        /// <summary>
        /// Both versions are identical, yet the entry still goes through the selector like the
        /// others.
        /// </summary>
        public static string VerlorenTitel => T("Game over", "Game over");

        public static string VerlorenTekst => T(
            "De code is niet geraden. Nog een spel?", "The code was not cracked. Another game?");

        /// <summary>
        /// Always puts the count into the plural sentence, without the singular branch that
        /// GewonnenIn has.
        /// </summary>
        public static string GewonnenTekst(int regels) => T(
            $"De code is geraden in {regels} regels. Nog een spel?",
            $"You cracked the code in {regels} rows. Another game?");

        public static string IetsMisMaarLooptDoor => T("Er ging iets mis, maar het programma loopt door.",
            "Something went wrong, but the program keeps running.");

        /// <summary>
        /// Ends with a colon and holds no location itself, so the text is only complete once a
        /// caller adds one after it.
        /// </summary>
        public static string VolledigeMeldingIn => T("De volledige melding staat in:",
            "The full message is in:");

        // ---- "Over" en spelregels --------------------------------------
        public static string OverTekst => T(
            "Mastermind\n\n" +
            "Windows 11-uitvoering van het programma dat Jan Voorbeeld en Piet Proef\n" +
            "in 1995 in Borland C++ met OWL schreven.\n\n" +
            "De balletjes en paaltjes zijn de oorspronkelijke afbeeldingen uit 1995.",
            "Mastermind\n\n" +
            "Windows 11 edition of the program Jan Voorbeeld and Piet Proef wrote\n" +
            "in Borland C++ with OWL in 1995.\n\n" +
            "The balls and pegs are the original 1995 images.");

        /// <summary>
        /// Lines are separated by newline characters, and a double newline leaves a blank line
        /// between paragraphs. The rules it describes, such as five of nine colours, seventeen rows
        /// and the key bindings, are only text here; nothing in this class enforces them.
        /// </summary>
        public static string SpelregelsTekst => T(
            "De computer kiest vijf verschillende kleuren uit negen. Raad ze in de\n" +
            "goede volgorde.\n\n" +
            "Klik een kleur uit het blokje van negen om hem op de volgende plaats te\n" +
            "zetten, of klik eerst op een plaats (1 tot en met 5) of op een vakje in de\n" +
            "regel zelf. Met Klaar wordt de regel beoordeeld.\n\n" +
            "Naast de regel verschijnen paaltjes:\n" +
            "   groen = goede kleur op de goede plaats\n" +
            "   rood  = goede kleur op de verkeerde plaats\n\n" +
            "De paaltjes zeggen niet wélke kleur goed staat. Er zijn zeventien regels.\n\n" +
            "Toetsen: 1 tot en met 9 zetten een kleur, pijltjes kiezen een plaats,\n" +
            "Backspace haalt er een weg, Enter is Klaar, Esc wist de regel, F2 begint\n" +
            "een nieuw spel.",
            "The computer picks five different colours out of nine. Guess them in the\n" +
            "right order.\n\n" +
            "Click a colour in the block of nine to put it on the next position, or first\n" +
            "click a position (1 to 5) or a square in the row itself. OK judges the row.\n\n" +
            "Pegs appear beside the row:\n" +
            "   green = right colour in the right place\n" +
            "   red   = right colour in the wrong place\n\n" +
            "The pegs do not say which colour is right. You get seventeen rows.\n\n" +
            "Keys: 1 to 9 place a colour, arrows pick a position, Backspace removes one,\n" +
            "Enter is OK, Esc clears the row, F2 starts a new game.");
    }
}
