using Mastermind.Engine;

namespace Mastermind.Tests;

/// <summary>The rules of MmSpel that the jobs D2 to D5 rest on.</summary>
public sealed class MmSpelTests
{
    private static (int, int) Tel(int[] gok, int[] geheim)
    {
        MmSpel.Tel(gok, geheim, out var pos, out var kleur);
        return (pos, kleur);
    }

    private static void Vul(MmSpel spel, IEnumerable<int> kleuren)
    {
        foreach (var kleur in kleuren) spel.Invoeren(kleur);
    }

    [Fact]
    public void TelAndTelZoalsOrigineelCountAsTheirCommentsSay()
    {
        Assert.Equal((1, 2), Tel(new[] { 1, 1, 2, 3, 4 }, new[] { 1, 2, 1, 5, 6 }));
        Assert.Equal((0, 1), Tel(new[] { 1, 1, 2, 2, 2 }, new[] { 3, 3, 1, 4, 4 }));
        MmSpel.TelZoalsOrigineel(new[] { 1, 1, 2, 2, 2 }, new[] { 3, 3, 1, 4, 4 }, out var pos, out var kleur);
        Assert.Equal((0, 2), (pos, kleur));
        // An empty cell never counts, not even against an empty cell.
        Assert.Equal((1, 1), Tel(new[] { 0, 0, 3, 4, 0 }, new[] { 0, 1, 3, 5, 4 }));
    }

    [Fact]
    public void InvoerenPositieTerugAndWissenRefuseWhatTheyRefuse()
    {
        var spel = new MmSpel(1);
        Assert.False(spel.Terug());
        Assert.False(spel.Invoeren(0));
        Assert.False(spel.Invoeren(MmSpel.AantalKleuren + 1));
        Assert.False(spel.Positie(-1));
        Assert.False(spel.Positie(MmSpel.MaxKolommen));
        Vul(spel, new[] { 1, 2, 3, 4, 5 });
        Assert.False(spel.Invoeren(6));
        Assert.Equal(new[] { 1, 2, 3, 4, 5 }, Enumerable.Range(0, 5).Select(p => spel[0, p]));
        Assert.True(spel.Terug());
        Assert.Equal((4, 0), (spel.PosInRegel, spel[0, 4]));

        spel.Wissen();
        Vul(spel, spel.Geheim);
        spel.Beoordelen();
        Assert.Equal(Stand.Gewonnen, spel.Stand);
        Assert.False(spel.Invoeren(1));
        Assert.False(spel.Positie(0));
        Assert.False(spel.Terug());
        Assert.False(spel.Wissen());
        Assert.False(spel.Beoordelen());
    }

    [Fact]
    public void BeoordelenWinsOnTheSeventeenthRowAndLosesAfterIt()
    {
        foreach (var laatste in new[] { true, false })
        {
            var spel = new MmSpel(2);
            for (var regel = 1; regel < MmSpel.MaxRegels; regel++)
            {
                Vul(spel, Enumerable.Repeat(spel.Geheim[0], 5));
                spel.Beoordelen();
            }
            Assert.Equal((Stand.Bezig, 16), (spel.Stand, spel.Regel));
            Vul(spel, laatste ? spel.Geheim : Enumerable.Repeat(spel.Geheim[0], 5));
            spel.Beoordelen();
            Assert.Equal(laatste ? Stand.Gewonnen : Stand.Verloren, spel.Stand);
            Assert.Equal(17, spel.GebruikteRegels);
        }
    }

    [Fact]
    public void NieuwSpelClearsTheBoardAndDrawsFiveDifferentColoursFromTheSeed()
    {
        Assert.Equal(new MmSpel(7).Geheim, new MmSpel(7).Geheim);
        for (var zaad = 0; zaad < 200; zaad++)
        {
            var geheim = new MmSpel(zaad).Geheim;
            Assert.Equal(5, geheim.Distinct().Count());
            Assert.All(geheim, k => Assert.InRange(k, 1, MmSpel.AantalKleuren));
        }

        var spel = new MmSpel(3);
        spel.Invoeren(4);
        spel.Beoordelen();
        spel.Invoeren(5);
        spel.ToonOplossing();
        spel.NieuwSpel();
        Assert.Equal((0, 0, Stand.Bezig, false), (spel.Regel, spel.PosInRegel, spel.Stand, spel.OplossingZichtbaar));
        Assert.All(Enumerable.Range(0, MmSpel.MaxRegels + 1), r => Assert.All(Enumerable.Range(0, 5), p => Assert.Equal(0, spel[r, p])));
        Assert.Equal((0, 0), (spel.PosGoedVan(0), spel.KleurGoedVan(0)));
    }
}
