using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using Mastermind.Engine;

namespace Mastermind.Ui
{
    /// <summary>De plaatjes van het bord, uit de ingebedde bronnen, per tekenwijze en geschaald.</summary>
    internal static class Plaatjes
    {
        public const int TegelBreed = 30;
        public const int TegelHoog = 30;

        public const int PaalGroen = 0;
        public const int PaalRood = 1;
        public const int PaalLeeg = 2;

        public static Tekenwijze Wijze
        {
            get => wijze;
            set
            {
                // Changing the style drops the scaled cache. Sources are kept, since their keys
                // include the folder.
                if (wijze == value) return;
                wijze = value;
                VergeetGeschaald();
            }
        }

        /// <summary>De bal voor de gegeven kleur, in beeld op de gegeven schaal.</summary>
        public static Bitmap Bal(int kleur, int schaal) => Haal($"bal{kleur}", schaal);

        /// <summary>De knop voor kleur 1 t/m 9.</summary>
        public static Bitmap Knop(int kleur, int schaal) => Haal($"knop{kleur}", schaal);

        /// <summary>Het paaltje van de gegeven soort.</summary>
        public static Bitmap Paal(int soort, int schaal) => Haal(soort switch { PaalGroen => "paal0", PaalRood => "paal1", _ => "paalleeg" }, schaal);

        /// <summary>Het plaatje op de gewenste schaal, uit het geheugen of nieuw geschaald.</summary>
        private static Bitmap Haal(string naam, int schaal)
        {
            if (schaal < 1) schaal = 1;
            // The cache key includes the style, so each style keeps its own scaled images.
            if (Geschaald.TryGetValue((naam, schaal, wijze), out var geschaald)) return geschaald;
            var bron = Bron(naam);
            var bD = TegelBreed * schaal;
            var hD = TegelHoog * schaal;
            Bitmap uit;
            // A source already at the target size is cached as is, so Geschaald and Bronnen then
            // share that bitmap. A larger source is averaged down, and a smaller one is enlarged
            // to the target size, in whole blocks when it is one tile in size.
            if (bron.Width == bD && bron.Height == hD) uit = bron;
            else if (bron.Width > bD) uit = Verkleind(bron, bD, hD);
            else uit = Blokjes(bron, bD, hD);
            Geschaald[(naam, schaal, wijze)] = uit;
            return uit;
        }

        private static void VergeetGeschaald()
        {
            foreach (var bmp in Geschaald.Values)
                if (!Bronnen.ContainsValue(bmp)) bmp.Dispose();
            Geschaald.Clear();
        }

        private static readonly Dictionary<string, Bitmap> Bronnen = new();
        private static readonly Dictionary<(string, int, Tekenwijze), Bitmap> Geschaald = new();
        private static Tekenwijze wijze = Tekenwijze.Gerekend;

        /// <summary>De bron voor deze <see cref="Wijze"/> (<c>Bronplaatjes/</c>, <c>Tekening/</c>
        /// of <c>Gerekend/</c>), 1 pixel voor 1 pixel.</summary>
        private static Bitmap Bron(string naam)
        {
            var map = wijze switch { Tekenwijze.Getekend => "Tekening", Tekenwijze.Gerekend => "Gerekend", _ => "Bronplaatjes" };
            var sleutel = $"Mastermind.{map}.{naam}.png";
            if (Bronnen.TryGetValue(sleutel, out var reeds)) return reeds;
            using var stroom = typeof(Plaatjes).Assembly.GetManifestResourceStream(sleutel)
                ?? throw new FileNotFoundException($"Afbeelding {sleutel} zit niet in het programma.");
            // The copy into a new 32bpp ARGB bitmap lets the stream close, since a GDI+ bitmap
            // built from a stream needs that stream kept open. It also gives Verkleind 4 bytes per
            // pixel.
            using var bron = new Bitmap(stroom);
            var uit = new Bitmap(bron.Width, bron.Height, PixelFormat.Format32bppArgb);
            using (var g = Graphics.FromImage(uit)) Teken(g, bron, 0, 0);
            Bronnen[sleutel] = uit;
            return uit;
        }
        /// <summary>Bron naar doel pas wanneer het doel kleiner is dan de bron.</summary>
        private static Bitmap Verkleind(Bitmap bron, int breed, int hoog)
        {
            var bronB = bron.Width;
            var bronH = bron.Height;
            var pixels = bron.LockBits(new Rectangle(0, 0, bronB, bronH), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
            var staal = new byte[pixels.Stride * bronH];
            System.Runtime.InteropServices.Marshal.Copy(pixels.Scan0, staal, 0, staal.Length);
            // The stride is taken before UnlockBits, because the data object is no longer used
            // afterwards.
            var bytesPerRegel = pixels.Stride;
            bron.UnlockBits(pixels);

            var uit = new Bitmap(breed, hoog, PixelFormat.Format32bppPArgb);
            // Area averaging: each target pixel is the overlap-weighted mean of the source pixels
            // it covers. From 60 to 30 wide, the factor is 2 and each target pixel averages a 2×2
            // block.
            var schaalX = (double)bronB / breed;
            var schaalY = (double)bronH / hoog;
            for (var y = 0; y < hoog; y++)
            {
                var begin = y * schaalY;
                var einde = (y + 1) * schaalY;
                for (var x = 0; x < breed; x++)
                {
                    var linksX = x * schaalX;
                    var rechtsX = (x + 1) * schaalX;
                    double rood = 0, groen = 0, blauw = 0, totaal = 0;
                    // The bronH and bronB bounds stop the rounded-up edge from reading past the
                    // source.
                    for (var bY = (int)System.Math.Floor(begin); bY < System.Math.Ceiling(einde) && bY < bronH; bY++)
                    for (var bX = (int)System.Math.Floor(linksX); bX < System.Math.Ceiling(rechtsX) && bX < bronB; bX++)
                    {
                        var bedekking = (System.Math.Min(einde, bY + 1) - System.Math.Max(begin, bY))
                                      * (System.Math.Min(rechtsX, bX + 1) - System.Math.Max(linksX, bX));
                        if (bedekking <= 0) continue;
                        var i = bY * bytesPerRegel + bX * 4;
                        // In memory a 32bpp ARGB pixel is stored as B, G, R, A. Alpha is not read,
                        // so the result is opaque.
                        blauw += staal[i] * bedekking;
                        groen += staal[i + 1] * bedekking;
                        rood += staal[i + 2] * bedekking;
                        totaal += bedekking;
                    }
                    if (totaal > 0)
                        uit.SetPixel(x, y, Color.FromArgb((int)System.Math.Round(rood / totaal), (int)System.Math.Round(groen / totaal), (int)System.Math.Round(blauw / totaal)));
                }
            }
            return uit;
        }

        public static void Teken(Graphics g, Bitmap wat, int x, int y)
        {
            // Giving the size explicitly draws 1:1 in pixels, so a bitmap's resolution setting
            // cannot rescale it.
            g.DrawImage(wat, new Rectangle(x, y, wat.Width, wat.Height), 0, 0, wat.Width, wat.Height, GraphicsUnit.Pixel);
        }

        private static Bitmap Blokjes(Bitmap bron, int breed, int hoog)
        {
            var uit = new Bitmap(breed, hoog, PixelFormat.Format32bppPArgb);
            using var g = Graphics.FromImage(uit);
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor;
            // Half offset with nearest neighbour turns each pixel of a one-tile source into an
            // exact square block of the scale, with no half-pixel shift at the edges.
            g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.Half;
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None;
            g.DrawImage(bron, 0, 0, uit.Width, uit.Height);
            return uit;
        }
    }
}
