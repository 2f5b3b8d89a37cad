using Mastermind.Engine;
using Mastermind.Ui;

namespace Mastermind.Tests;

/// <summary>The three ways Plaatjes brings a tile to its scale. Colour 1 is a red square with a
/// darker one-pixel edge: 30 pixels in the 1995 set, 90 in the computed one.</summary>
public sealed class PlaatjesTests : IDisposable
{
    private static readonly int Rood = Color.FromArgb(220, 0, 0).ToArgb(), Rand = Color.FromArgb(132, 0, 0).ToArgb();

    public void Dispose() => Plaatjes.Wijze = Tekenwijze.Gerekend;

    [Fact]
    public void HaalEnlargesInBlocksAveragesDownAndTakesAnEqualSizeAsItIs()
    {
        Plaatjes.Wijze = Tekenwijze.Origineel1995;
        var blokken = Plaatjes.Bal(1, 2);
        Assert.Equal(new Size(60, 60), blokken.Size);
        Assert.Equal((Rand, Rand, Rood), (blokken.GetPixel(1, 1).ToArgb(), blokken.GetPixel(59, 0).ToArgb(), blokken.GetPixel(2, 2).ToArgb()));

        Plaatjes.Wijze = Tekenwijze.Gerekend;
        var verkleind = Plaatjes.Bal(1, 1);
        Assert.Equal(new Size(30, 30), verkleind.Size);
        // The corner pixel averages three by three: five of the edge and four of the inside.
        Assert.Equal((Color.FromArgb(171, 0, 0).ToArgb(), Rood), (verkleind.GetPixel(0, 0).ToArgb(), verkleind.GetPixel(15, 15).ToArgb()));

        var gelijk = Plaatjes.Bal(1, 3);
        Assert.Equal(new Size(90, 90), gelijk.Size);
        Assert.Equal((Rand, Rood), (gelijk.GetPixel(0, 0).ToArgb(), gelijk.GetPixel(1, 1).ToArgb()));

        // A source between one tile and the target is enlarged to the target, not by the scale.
        var bronnen = (Dictionary<string, Bitmap>)typeof(Plaatjes).GetField("Bronnen", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Static)!.GetValue(null)!;
        Plaatjes.Wijze = Tekenwijze.Getekend;
        bronnen["Mastermind.Tekening.bal9.png"] = new Bitmap(60, 60);
        try { Assert.Equal(new Size(90, 90), Plaatjes.Bal(9, 3).Size); }
        finally { bronnen.Remove("Mastermind.Tekening.bal9.png"); }
    }
}
