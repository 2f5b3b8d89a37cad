/*
 * Builds the main window around a BordPaneel and a menu strip, and keeps the menu, the board and
 * Instellingen in step. Each menu choice changes the board or a shared static (Plaatjes.Wijze,
 * Taal.Engels), copies it into Instellingen, writes the file and refreshes the check marks through
 * ZetVinkjes. ZetVinkjes reads the live state instead of keeping its own. Scale is chosen after
 * the window is shown and, when automatic, again on a DPI change, and it is shrunk until the whole
 * window fits the screen.
 */
using Mastermind.Engine;

namespace Mastermind.Ui;

/// <summary>Het hoofdvenster: een menu en het bord. Schaal, tekening, geluid en taal
/// komen uit de instellingen en worden bij elke keuze weer bewaard.</summary>
internal sealed class SpelForm : Form
{
    private readonly BordPaneel bord = new();
    private readonly MenuStrip menu = new();
    private readonly ToolStripMenuItem itemSpel = new(), itemNieuw = new(),
                                       itemOplossing = new(), itemKopieer = new(),
                                       itemAfsluiten = new();
    private readonly ToolStripMenuItem itemBeeld = new(), itemSchaal = new(), itemSchaalAuto = new();
    private readonly ToolStripMenuItem[] itemSchaalN = new ToolStripMenuItem[3];
    private readonly ToolStripMenuItem itemGeluid = new(), itemTekening = new(), itemGetekend = new(), itemGerekend = new(), itemOrigineel1995 = new();
    private readonly ToolStripMenuItem itemTaal = new(), itemNederlands = new(), itemEngels = new();
    private readonly ToolStripMenuItem itemHelp = new(), itemSpelregels = new(), itemOver = new();
    /// <summary>
    /// True while the scale follows the screen. It starts true when the saved Schaal is 0 and is
    /// cleared by picking a fixed size.
    /// </summary>
    private bool schaalAutomatisch = true;

    public SpelForm()
    {
        // The form applies its own scale of 1 to 3, so Windows Forms must not scale the controls
        // as well.
        AutoScaleMode = AutoScaleMode.None;
        FormBorderStyle = FormBorderStyle.FixedSingle;
        MaximizeBox = false;
        StartPosition = FormStartPosition.CenterScreen;
        KeyPreview = true;
        Text = Taal.Titel;
        schaalAutomatisch = Instellingen.Schaal == 0;
        Icon = LaadPictogram();

        BouwMenu();
        bord.Geluid = Instellingen.Geluid;
        bord.Dock = DockStyle.Fill;
        // Keeps the check marks and the enabled Oplossing item in line with the game whenever the
        // board reports a change of state.
        bord.StandVeranderd += (_, _) => ZetVinkjes();

        // The board is added before the menu, so the top-docked menu is laid out first and the
        // filled board takes the space beneath it.
        Controls.Add(bord);
        Controls.Add(menu);
        MainMenuStrip = menu;
        ZetTeksten();
    }

    protected override void OnShown(EventArgs e)
    {
        base.OnShown(e);
        // The scale is set here and not in the constructor because PassendeSchaal and Past need
        // the DPI, the screen the window is on and the laid-out menu height.
        ZetSchaal(schaalAutomatisch ? PassendeSchaal() : Instellingen.Schaal);
        bord.Focus();
    }

