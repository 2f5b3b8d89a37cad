/*
 * Tests the MasterMind form through its own mouse handler, buttons and painting. Each test shows a
 * fresh form, places colours by clicking a selector hole and then a board hole, paints the form
 * into a bitmap, and checks the pixel colours at hole centres and frame edges. Hole geometry comes
 * from private static fields read by reflection, and the secret code from the private field
 * feladat. H6 shows that those static fields change with the window size, so tests run one at a
 * time, which keeps one test's layout out of another's.
 */
using System.Reflection;
using MasterMind;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace MasterMindForm.Tests;

/// <summary>The jobs of MasterMind, through MasterMindForm and its parameter dialog, the window
/// created as Program.Main creates it.</summary>
public sealed class MasterMindFormTests : IDisposable
{
    /// <summary>
    /// Top offset of the hole grid in client pixels, used by Luk and by the height term in H6.
    /// </summary>
    private const int Boven = 35;
    private static readonly Color Leeg = Color.Silver, Keret = Color.Brown;
    private readonly Gui.Guard guard = new();
    /// <summary>
    /// xUnit builds a new class instance for each test, so every test gets its own window and its
    /// own secret code.
    /// </summary>
    private readonly MasterMind.MasterMindForm form = new();

    public MasterMindFormTests()
    {
        form.Show();
        Gui.Settle();
    }

    public void Dispose()
    {
        form.Dispose();
        guard.Dispose();
    }

    private static int Statisch(string naam) =>
        (int)typeof(MasterMind.MasterMindForm).GetField(naam, BindingFlags.NonPublic | BindingFlags.Static)!.GetValue(null)!;

    private static int Hely => Statisch("lukHely");
    private static int Atmero => Statisch("lukAtmero");

    /// <summary>
    /// Only the first lukdb entries are treated as the code; H5 shows that lukdb follows the
    /// hole-count parameter.
    /// </summary>
    private int[] Feladat => ((int[])typeof(MasterMind.MasterMindForm).GetField("feladat", BindingFlags.NonPublic | BindingFlags.Instance)!.GetValue(form)!).Take(Statisch("lukdb")).ToArray();

    private Button Gomb(string nev) => (Button)form.Controls[nev];

    /// <summary>The centre of a hole: row -1 is the colour selector; columns past the guess holes
    /// and the gap hold the marks.</summary>
    private static Point Luk(int sor, int oszlop) => new(5 + oszlop * Hely + Atmero / 2, Boven + (sor + 1) * Hely + Atmero / 2);

    private void Kattint(Point hol, MouseButtons gomb = MouseButtons.Left) =>
        Gui.Call(form, "OnMouseClick", new MouseEventArgs(gomb, 1, hol.X, hol.Y, 0));

    /// <summary>
    /// Selector column c stands for colour c, so each colour is picked in the selector and then
    /// dropped into hole i of the row.
    /// </summary>
    private void Tesz(int sor, params int[] szinek)
    {
        for (var i = 0; i < szinek.Length; i++)
        {
            Kattint(Luk(-1, szinek[i]));
            Kattint(Luk(sor, i));
        }
    }

    /// <summary>The board as the form paints it.</summary>
    private Bitmap Kep()
    {
        var kep = new Bitmap(form.ClientSize.Width, form.ClientSize.Height);
        using var g = Graphics.FromImage(kep);
        // The bitmap is first filled with the form's back colour, as a real paint would show it,
        // and then OnPaint draws onto it. The caller disposes the bitmap.
        g.Clear(form.BackColor);
        Gui.Call(form, "OnPaint", new PaintEventArgs(g, form.ClientRectangle));
        return kep;
    }

    private static Color Kozep(Bitmap kep, Point hol) => kep.GetPixel(hol.X, hol.Y);

    /// <summary>The left edge of a hole's frame.</summary>
    private static Color Szel(Bitmap kep, Point hol) => kep.GetPixel(hol.X - Atmero / 2, hol.Y);

    /// <summary>
    /// ARGB values are compared, so a named colour matches an unnamed one with the same value.
    /// </summary>
    private static void Szin(Color varott, Color kapott) => Assert.Equal(varott.ToArgb(), kapott.ToArgb());

