/*
 * Renders each tile of the current drawing mode at the given scale and places the tiles in one row
 * of a PNG, then prints how many there are and their size. The row holds balls for 0 up to
 * AantalKleuren, buttons for 1 up to AantalKleuren, then the green, red and empty post: 22 tiles
 * in all.
 */
using Mastermind.Engine;

namespace Mastermind.Ui;

/// <summary>Schrijft alle tegels van de tekening naast elkaar in een png, om ze als
/// plaatjes te kunnen bekijken.</summary>
internal static class Tegelblad
{
    public static void Schrijf(string pad, int schaal)
    {
        int breed = Plaatjes.TegelBreed * schaal, hoog = Plaatjes.TegelHoog * schaal;
        var bitmaps = new List<Bitmap>();
        // This loop starts at 0, the Leeg value of MmSpel, while the buttons start at 1.
        for (int cijfer = 0; cijfer <= MmSpel.AantalKleuren; cijfer++) bitmaps.Add(Plaatjes.Bal(cijfer, schaal));
        for (int kleur = 1; kleur <= MmSpel.AantalKleuren; kleur++) bitmaps.Add(Plaatjes.Knop(kleur, schaal));
        bitmaps.Add(Plaatjes.Paal(Plaatjes.PaalGroen, schaal));
        bitmaps.Add(Plaatjes.Paal(Plaatjes.PaalRood, schaal));
        bitmaps.Add(Plaatjes.Paal(Plaatjes.PaalLeeg, schaal));

        // Each tile gets an equal slot, i times breed from the left. The 32-bit ARGB format
        // carries transparent pixels into the PNG.
        var blad = new Bitmap(bitmaps.Count * breed, hoog, System.Drawing.Imaging.PixelFormat.Format32bppArgb);
        try
        {
            using (var gr = Graphics.FromImage(blad))
                for (int i = 0; i < bitmaps.Count; i++) Plaatjes.Teken(gr, bitmaps[i], i * breed, 0);
            blad.Save(pad, System.Drawing.Imaging.ImageFormat.Png);
            Console.WriteLine($"{bitmaps.Count} vakjes van {breed} bij {hoog} in {pad}");
        }
        finally { blad.Dispose(); }
    }
}
