using System.Reflection;
using System.Runtime.ExceptionServices;
using Mastermind.Engine;
using Mastermind.Ui;

namespace Mastermind.Tests;

/// <summary>The jobs that go through Program.Main: the start, the settings, the tile sheet and the
/// safety net.</summary>
public sealed class ProgramTests : IDisposable
{
    private readonly Gui.Guard guard = new();

    public ProgramTests() => Setup.Herstel();

    public void Dispose() => guard.Dispose();

    private static void Main(params string[] args) =>
        typeof(Program).GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static)!.Invoke(null, new object[] { args });

    /// <summary>Starts the program; once its window shows, runs the check and closes the window.</summary>
    private static void Start(string[] args, Action<SpelForm, BordPaneel> terwijlOpen)
    {
        ExceptionDispatchInfo? fout = null;
        using var timer = new System.Windows.Forms.Timer { Interval = 50 };
        timer.Tick += (_, _) =>
        {
            if (Application.OpenForms.OfType<SpelForm>().FirstOrDefault() is not { Visible: true } form) return;
            timer.Stop();
            Gui.Settle();
            try { terwijlOpen(form, form.Controls.OfType<BordPaneel>().Single()); }
            catch (Exception e) { fout = ExceptionDispatchInfo.Capture(e); }
            form.Close();
        };
        timer.Start();
        Main(args);
        fout?.Throw();
    }

    [Fact]
    public void D1_StartOpensTheWholeWindowInTheLanguageOfTheFlags()
    {
        Start(new[] { "/nl" }, (form, _) => Assert.Equal("&Spel", form.MainMenuStrip!.Items[0].Text));
        Start(new[] { "/nl", "/en" }, (form, bord) =>
        {
            Assert.Equal(new[] { "&Game", "&View", "&Language", "&Help" }, form.MainMenuStrip!.Items.Cast<ToolStripItem>().Select(i => i.Text));
            Assert.Equal(new[] { "Start New Game", "OK", "Clear", "Solution", "1", "2", "3", "4", "5" },
                bord.Controls.OfType<Button>().Where(b => b.Visible).Select(b => b.Text));
            using var beeld = new Bitmap(bord.Width, bord.Height);
            bord.DrawToBitmap(beeld, new Rectangle(Point.Empty, bord.Size));
            var s = bord.Schaal;
            Color Op(int x, int y) => beeld.GetPixel(x * s, y * s);
            var grijs = Color.FromArgb(150, 150, 150).ToArgb();
            // The 17th row's first hole and last peg, the hidden solution row, and the colour block.
            Assert.Equal(grijs, Op(25, 10 + 16 * 30 + 15).ToArgb());
            Assert.Equal(grijs, Op(170 + 4 * 30 + 15, 10 + 16 * 30 + 15).ToArgb());
            Assert.Equal(grijs, Op(25, 530 + 15).ToArgb());
            Assert.Equal(Color.FromArgb(220, 0, 0).ToArgb(), Op(357 + 15, 56 + 15).ToArgb());
        });
    }

    [Fact]
    public void D12_SettingsAreReadAtStartAndWrittenOnClosing()
    {
        Directory.CreateDirectory(Path.GetDirectoryName(Setup.Bestand)!);
        File.WriteAllText(Setup.Bestand, "taal=nl\nschaal=1\ngeluid=nee\ntekening=1995\n");
        Start(Array.Empty<string>(), (form, bord) =>
        {
            Assert.Equal("&Spel", form.MainMenuStrip!.Items[0].Text);
            Assert.Equal((1, false, Tekenwijze.Origineel1995), (bord.Schaal, bord.Geluid, Plaatjes.Wijze));
            File.Delete(Setup.Bestand);
        });
        Assert.Equal(new[] { "# Instellingen van Mastermind. Weghalen mag; dan gelden de standaardwaarden.",
            "taal=nl", "schaal=1", "geluid=0", "tekening=1995" }, File.ReadAllLines(Setup.Bestand));
    }

    [Fact]
    public void D13_TegelsWritesTheTilesSideBySideWithoutAWindow()
    {
        Directory.CreateDirectory(Setup.Map);
        var pad = Path.Combine(Setup.Map, "blad.png");
        var uit = new StringWriter();
        var oud = Console.Out;
        Console.SetOut(uit);
        try { Main("tegels", pad, "2", "getekend"); }
        finally { Console.SetOut(oud); }
        Assert.Equal($"22 vakjes van 60 bij 60 in {pad}", uit.ToString().Trim());
        using var blad = new Bitmap(pad);
        Assert.Equal(new Size(1320, 60), blad.Size);
        Assert.Equal(Tekenwijze.Getekend, Plaatjes.Wijze);
        Assert.Empty(Application.OpenForms);
    }

    [Fact]
    public void D14_AnErrorOnTheUiThreadIsLoggedAndShownAndTheProgramGoesOn()
    {
        if (File.Exists(Program.FoutLog)) File.Delete(Program.FoutLog);
        var meldingen = Gui.WithDialogs(() => Start(Array.Empty<string>(), (form, bord) =>
        {
            bord.MouseDown += (_, _) => throw new InvalidOperationException("proef");
            Gui.Post(bord, 0x201);
            Gui.Settle();
            Assert.True(form.Visible);
            Assert.Equal(Stand.Bezig, bord.Spel.Stand);
        }), melding => Gui.Press(melding, "OK"));
        Assert.Contains(meldingen, m => m.StartsWith("Mastermind: ") && m.Contains("InvalidOperationException: proef"));
        Assert.Contains("proef", File.ReadAllText(Program.FoutLog));
    }
}