    /// <summary>The four marks of a row, in the holes after the gap.</summary>
    private string[] Jelek(Bitmap kep, int sor) =>
        Enumerable.Range(5, 4).Select(o => Kozep(kep, Luk(sor, o)).ToArgb() switch
        {
            var c when c == Color.Black.ToArgb() => "fekete",
            var c when c == Color.White.ToArgb() => "feher",
            _ => "",
        }).ToArray();

    [Fact]
    public void H1_TheWindowHasItsButtonsTheSelectorAndTenRowsOfFourHolesWithMarks()
    {
        // The buttons are matched by control name and checked for their Hungarian captions.
        Assert.Equal(new[] { "Értékelj", "Új játék", "Paraméterek" },
            new[] { "buttonErtekelj", "buttonUjJatek", "buttonParameterek" }.Select(n => Gomb(n).Text));
        using var kep = Kep();
        Szin(Color.DarkBlue, Kozep(kep, Luk(-1, 1)));
        Szin(Color.Magenta, Kozep(kep, Luk(-1, 5)));
        // With six colours, selector column 6 is an empty hole.
        Szin(Leeg, Kozep(kep, Luk(-1, 6)));
        for (var sor = 0; sor < 10; sor++)
            foreach (var oszlop in new[] { 0, 1, 2, 3, 5, 6, 7, 8 })
                Szin(Keret, Szel(kep, Luk(sor, oszlop)));
        // Column 4 is the gap between the guess holes and the mark holes and has no brown frame.
        Szin(Leeg, Szel(kep, Luk(0, 4)));
        // The next row to judge is marked in the gap: the lowest.
        Szin(Color.Black, Kozep(kep, Luk(9, 4)));
    }

    [Fact]
    public void H2_TheMarkedColourGoesInAHoleOfARowNotYetJudgedAndARightClickEmptiesIt()
    {
        Kattint(Luk(-1, 1));
        Kattint(Luk(9, 2));
        // Selector column 7 holds no colour, so dark blue stays selected and fills hole 3 as well.
        Kattint(Luk(-1, 7));
        Kattint(Luk(9, 3));
        using (var kep = Kep())
        {
            Szin(Color.DarkBlue, Kozep(kep, Luk(9, 2)));
            Szin(Color.DarkBlue, Kozep(kep, Luk(9, 3)));
        }
        Kattint(Luk(9, 2), MouseButtons.Right);
        Gomb("buttonErtekelj").PerformClick();
        // Row 9 has been judged, so this click changes nothing, while row 8 still accepts a
        // colour.
        Kattint(Luk(9, 0));
        Kattint(Luk(8, 0));
        using (var kep = Kep())
        {
            Szin(Leeg, Kozep(kep, Luk(9, 2)));
            Szin(Leeg, Kozep(kep, Luk(9, 0)));
            Szin(Color.DarkBlue, Kozep(kep, Luk(8, 0)));
        }
    }

    [Fact]
    public void H3_JudgingMarksTheLowestRowAndAllBlackWinsAndStartsANewGame()
    {
        var f = Feladat;
        // For the code f, this guess has f[2] in its own place (one black), f[0] and f[1] swapped
        // (two white), and a colour not in the code (no mark).
        Tesz(9, f[1], f[0], f[2], Enumerable.Range(0, 6).First(c => !f.Contains(c)));
        Gomb("buttonErtekelj").PerformClick();
        using (var kep = Kep())
            Assert.Equal(new[] { "fekete", "feher", "feher", "" }, Jelek(kep, 9));

        // A colour repeated in the guess counts once: black where it stands, no white besides.
        Tesz(8, f[0], f[0], f[0], f[0]);
        Gomb("buttonErtekelj").PerformClick();
        using (var kep = Kep())
            Assert.Equal(new[] { "fekete", "", "", "" }, Jelek(kep, 8));

        Tesz(7, f);
        var uzenetek = Gui.WithDialogs(() => Gomb("buttonErtekelj").PerformClick(), u => Gui.Press(u, "OK"));
        // The win message is answered with OK, and the form has then started a new game with an
        // empty board.
        Assert.Equal(new[] { ": NYERTÉL!" }, uzenetek);
        using (var kep = Kep())
        {
            Assert.Equal(new[] { "", "", "", "" }, Jelek(kep, 9));
            Szin(Leeg, Kozep(kep, Luk(7, 0)));
            Szin(Color.Black, Kozep(kep, Luk(9, 4)));
        }
    }