    private void BouwMenu()
    {
        itemNieuw.ShortcutKeys = Keys.F2;
        itemNieuw.Click += (_, _) => bord.NieuwSpel();
        itemOplossing.Click += (_, _) => bord.ToonOplossing();
        itemKopieer.ShortcutKeys = Keys.Control | Keys.C;
        itemKopieer.Click += (_, _) => Kopieer();
        itemAfsluiten.ShortcutKeyDisplayString = "Alt+F4";
        itemAfsluiten.Click += (_, _) => Close();
        itemSpel.DropDownItems.AddRange(new ToolStripItem[] {
            itemNieuw, itemOplossing, new ToolStripSeparator(), itemKopieer,
            new ToolStripSeparator(), itemAfsluiten });

        for (int i = 1; i <= 3; i++)
        {
            // Each pass needs its own copy, because the lambdas would otherwise share the loop
            // variable and all see 4 after the loop.
            int keuze = i;
            itemSchaalN[i - 1] = new ToolStripMenuItem();
            itemSchaalN[i - 1].Click += (_, _) =>
            {
                schaalAutomatisch = false;
                // The file keeps the scale that was picked even when ZetSchaal must use a smaller
                // one. For example, choosing 3 on a screen where only 2 fits saves 3 but checks
                // item 2.
                Instellingen.Schaal = keuze;
                ZetSchaal(keuze);
                Instellingen.Schrijf();
            };
        }
        itemSchaalAuto.Click += (_, _) =>
        {
            schaalAutomatisch = true;
            Instellingen.Schaal = 0;
            ZetSchaal(PassendeSchaal());
            Instellingen.Schrijf();
        };
        itemSchaal.DropDownItems.Add(itemSchaalAuto);
        itemSchaal.DropDownItems.Add(new ToolStripSeparator());
        itemSchaal.DropDownItems.AddRange(itemSchaalN);
        itemGeluid.Click += (_, _) =>
        {
            bord.Geluid = !bord.Geluid;
            Instellingen.Geluid = bord.Geluid;
            Instellingen.Schrijf();
            ZetVinkjes();
        };
        itemGetekend.Click += (_, _) => KiesTekening(Tekenwijze.Getekend);
        itemGerekend.Click += (_, _) => KiesTekening(Tekenwijze.Gerekend);
        itemOrigineel1995.Click += (_, _) => KiesTekening(Tekenwijze.Origineel1995);
        itemTekening.DropDownItems.AddRange(new ToolStripItem[] { itemGetekend, itemGerekend, itemOrigineel1995 });
        itemBeeld.DropDownItems.AddRange(new ToolStripItem[] { itemSchaal, itemTekening, itemGeluid });

        itemNederlands.Click += (_, _) => KiesTaal(false);
        itemEngels.Click += (_, _) => KiesTaal(true);
        itemTaal.DropDownItems.AddRange(new ToolStripItem[] { itemNederlands, itemEngels });

        itemSpelregels.ShortcutKeys = Keys.F1;
        // The ampersand that marks the access key is stripped before the menu text becomes a
        // dialog title; for the About box the ellipsis goes too.
        itemSpelregels.Click += (_, _) => MessageBox.Show(this, Taal.SpelregelsTekst,
            Taal.MenuSpelregels.Replace("&", ""), MessageBoxButtons.OK, MessageBoxIcon.Information);
        itemOver.Click += (_, _) => MessageBox.Show(this, Taal.OverTekst,
            Taal.MenuOver.Replace("&", "").Replace("...", ""), MessageBoxButtons.OK, MessageBoxIcon.Information);
        itemHelp.DropDownItems.AddRange(new ToolStripItem[] { itemSpelregels, itemOver });

        menu.Items.AddRange(new ToolStripItem[] { itemSpel, itemBeeld, itemTaal, itemHelp });
    }

    // Alle tekst wordt hier gezet, bij het begin en bij elke keuze uit het menu Taal.
    private void ZetTeksten()
    {
        Text = Taal.Titel;
        itemSpel.Text = Taal.MenuSpel; itemNieuw.Text = Taal.MenuNieuw;
        itemOplossing.Text = Taal.MenuOplossing; itemKopieer.Text = Taal.MenuKopieer;
        itemAfsluiten.Text = Taal.MenuAfsluiten;
        itemBeeld.Text = Taal.MenuBeeld;
        itemSchaal.Text = Taal.MenuSchaal; itemSchaalAuto.Text = Taal.MenuSchaalAuto;
        for (int i = 1; i <= 3; i++) itemSchaalN[i - 1].Text = Taal.MenuSchaalN(i);
        itemGeluid.Text = Taal.MenuGeluid;
        itemTekening.Text = Taal.MenuTekening; itemGetekend.Text = Taal.MenuGetekend;
        itemGerekend.Text = Taal.MenuGerekend; itemOrigineel1995.Text = Taal.MenuOrigineel1995;
        itemTaal.Text = Taal.MenuTaal;
        itemNederlands.Text = Taal.MenuNederlands;
        itemEngels.Text = Taal.MenuEngels;
        itemHelp.Text = Taal.MenuHelp; itemSpelregels.Text = Taal.MenuSpelregels;
        itemOver.Text = Taal.MenuOver;
        bord.ZetTeksten();
        ZetVinkjes();
    }

