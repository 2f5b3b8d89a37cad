/*
 * Starts the game, handles crashes and draws the board. Main installs the error handlers and reads
 * the settings. It then either writes a tile sheet and exits, or opens the game window. BordPaneel
 * owns one MmSpel and turns mouse clicks, button clicks and key presses into calls on it; after
 * each change it repaints and raises StandVeranderd. All of its geometry comes from one scale
 * factor. Herschik stores the positions of the right-hand column, and OnPaint and the mouse hit
 * tests then read those positions.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Media;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using Mastermind.Engine;
using Mastermind.Ui;

internal static class ApplicationConfiguration
{
    /// <summary>
    /// Must run before the first window is created, because WinForms rejects
    /// SetCompatibleTextRenderingDefault once a window exists.
    /// </summary>
    public static void Initialize()
    {
        Application.EnableVisualStyles();
        Application.SetCompatibleTextRenderingDefault(false);
        Application.SetHighDpiMode(HighDpiMode.PerMonitorV2);
    }
}

namespace Mastermind
{
    /// <summary>Opstarten, vangnet en opdrachtregel.</summary>
    internal static class Program
    {
        /// <summary>
        /// Sits next to the executable; if the process path has no directory, the current directory
        /// "." is used instead.
        /// </summary>
        internal static readonly string FoutLog =
            Path.Combine(Path.GetDirectoryName(Environment.ProcessPath) ?? ".", "mastermind-fout.txt");

        [STAThread]
        private static void Main(string[] args)
        {
            // CatchException sends exceptions on the UI thread to ThreadException, where Meld
            // reports them and the program keeps running. Exceptions on other threads reach only
            // the AppDomain handler and are just logged.
            Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException);
            Application.ThreadException += (_, e) => Meld(e.Exception);
            // ExceptionObject need not be an Exception; the "as" cast then gives null, which Log
            // ignores.
            AppDomain.CurrentDomain.UnhandledException += (_, e) => Log(e.ExceptionObject as Exception);

            // Settings are read before the image style and language are set, so a command-line
            // flag can override the stored language. Any reading error is logged only after that.
            Instellingen.Lees();
            Plaatjes.Wijze = Instellingen.Tekening;
            if (Vlag(args, "nl")) Taal.Engels = false;
            // Checked after "nl", so when both flags are given, English wins.
            if (Vlag(args, "en")) Taal.Engels = true;
            Log(Instellingen.Fout);

            ApplicationConfiguration.Initialize();

            // Form: tegels <path> [count] [style]. A missing or non-numeric count becomes 1, and
            // an unknown style falls back to Gerekend. No window is opened in this mode.
            if (args.Length >= 2 && args[0] == "tegels")
            {
                var aantal = args.Length > 2 && int.TryParse(args[2], out var n) ? n : 1;
                if (args.Length > 3)
                {
                    // Setting Wijze clears the scaled image cache in Plaatjes, so the sheet is
                    // drawn in the chosen style.
                    Plaatjes.Wijze = args[3].ToLowerInvariant() switch
                    {
                        "1995" => Tekenwijze.Origineel1995,
                        "getekend" => Tekenwijze.Getekend,
                        _ => Tekenwijze.Gerekend
                    };
                }
                Tegelblad.Schrijf(args[1], aantal);
                return;
            }

            Application.Run(new SpelForm());
        }

        /// <summary>
        /// Matches "/name" or "-name" anywhere in args, ignoring case, so "-EN" also counts.
        /// </summary>
        private static bool Vlag(string[] args, string naam)
        {
            return Array.Exists(args,
                a => a.Equals("/" + naam, StringComparison.OrdinalIgnoreCase)
                    || a.Equals("-" + naam, StringComparison.OrdinalIgnoreCase));
        }

        internal static void Log(Exception? ex)
        {
            if (ex is null) return;
            // Writing errors are swallowed so that logging can never raise a second exception
            // inside a handler.
            try { File.AppendAllText(FoutLog, $"{DateTime.Now:s}\n{ex}\n\n"); } catch { }
        }

        private static void Meld(Exception ex)
        {
            Log(ex);
            // A failure to show the box is ignored; the exception has already been logged at that
            // point.
            try
            {
                MessageBox.Show(
                    $"{Taal.IetsMisMaarLooptDoor}\n\n{ex.GetType().Name}: {ex.Message}\n\n{Taal.VolledigeMeldingIn}\n{FoutLog}",
                    Taal.Titel, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            catch { }
        }
    }
}

namespace Mastermind.Ui
{
    /// <summary>Het speelbord.</summary>
    internal sealed class BordPaneel : Panel
    {
        private const int TegelBreed = 30;
        private const int TegelHoog = 30;

        private System.Media.SoundPlayer? gevonden;
        private int zweefKleur;

        public bool Geluid { get; set; } = true;

        public BordPaneel()
        {
            DoubleBuffered = true;
            BackColor = Color.FromArgb(64, 128, 64);
            Spel = new MmSpel();

            // Each button only calls the game and refreshes. The panel has no state of its own
            // apart from the layout and the hover colour.
            knopNieuw.Click += (_, _) => NieuwSpel();
            knopGoed.Click += (_, _) => Beoordelen();
            knopWissen.Click += (_, _) => { Spel.Wissen(); Ververs(); };
            knopOplossing.Click += (_, _) => ToonOplossing();

            foreach (var k in new[] { knopNieuw, knopGoed, knopWissen, knopOplossing })
            {
                // TabStop false keeps these buttons out of the tab order.
                k.FlatStyle = FlatStyle.System;
                k.TabStop = false;
                Controls.Add(k);
            }
            for (var p = 0; p < MmSpel.MaxKolommen; p++)
            {
                // The for-loop variable p is a single variable shared by every lambda, so without
                // this copy every button would receive the final value of p.
                var kolom = p;
                var k = new Button { FlatStyle = FlatStyle.System, TabStop = false, Text = $"{p + 1}" };
                k.Click += (_, _) => { Spel.Positie(kolom); Ververs(); };
                knopPositie[p] = k;
                Controls.Add(k);
            }
            ZetTeksten();
        }

        public MmSpel Spel { get; }

        /// <summary>Wordt aangeroepen wanneer het bord veranderd is,
        /// zodat het hoofdvenster weet dat het opgeslagen moet worden.</summary>
        public event EventHandler? StandVeranderd;

        private int schaal = 1;

        public int Schaal
        {
            get => schaal;
            set
            {
                // Out-of-range values are clamped, so 0 becomes 1 and 5 becomes 3. An unchanged
                // value returns early and skips the relayout.
                var w = Math.Clamp(value, 1, 3);
                if (w == schaal) return;
                schaal = w;
                Herschik();
                Invalidate();
            }
        }

        /// <summary>
        /// Uses the same formula as the layout properties below, but for any scale. This lets a
        /// caller size the window before Schaal is applied, so the two must be changed together.
        /// </summary>
        public Size GewensteGrootte(int voorSchaal)
        {
            var tb = TegelBreed * voorSchaal;
            var th = TegelHoog * voorSchaal;
            var m = 10 * voorSchaal;
            var oplossingY = m + MmSpel.MaxRegels * th + m;
            return new Size(m + MmSpel.MaxKolommen * tb + m + MmSpel.MaxKolommen * tb + 2 * m + 124 * voorSchaal + m,
                oplossingY + th + m);
        }

        /// <summary>
        /// At scale 2 a tile is 60 by 60, the margin is 20 and the right column is 248 wide.
        /// </summary>
        private int TB => TegelBreed * schaal;
        private int TH => TegelHoog * schaal;
        private int Marge => 10 * schaal;
        private int BordX => Marge;
        private int BordY => Marge;
        private int PaalX => BordX + MmSpel.MaxKolommen * TB + Marge;
        private int RechtsX => PaalX + MmSpel.MaxKolommen * TB + 2 * Marge;
        private int RechtsBreed => 124 * schaal;
        private int OplossingY => BordY + MmSpel.MaxRegels * TH + Marge;

        public void NieuwSpel()
        {
            Spel.NieuwSpel();
            Ververs();
        }

        public void ToonOplossing()
        {
            Spel.ToonOplossing();
            Ververs();
        }

        public void Beoordelen()
        {
            // When the engine declines the row, nothing is refreshed.
            if (Spel.Stand != Stand.Bezig) return;
            if (!Spel.Beoordelen()) return;
            Ververs();
            if (Spel.Stand == Stand.Gewonnen)
            {
                // The solution is revealed and painted before the sound and the question, so that
                // it is visible behind the dialog.
                Spel.ToonOplossing();
                Ververs();
                SpeelGeluid();
                Vraag(Taal.GewonnenTekst(Spel.GebruikteRegels), Taal.GewonnenTitel);
            }
            else if (Spel.Stand == Stand.Verloren)
            {
                Spel.ToonOplossing();
                Ververs();
                Vraag(Taal.VerlorenTekst, Taal.VerlorenTitel);
            }
        }

        private void Vraag(string tekst, string titel)
        {
            // Update paints any pending invalidation at once; otherwise the modal box would appear
            // over the old board.
            Update();
            if (MessageBox.Show(this, tekst, titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information) == DialogResult.Yes)
                NieuwSpel();
        }

        /// <summary>Toetsaanslag. Geeft aan of de toets iets deed; zo niet, dan mag het doorgaan.</summary>
        public bool Toets(Keys toets)
        {
            var gedaan = true;
            switch (toets)
            {
                // The offset from D0 gives the digit itself, so D5 becomes colour 5; NumPad keys
                // are handled the same way.
                case >= Keys.D1 and <= Keys.D9: Spel.Invoeren((int)toets - (int)Keys.D0); break;
                case >= Keys.NumPad1 and <= Keys.NumPad9: Spel.Invoeren((int)toets - (int)Keys.NumPad0); break;
                // The arrow keys are clamped to the first and last column, so moving past either
                // end does nothing.
                case Keys.Left: Spel.Positie(Math.Max(0, Spel.PosInRegel - 1)); break;
                case Keys.Right: Spel.Positie(Math.Min(MmSpel.MaxKolommen - 1, Spel.PosInRegel + 1)); break;
                case Keys.Back: Spel.Terug(); break;
                case Keys.Escape: Spel.Wissen(); break;
                case Keys.Enter:
                    Beoordelen();
                    // Beoordelen refreshes on its own, so the shared Ververs below is skipped.
                    return true;
                // Returning false lets the caller pass unknown keys on to normal key handling.
                default: gedaan = false; break;
            }
            if (gedaan) Ververs();
            return gedaan;
        }

        // ------------------------------------------------------------------ schermpjes

        private readonly Button knopNieuw = new(), knopGoed = new(), knopWissen = new(), knopOplossing = new();
        private readonly Button[] knopPositie = new Button[MmSpel.MaxKolommen];

        /// <summary>Schrijft de knoppen opnieuw, als de taal verwisselt.</summary>
        public void ZetTeksten()
        {
            knopNieuw.Text = Taal.NieuwSpel;
            knopGoed.Text = Taal.Goed;
            knopWissen.Text = Taal.Wissen;
            knopOplossing.Text = Taal.Oplossing;
            Invalidate();
        }

        private void Ververs()
        {
            Invalidate();
            StandVeranderd?.Invoke(this, EventArgs.Empty);
        }

        private void SpeelGeluid()
        {
            if (!Geluid) return;
            try
            {
                if (gevonden is null)
                {
                    // The sound is loaded once. If the resource is missing, the method returns
                    // silently and tries again on the next win. Playback errors are logged and
                    // never shown.
                    var s = typeof(BordPaneel).Assembly.GetManifestResourceStream("Mastermind.Bronplaatjes.gevonden.wav");
                    if (s is null) return;
                    gevonden = new SoundPlayer(s);
                    gevonden.Load();
                }
                gevonden.Play();
            }
            catch (Exception e) { Program.Log(e); }
        }

        private Font? tekstFont;

        private void Herschik()
        {
            // The old font is disposed before it is replaced, because every relayout creates a new
            // one.
            tekstFont?.Dispose();
            tekstFont = new Font(SystemFonts.MessageBoxFont!.FontFamily, 11 * schaal, GraphicsUnit.Pixel);
            // The layout is placed top-down in the right column: new-game button, a gap of two
            // margins, the 3×3 colour block, the position buttons, Goed and Wissen side by side,
            // the bottom of the grey area, the solution button, and finally the status text.
            var x = RechtsX;
            var y = BordY;
            knopNieuw.Font = tekstFont;
            knopNieuw.SetBounds(x, y, RechtsBreed, 26 * schaal);
            y += 26 * schaal + 2 * Marge;

            // The block is centred in the column; at scale 1 the left offset is (124 − 90) / 2 =
            // 17.
            blokX = RechtsX + (RechtsBreed - 3 * TB) / 2;
            blokY = y;
            y += 3 * TH + Marge;

            // Fits five buttons with four gaps of 2×scale. At scale 1 this gives (124 − 8) / 5 =
            // 23 by integer division.
            var knopB = (RechtsBreed - 4 * 2 * schaal) / 5;
            var knopH = 20 * schaal;
            for (var p = 0; p < MmSpel.MaxKolommen; p++)
            {
                knopPositie[p].Font = tekstFont;
                knopPositie[p].SetBounds(RechtsX + p * (knopB + 2 * schaal), y, knopB, knopH);
            }
            y += knopH + Marge;

            // Two buttons with one margin between them, each (124 − 10) / 2 = 57 wide at scale 1.
            var breedte = (RechtsBreed - Marge) / 2;
            knopGoed.Font = tekstFont;
            knopGoed.SetBounds(RechtsX, y, breedte, 26 * schaal);
            knopWissen.Font = tekstFont;
            knopWissen.SetBounds(RechtsX + breedte + Marge, y, breedte, 26 * schaal);
            y += 26 * schaal + Marge;
            grijsOnder = y;
            y += Marge;
            knopOplossing.Font = tekstFont;
            knopOplossing.SetBounds(RechtsX, y, RechtsBreed, 26 * schaal);
            y += 26 * schaal + Marge;
            tekstY = y;
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            Herschik();
        }

        private int blokX, blokY, grijsOnder, tekstY;

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            // blokX, blokY, grijsOnder and tekstY are set only by Herschik; a paint before
            // OnCreateControl would otherwise use zeros.
            if (tekstFont is null) Herschik();
            var g = e.Graphics;
            using (var grijs = new SolidBrush(Color.FromArgb(192, 192, 192)))
                g.FillRectangle(grijs, RechtsX - Marge / 2, blokY - Marge / 2, RechtsBreed + Marge, grijsOnder - blokY);

            for (var s = 0; s < MmSpel.MaxRegels; s++)
            {
                var y = BordY + s * TH;
                for (var p = 0; p < MmSpel.MaxKolommen; p++)
                    Plaatjes.Teken(g, Plaatjes.Bal(Spel[s, p], schaal), BordX + p * TB, y);

                // Rows not yet judged get zero counts and therefore show only empty pegs.
                var pos = Spel.IsBeoordeeld(s) ? Spel.PosGoedVan(s) : 0;
                var kleur = Spel.IsBeoordeeld(s) ? Spel.KleurGoedVan(s) : 0;
                for (var p = 0; p < MmSpel.MaxKolommen; p++)
                {
                    // 0 groen, 1 rood, 2 leeg.
                    var soort = p < pos ? Plaatjes.PaalGroen : p < pos + kleur ? Plaatjes.PaalRood : Plaatjes.PaalLeeg;
                    Plaatjes.Teken(g, Plaatjes.Paal(soort, schaal), PaalX + p * TB, y);
                }
            }
            for (var p = 0; p < MmSpel.MaxKolommen; p++)
                Plaatjes.Teken(g, Plaatjes.Bal(Spel.OplossingZichtbaar ? Spel[MmSpel.MaxRegels, p] : MmSpel.Leeg, schaal), BordX + p * TB, OplossingY);

            // The frame around the current row is drawn only while a game is in progress.
            if (Spel.Stand == Stand.Bezig)
            {
                // Rand om de huidige rij.
                using (var witte = new Pen(Color.White, schaal))
                {
                    var y = BordY + Spel.Regel * TH;
                    g.DrawRectangle(witte, BordX - schaal, y - schaal, MmSpel.MaxKolommen * TB + schaal, TH + schaal);
                    // De aangewezen plaats, in geel.
                    if (Spel.PosInRegel < MmSpel.MaxKolommen)
                        using (var geel = new Pen(Color.Yellow, 2 * schaal))
                            g.DrawRectangle(geel, BordX + Spel.PosInRegel * TB + schaal, y + schaal, TB - 2 * schaal, TH - 2 * schaal);
                }
            }

            for (var k = 1; k <= MmSpel.AantalKleuren; k++)
            {
                var plaats = KleurPlaats(k);
                Plaatjes.Teken(g, Plaatjes.Knop(k, schaal), plaats.X, plaats.Y);
                if (k == zweefKleur)
                    using (var wit = new Pen(Color.White, 2 * schaal))
                        g.DrawRectangle(wit, plaats.X + schaal, plaats.Y + schaal, TB - 2 * schaal, TH - 2 * schaal);
            }

            using (var wit = new SolidBrush(Color.White))
            {
                var regel = Spel.Stand switch
                {
                    Stand.Gewonnen => Taal.GewonnenIn(Spel.GebruikteRegels),
                    Stand.Verloren => Taal.Verloren,
                    _ => Taal.RegelVanTotaal(Spel.Regel + 1, MmSpel.MaxRegels) + "\n" + Taal.KiesEenKleur,
                };
                g.DrawString(regel, tekstFont!, wit, new RectangleF(RechtsX, tekstY, RechtsBreed, Height - tekstY));
            }
        }

        private Point KleurPlaats(int kleur)
        {
            // Colours are 1-based and three per row; colour 5 has index 4, so it sits in column 1
            // of row 1.
            var k = kleur - 1;
            return new Point(blokX + (k % 3) * TB, blokY + (k / 3) * TH);
        }

        private int KleurOnder(Point p)
        {
            // Returns 0 for points outside the 3×3 block. Example at scale 1: a point at
            // (blokX+35, blokY+70) gives 2×3 + 1 + 1 = 8.
            if (p.X < blokX || p.X >= blokX + 3 * TB || p.Y < blokY || p.Y >= blokY + 3 * TH) return 0;
            return (p.Y - blokY) / TH * 3 + (p.X - blokX) / TB + 1;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            // Takes the focus so that later key presses reach this panel.
            Focus();
            var kleur = KleurOnder(e.Location);
            if (kleur > 0)
            {
                // The Bezig check below applies only to row clicks; colour clicks are passed to
                // Invoeren in any state.
                Spel.Invoeren(kleur);
                Ververs();
                return;
            }
            if (Spel.Stand != Stand.Bezig) return;
            var y = BordY + Spel.Regel * TH;
            // Only the current row reacts; the column is the tile under the pointer.
            if (e.Y >= y && e.Y < y + TH && e.X >= BordX && e.X < BordX + MmSpel.MaxKolommen * TB)
            {
                Spel.Positie((e.X - BordX) / TB);
                Ververs();
            }
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            var nieuw = KleurOnder(e.Location);
            // Repaints only when the hovered colour changes, and then only the colour block.
            if (nieuw == zweefKleur) return;
            zweefKleur = nieuw;
            Cursor = nieuw > 0 ? Cursors.Hand : Cursors.Default;
            Invalidate(new Rectangle(blokX, blokY, 3 * TB, 3 * TH));
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            if (zweefKleur == 0) return;
            zweefKleur = 0;
            Invalidate(new Rectangle(blokX, blokY, 3 * TB, 3 * TH));
        }

        /// <summary>Het bord als tekst: per gespeelde regel de kleuren en de beoordeling.</summary>
        public string AlsTekst()
        {
            var sb = new StringBuilder();
            // Covers only the rows before Spel.Regel. With four columns, a row 1 2 3 4 with two
            // correct positions and one correct colour becomes "1234   ++-".
            for (var r = 0; r < Spel.Regel; r++)
            {
                for (var p = 0; p < MmSpel.MaxKolommen; p++) sb.Append(Spel[r, p]);
                sb.Append("   ").Append(new string('+', Spel.PosGoedVan(r))).Append(new string('-', Spel.KleurGoedVan(r))).AppendLine();
            }
            return sb.ToString();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The buttons are children in Controls and are disposed by the base class; only
                // the font and sound player need explicit disposal.
                tekstFont?.Dispose();
                gevonden?.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
