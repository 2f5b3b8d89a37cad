using Mastermind.Engine;
using Mastermind.Ui;

namespace Mastermind.Tests;

/// <summary>The jobs of the Mastermind window, through SpelForm with its BordPaneel and MmSpel,
/// the window opened as Program.Main opens it.</summary>
public sealed class SpelFormTests : IDisposable
{
    private readonly Gui.Guard guard = new();
    private readonly SpelForm form;
    private readonly BordPaneel bord;

    public SpelFormTests()
    {
        Setup.Herstel();
        Instellingen.Lees();
        Plaatjes.Wijze = Instellingen.Tekening;
        form = new SpelForm();
        form.Show();
        Gui.Settle();
        bord = form.Controls.OfType<BordPaneel>().Single();
    }

    public void Dispose()
    {
        form.Dispose();
        guard.Dispose();
    }

    private int S => bord.Schaal;

    private void KiesKleur(int kleur) => Gui.Call(bord, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1,
        (357 + (kleur - 1) % 3 * 30 + 15) * S, (56 + (kleur - 1) / 3 * 30 + 15) * S, 0));

    private void KlikVakje(int kolom) => Gui.Call(bord, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1,
        (10 + kolom * 30 + 15) * S, (10 + bord.Spel.Regel * 30 + 15) * S, 0));

    /// <summary>A key pressed while the board has the focus, as the window system hands it on.</summary>
    private bool Toets(Keys toets) =>
        (bool)Gui.Call(form, "ProcessCmdKey", Message.Create(bord.Handle, 0x100, (IntPtr)(int)toets, IntPtr.Zero), toets);

    private void Vul(params int[] kleuren)
    {
        foreach (var kleur in kleuren) Toets(Keys.D0 + kleur);
    }

    private Button Knop(string tekst) => bord.Controls.OfType<Button>().Single(b => b.Text == tekst);

    private ToolStripMenuItem Item(params string[] pad)
    {
        var items = form.MainMenuStrip!.Items;
        ToolStripMenuItem? item = null;
        foreach (var naam in pad)
        {
            item = items.OfType<ToolStripMenuItem>().Single(i => i.Text.Replace("&", "") == naam);
            items = item.DropDownItems;
        }
        return item!;
    }

    private int[] Rij(int regel) => Enumerable.Range(0, 5).Select(p => bord.Spel[regel, p]).ToArray();

    private static string Bestand() => File.ReadAllText(Setup.Bestand);

    /// <summary>The win sound, loaded the first time it plays.</summary>
    private object? Geluid() => typeof(BordPaneel).GetField("gevonden", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)!.GetValue(bord);

    /// <summary>A row of two right colours in the right place and two in the wrong one.</summary>
    private int[] TweeEnTwee()
    {
        var geheim = bord.Spel.Geheim;
        return new[] { geheim[1], geheim[0], geheim[2], geheim[3], Enumerable.Range(1, 9).First(k => !geheim.Contains(k)) };
    }

    [Fact]
    public void D2_ColoursGoInAtTheCursorWhichMovesAndTakesBack()
    {
        KiesKleur(3);
        Toets(Keys.D5);
        Toets(Keys.NumPad7);
        Assert.Equal(new[] { 3, 5, 7, 0, 0 }, Rij(0));
        Knop("1").PerformClick();
        Toets(Keys.D9);
        Assert.Equal((9, 1), (bord.Spel[0, 0], bord.Spel.PosInRegel));
        KlikVakje(4);
        Assert.Equal(4, bord.Spel.PosInRegel);
        Toets(Keys.Left);
        Toets(Keys.Left);
        Toets(Keys.Right);
        Assert.Equal(3, bord.Spel.PosInRegel);
        Toets(Keys.Back);
        Assert.Equal(new[] { 9, 5, 0, 0, 0 }, Rij(0));
        Assert.Equal(2, bord.Spel.PosInRegel);
        Toets(Keys.Escape);
        Assert.Equal(new int[5], Rij(0));
        Vul(4, 4);
        Knop("Clear").PerformClick();
        Assert.Equal(new int[5], Rij(0));
        Assert.Equal(0, bord.Spel.PosInRegel);
    }

    [Fact]
    public void D3_JudgingScoresTheRowAndAWinShowsTheCodeAndOffersAnotherGame()
    {
        var geheim = bord.Spel.Geheim.ToArray();
        Vul(TweeEnTwee());
        Knop("OK").PerformClick();
        Assert.Equal((1, 2, 2), (bord.Spel.Regel, bord.Spel.PosGoedVan(0), bord.Spel.KleurGoedVan(0)));

        Vul(geheim);
        var codeGetoond = false;
        var vragen = Gui.WithDialogs(() => Toets(Keys.Enter), vraag =>
        {
            codeGetoond = bord.Spel.OplossingZichtbaar && Rij(MmSpel.MaxRegels).SequenceEqual(geheim);
            Gui.Press(vraag, "Yes");
        });
        Assert.Equal(new[] { "You win: You cracked the code in 2 rows. Another game?" }, vragen);
        Assert.True(codeGetoond);
        Assert.NotNull(Geluid());
        Assert.Equal((Stand.Bezig, 0, false), (bord.Spel.Stand, bord.Spel.Regel, bord.Spel.OplossingZichtbaar));
    }

    [Fact]
    public void D4_StartNewGameTheMenuAndF2EachStartANewGame()
    {
        foreach (var nieuw in new Action[] {
            () => Knop("Start New Game").PerformClick(),
            () => Item("Game", "New game").PerformClick(),
            () => Toets(Keys.F2) })
        {
            // Five of one colour never wins: the code has five different ones.
            Vul(1, 1, 1, 1, 1);
            Toets(Keys.Enter);
            Toets(Keys.D6);
            nieuw();
            Assert.Equal((0, 0, Stand.Bezig), (bord.Spel.Regel, bord.Spel.PosInRegel, bord.Spel.Stand));
            Assert.All(Enumerable.Range(0, MmSpel.MaxRegels + 1), r => Assert.Equal(new int[5], Rij(r)));
        }
    }

    [Fact]
    public void D5_TheSolutionShowsAndItsMenuItemIsThenDisabled()
    {
        Knop("Solution").PerformClick();
        Assert.Equal(bord.Spel.Geheim, Rij(MmSpel.MaxRegels));
        Assert.False(Item("Game", "Show solution").Enabled);
        Knop("Start New Game").PerformClick();
        Assert.True(Item("Game", "Show solution").Enabled);
        Item("Game", "Show solution").PerformClick();
        Assert.Equal(bord.Spel.Geheim, Rij(MmSpel.MaxRegels));
        Assert.False(Item("Game", "Show solution").Enabled);
    }

    [Fact]
    public void D6_CopyRowsPutsTheJudgedRowsOnTheClipboard()
    {
        Clipboard.SetText("vooraf");
        Toets(Keys.Control | Keys.C);
        Assert.Equal("vooraf", Clipboard.GetText());
        var rij = TweeEnTwee();
        Vul(rij);
        Toets(Keys.Enter);
        Item("Game", "Copy rows").PerformClick();
        Assert.Equal(string.Concat(rij) + "   ++--" + Environment.NewLine, Clipboard.GetText());
    }

    [Fact]
    public void D7_SizeResizesBoardAndWindowShrunkToFitTheScreenAndIsSaved()
    {
        var menu = new Size(0, form.MainMenuStrip!.Height);
        Item("View", "Size", "1x").PerformClick();
        Assert.Equal((1, bord.GewensteGrootte(1) + menu), (bord.Schaal, form.ClientSize));
        Assert.Contains("schaal=1", Bestand());

        Item("View", "Size", "3x").PerformClick();
        var rand = form.Size - form.ClientSize;
        var werk = Screen.FromControl(form).WorkingArea.Size;
        var past = new[] { 3, 2 }.Where(s => bord.GewensteGrootte(s) + menu + rand is var g && g.Width <= werk.Width && g.Height <= werk.Height);
        Assert.Equal((past.DefaultIfEmpty(1).First(), bord.GewensteGrootte(bord.Schaal) + menu), (bord.Schaal, form.ClientSize));
        Assert.Contains("schaal=3", Bestand());

        Item("View", "Size", "Automatic").PerformClick();
        Assert.Contains("schaal=0", Bestand());
        Assert.True(Item("View", "Size", "Automatic").Checked);
    }

    [Fact]
    public void D8_ArtworkSwapsTheTileSetAndIsSaved()
    {
        Item("View", "Artwork", "As in 1995").PerformClick();
        Assert.Equal(Tekenwijze.Origineel1995, Plaatjes.Wijze);
        Assert.Contains("tekening=1995", Bestand());
        Item("View", "Artwork", "Hand-drawn").PerformClick();
        Assert.Equal(Tekenwijze.Getekend, Plaatjes.Wijze);
        Assert.Contains("tekening=getekend", Bestand());
        Assert.True(Item("View", "Artwork", "Hand-drawn").Checked);
        Assert.False(Item("View", "Artwork", "As in 1995").Checked);
    }

    [Fact]
    public void D9_SoundOffKeepsTheWinSilentAndIsSaved()
    {
        Item("View", "Sound").PerformClick();
        Assert.False(Item("View", "Sound").Checked);
        Assert.Contains("geluid=0", Bestand());
        Vul(bord.Spel.Geheim.ToArray());
        Gui.WithDialogs(() => Knop("OK").PerformClick(), vraag => Gui.Press(vraag, "No"));
        Assert.Equal(Stand.Gewonnen, bord.Spel.Stand);
        Assert.Null(Geluid());
    }

    [Fact]
    public void D10_LanguageSwitchesEveryTextAtOnceAndIsSaved()
    {
        Item("Language", "Nederlands").PerformClick();
        Assert.Equal(new[] { "&Spel", "&Beeld", "&Taal", "&Help" }, form.MainMenuStrip!.Items.Cast<ToolStripItem>().Select(i => i.Text));
        Assert.Equal(new[] { "Nieuw spel", "Klaar", "Wissen", "Oplossing" }, bord.Controls.OfType<Button>().Take(4).Select(b => b.Text));
        Assert.Contains("taal=nl", Bestand());
        Item("Taal", "English").PerformClick();
        Assert.Equal("&Game", form.MainMenuStrip.Items[0].Text);
        Assert.Contains("taal=en", Bestand());
    }

    [Fact]
    public void D11_HelpShowsHowToPlayAndAbout()
    {
        var vensters = Gui.WithDialogs(() =>
        {
            Toets(Keys.F1);
            Item("Help", "About Mastermind...").PerformClick();
        }, venster => Gui.Press(venster, "OK"));
        Assert.Equal(new[] { "How to play: " + Taal.SpelregelsTekst, "About Mastermind: " + Taal.OverTekst }, vensters);
    }
}
