// Stand-in for the imaging toolkit's colour commands: brightness, contrast, gamma, halftone.
using System;

// In namespace .Core, which the callers import too: a namespace Leadtools.ImageProcessing.Color would hide
// System.Drawing.Color in the files that import Leadtools.ImageProcessing and write Color.Black.
namespace Leadtools.ImageProcessing.Core
{
    /// <summary>Maps each colour channel of the page through a table; alpha stays.</summary>
    internal static class ChannelTable
    {
        public static void Apply(RasterImage image, Func<int, int> map)
        {
            var table = new byte[256];
            for (int v = 0; v < 256; v++) table[v] = (byte)Math.Max(0, Math.Min(255, map(v)));
            var bgra = Pixels.GetBgra(image.Bitmap);
            for (int i = 0; i < bgra.Length; i += 4)
            {
                bgra[i] = table[bgra[i]]; bgra[i + 1] = table[bgra[i + 1]]; bgra[i + 2] = table[bgra[i + 2]];
            }
            Pixels.SetBgra(image.Bitmap, bgra);
            if (image.BitsPerPixel < 24) image.Bitmap = Pixels.Reduce(image.Bitmap, image.BitsPerPixel);
            else image.OnChanged();
        }
    }

    /// <summary>Brightness from -1000 (black) to 1000 (white); 0 changes nothing.</summary>
    public class ChangeIntensityCommand : IRasterCommand
    {
        private readonly int _brightness;

        public ChangeIntensityCommand(int brightness) { _brightness = brightness; }

        public void Run(RasterImage image) { ChannelTable.Apply(image, Map); }

        private int Map(int value) { return value + _brightness * 255 / 1000; }
    }

    /// <summary>Contrast from -1000 (flat gray) to 1000 (black and white only); 0 changes nothing.</summary>
    public class ChangeContrastCommand : IRasterCommand
    {
        private readonly int _contrast;

        public ChangeContrastCommand(int contrast) { _contrast = contrast; }

        public void Run(RasterImage image) { ChannelTable.Apply(image, Map); }

        private int Map(int value)
        {
            double factor = _contrast <= 0 ? (1000 + _contrast) / 1000.0 : 1000.0 / Math.Max(1, 1000 - _contrast);
            return (int)Math.Round(128 + (value - 128) * factor);
        }
    }

    /// <summary>Gamma in hundredths (100 changes nothing; above 100 lightens the mid tones).</summary>
    public class GammaCorrectCommand : IRasterCommand
    {
        private readonly int _gamma;

        public GammaCorrectCommand(int gamma) { _gamma = gamma; }

        public void Run(RasterImage image) { ChannelTable.Apply(image, Map); }

        private int Map(int value)
        {
            return (int)Math.Round(255 * Math.Pow(value / 255.0, 100.0 / Math.Max(1, _gamma)));
        }
    }

    /// <summary>Turns the page into 1-bit black and white with an ordered (4 x 4) dither.</summary>
    public class HalfToneCommand : IRasterCommand
    {
        private static readonly int[] Bayer = { 0, 8, 2, 10, 12, 4, 14, 6, 3, 11, 1, 9, 15, 7, 13, 5 };

        public void Run(RasterImage image)
        {
            int w = image.Width;
            var bgra = Pixels.GetBgra(image.Bitmap);
            for (int i = 0, p = 0; i < bgra.Length; i += 4, p++)
            {
                int x = p % w, y = p / w;
                int threshold = (Bayer[(y & 3) * 4 + (x & 3)] * 2 + 1) * 255 / 32;
                bgra[i] = bgra[i + 1] = bgra[i + 2] = Pixels.Luminance(bgra[i + 2], bgra[i + 1], bgra[i]) > threshold ? (byte)255 : (byte)0;
            }
            Pixels.SetBgra(image.Bitmap, bgra);
            image.BitsPerPixel = 1;
            image.OnChanged();
        }
    }
}