    private void ZetVinkjes()
    {
        // Every mark is derived from the current state of the board, Plaatjes and Taal, so this
        // can run after any change without tracking what changed.
        itemSchaalAuto.Checked = schaalAutomatisch;
        for (int i = 1; i <= 3; i++) itemSchaalN[i - 1].Checked = !schaalAutomatisch && bord.Schaal == i;
        itemGeluid.Checked = bord.Geluid;
        itemGetekend.Checked = Plaatjes.Wijze == Tekenwijze.Getekend;
        itemGerekend.Checked = Plaatjes.Wijze == Tekenwijze.Gerekend;
        itemOrigineel1995.Checked = Plaatjes.Wijze == Tekenwijze.Origineel1995;
        itemNederlands.Checked = !Taal.Engels;
        itemEngels.Checked = Taal.Engels;
        itemOplossing.Enabled = !bord.Spel.OplossingZichtbaar;
    }

    private void KiesTaal(bool engels)
    {
        // Picking the language already in use does nothing, so the texts are not rebuilt and the
        // file is not rewritten.
        if (Taal.Engels == engels) return;
        Taal.Engels = engels;
        ZetTeksten();
        Instellingen.Schrijf();
    }

    private void KiesTekening(Tekenwijze nieuw)
    {
        if (Plaatjes.Wijze == nieuw) return;
        Plaatjes.Wijze = nieuw;
        // Instellingen keeps its own copy of the drawing mode for the file. The language needs no
        // copy, because Schrijf reads Taal.Engels directly.
        Instellingen.Tekening = nieuw;
        Instellingen.Schrijf();
        ZetVinkjes();
        Invalidate(true);
    }

    private void Kopieer()
    {
        string tekst = bord.AlsTekst();
        // Clipboard.SetText does not accept an empty string, so an empty text leaves the clipboard
        // as it was.
        if (tekst.Length > 0) Clipboard.SetText(tekst);
    }

    // De schaal die bij de dpi van dit scherm hoort, verkleind tot het bord past.
    private int PassendeSchaal()
    {
        // Scale 1 stands for 96 dpi. Math.Round rounds halves to even, so 144 dpi gives 2, 120 dpi
        // gives 1 and 288 dpi gives 3. Scale 1 is kept even when it does not fit.
        int s = Math.Clamp((int)Math.Round(DeviceDpi / 96.0), 1, 3);
        while (s > 1 && !Past(s)) s--;
        return s;
    }

    // Past dit bord bij dit scherm, op deze grootte, met het menu erbij?
    private bool Past(int s)
    {
        Size gewenst = bord.GewensteGrootte(s);
        // SizeFromClientSize adds the border and title bar, so the whole window is compared with
        // the working area, which leaves out the taskbar.
        Size buiten = SizeFromClientSize(new Size(gewenst.Width, gewenst.Height + menu.Height));
        Rectangle werk = Screen.FromControl(this).WorkingArea;
        return buiten.Width <= werk.Width && buiten.Height <= werk.Height;
    }

    /// <summary>
    /// Shrinks the requested scale, a fixed one too, until the window fits or 1 is reached, then
    /// sizes the client area to the board plus the menu strip.
    /// </summary>
    private void ZetSchaal(int s)
    {
        while (s > 1 && !Past(s)) s--;
        bord.Schaal = s;
        Size gewenst = bord.GewensteGrootte(bord.Schaal);
        ClientSize = new Size(gewenst.Width, gewenst.Height + menu.Height);
        ZetVinkjes();
    }

    protected override void OnFormClosing(FormClosingEventArgs e)
    {
        Instellingen.Schrijf();
        base.OnFormClosing(e);
    }

    protected override void OnDpiChanged(DpiChangedEventArgs e)
    {
        base.OnDpiChanged(e);
        // Only an automatic scale is chosen anew when the window reaches a screen with another
        // DPI; a fixed scale is left as it is.
        if (schaalAutomatisch) ZetSchaal(PassendeSchaal());
    }

    protected override bool ProcessCmdKey(ref Message msg, Keys toets)
    {
        // The board sees each command key before the base class, which handles menu shortcuts such
        // as F1, F2 and Ctrl+C. A key the board reports as handled goes no further.
        if (bord.Toets(toets)) return true;
        return base.ProcessCmdKey(ref msg, toets);
    }

    private static Icon? LaadPictogram()
    {
        try
        {
            // A missing resource gives null and any failure while reading it is caught; the window
            // then keeps the default icon.
            using var stream = typeof(SpelForm).Assembly.GetManifestResourceStream("Mastermind.Bronplaatjes.mastermind.ico");
            return stream == null ? null : new Icon(stream);
        }
        catch { return null; }
    }
}
