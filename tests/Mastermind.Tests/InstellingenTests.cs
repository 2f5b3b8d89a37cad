using Mastermind.Engine;

namespace Mastermind.Tests;

/// <summary>How Instellingen reads odd lines and values, and what it does when it cannot write.</summary>
public sealed class InstellingenTests
{
    public InstellingenTests() => Setup.Herstel();

    private static void Lees(params string[] regels)
    {
        Directory.CreateDirectory(Path.GetDirectoryName(Setup.Bestand)!);
        File.WriteAllLines(Setup.Bestand, regels);
        Instellingen.Lees();
    }

    [Fact]
    public void LeesSkipsOddLinesAndFallsBackOnOddValues()
    {
        Lees("# kop", "zonder is-teken", "onbekend=1", " SCHAAL = 7 ", "geluid=ja", "tekening=olieverf", "taal=fr");
        Assert.Equal((3, true, Tekenwijze.Gerekend, false),
            (Instellingen.Schaal, Instellingen.Geluid, Instellingen.Tekening, Taal.Engels));

        Lees("schaal=-1", "geluid=NEE", "tekening=GETEKEND", "taal=EN");
        Assert.Equal((0, false, Tekenwijze.Getekend, true),
            (Instellingen.Schaal, Instellingen.Geluid, Instellingen.Tekening, Taal.Engels));

        Instellingen.Schaal = 2;
        Lees("schaal=twee", "geluid=0");
        Assert.Equal((2, false), (Instellingen.Schaal, Instellingen.Geluid));
    }

    [Fact]
    public void SchrijfThatCannotMakeItsFolderSetsFoutAndDoesNotThrow()
    {
        // A file where the folder should be.
        var map = Path.GetDirectoryName(Setup.Bestand)!;
        Directory.CreateDirectory(Setup.Map);
        if (Directory.Exists(map)) Directory.Delete(map, true);
        File.WriteAllText(map, "");
        try
        {
            Instellingen.Schrijf();
            Assert.IsAssignableFrom<IOException>(Instellingen.Fout);
        }
        finally { File.Delete(map); }
    }
}