    [Fact]
    public void EveryRowUsedLosesAndStartsANewGame()
    {
        var uzenetek = Gui.WithDialogs(() =>
        {
            // Judging ten times without placing any colours uses up all ten rows.
            for (var i = 0; i < 10; i++) Gomb("buttonErtekelj").PerformClick();
        }, u => Gui.Press(u, "OK"));
        Assert.Equal(new[] { ": Hát ez nem sikerült!" }, uzenetek);
        using var kep = Kep();
        Szin(Color.Black, Kozep(kep, Luk(9, 4)));
    }

    [Fact]
    public void H4_NewGameClearsTheBoardAndDrawsACodeOfDifferentColours()
    {
        Tesz(9, 0, 1, 2, 3);
        Gomb("buttonErtekelj").PerformClick();
        Tesz(8, 0, 1);
        for (var i = 0; i < 50; i++)
        {
            Gomb("buttonUjJatek").PerformClick();
            // Over fifty draws, each code has four different colours from 0 to 5.
            Assert.Equal(4, Feladat.Distinct().Count());
            Assert.All(Feladat, c => Assert.InRange(c, 0, 5));
        }
        using var kep = Kep();
        Szin(Leeg, Kozep(kep, Luk(9, 0)));
        Szin(Leeg, Kozep(kep, Luk(8, 1)));
        Assert.Equal(new[] { "", "", "", "" }, Jelek(kep, 9));
        Szin(Color.Black, Kozep(kep, Luk(9, 4)));
    }

    [Fact]
    public void H5_TheParametersApplyLayTheBoardOutAnewAndStartANewGame()
    {
        Tesz(9, 0);
        Gui.WithDialogs(() => Gomb("buttonParameterek").PerformClick(), ablak =>
        {
            var p = (ParameterekForm)ablak;
            p.numericUpDownSzinszam.Value = 8;
            p.numericUpDownLukszam.Value = 5;
            p.numericUpDownKitalaloSorokSzama.Value = 12;
            Gui.Press(p, "Paraméterek mentése és Új játék");
        });
        Assert.Equal(5, Feladat.Length);
        Assert.Equal(5, Feladat.Distinct().Count());
        Assert.All(Feladat, c => Assert.InRange(c, 0, 7));
        using var kep = Kep();
        Szin(Color.LightGreen, Kozep(kep, Luk(-1, 7)));
        // With five holes, column 4 is now a guess hole, the gap moves to column 5, and the marks
        // run from column 6 to column 10.
        Szin(Keret, Szel(kep, Luk(11, 4)));
        Szin(Keret, Szel(kep, Luk(11, 10)));
        Szin(Leeg, Kozep(kep, Luk(11, 0)));
        Szin(Color.Black, Kozep(kep, Luk(11, 5)));
    }

    [Fact]
    public void TheParameterDialogKeepsItsLimits()
    {
        using var p = new ParameterekForm(6, 4, 10);
        Assert.Equal((4m, 10m, 2m, 6m, 5m, 20m), (p.numericUpDownSzinszam.Minimum, p.numericUpDownSzinszam.Maximum,
            p.numericUpDownLukszam.Minimum, p.numericUpDownLukszam.Maximum,
            p.numericUpDownKitalaloSorokSzama.Minimum, p.numericUpDownKitalaloSorokSzama.Maximum));
        p.numericUpDownLukszam.Value = 6;
        p.numericUpDownSzinszam.Value = 5;
        // Lowering the colour count to 5 lowers the hole maximum to 5, and this pulls the hole
        // value down from 6 to 5.
        Assert.Equal((5m, 5m), (p.numericUpDownLukszam.Maximum, p.numericUpDownLukszam.Value));
    }

    [Fact]
    public void H6_TheBoardFollowsTheWindowWhichKeepsALeastSize()
    {
        form.ClientSize = new Size(100, 100);
        Gui.Settle();
        // The least client size is as wide as the right edge of the parameters button and 255
        // pixels high.
        Assert.Equal(new Size(Gomb("buttonParameterek").Right, 255), form.ClientSize);
        form.ClientSize = new Size(600, 800);
        Gui.Settle();
        // The grid needs 9 columns (four guesses, the gap, four marks) and 11 rows (the selector
        // plus ten). Here min(595 / 9, 765 / 11) = min(66, 69) = 66.
        Assert.Equal(Math.Min((600 - 5) / 9, (800 - Boven) / 11), Hely);
        using var kep = Kep();
        Szin(Keret, Szel(kep, Luk(9, 8)));
    }
}
