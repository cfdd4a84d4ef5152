// Stand-in for the imaging toolkit's geometric commands (namespace Leadtools.ImageProcessing): flip, rotate, colour resolution, grayscale.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;

namespace Leadtools.ImageProcessing
{
    /// <summary>A command that changes the current page of an image.</summary>
    public interface IRasterCommand
    {
        void Run(RasterImage image);
    }

    [Flags]
    public enum RotateCommandFlags { None = 0, Resize = 1 }

    /// <summary>How a floater is combined into the image: the operation and the channel it writes.</summary>
    [Flags]
    public enum CombineFastCommandFlags { Destination0 = 0, OperationOr = 1 }

    public class FlipCommand : IRasterCommand
    {
        private readonly bool _horizontal;

        /// <summary>Horizontal mirrors left and right; otherwise top and bottom change places.</summary>
        public FlipCommand(bool horizontal) { _horizontal = horizontal; }

        public void Run(RasterImage image)
        {
            Turn.Run(image, 0, _horizontal);
        }
    }

    public class RotateCommand : IRasterCommand
    {
        private readonly int _angle;
        private readonly RotateCommandFlags _flags;
        private readonly RasterColor _fillColor;

        /// <summary>Angle in hundredths of a degree, clockwise; Resize makes the page take the rotated size,
        /// else it keeps its size; uncovered pixels take the fill colour.</summary>
        public RotateCommand(int angle, RotateCommandFlags flags, RasterColor fillColor)
        {
            _angle = angle;
            _flags = flags;
            _fillColor = fillColor;
        }

        public void Run(RasterImage image)
        {
            var source = image.Bitmap;
            int angle = ((_angle % 36000) + 36000) % 36000;
            bool resize = (_flags & RotateCommandFlags.Resize) != 0;
            if (angle % 9000 == 0 && (resize || angle == 18000 || source.Width == source.Height))
            {
                if (angle != 0) Turn.Run(image, angle / 9000, null);
                return;
            }
            double radians = angle / 100.0 * Math.PI / 180;
            int w = source.Width, h = source.Height;
            if (resize)
            {
                double c = Math.Abs(Math.Cos(radians)), s = Math.Abs(Math.Sin(radians));
                w = (int)Math.Round(source.Width * c + source.Height * s);
                h = (int)Math.Round(source.Width * s + source.Height * c);
            }
            using (var result = new Bitmap(w, h, PixelFormat.Format32bppArgb))
            {
                result.SetResolution(source.HorizontalResolution, source.VerticalResolution);
                using (var g = Graphics.FromImage(result))
                {
                    g.Clear(System.Drawing.Color.FromArgb(_fillColor.A, _fillColor.R, _fillColor.G, _fillColor.B));
                    g.InterpolationMode = InterpolationMode.HighQualityBilinear;
                    g.TranslateTransform(w / 2f, h / 2f);
                    g.RotateTransform(angle / 100f);
                    g.DrawImage(source, -source.Width / 2f, -source.Height / 2f, source.Width, source.Height);
                }
                image.Bitmap = Pixels.Reduce(result, image.BitsPerPixel);
            }
        }
    }

    /// <summary>Turns and flips the page by copying its pixels: Bitmap.RotateFlip under Mono leaves a bitmap
    /// that has been drawn into unchanged.</summary>
    internal static class Turn
    {
        /// <summary>Quarter turns clockwise (0 to 3), then a flip: True left and right, False top and bottom, Nothing none.</summary>
        public static void Run(RasterImage image, int quarter, bool? flipX)
        {
            var source = image.Bitmap;
            int w = source.Width, h = source.Height;
            var from = Pixels.GetBgra(source);
            var to = new byte[from.Length];
            int tw = quarter % 2 == 1 ? h : w, th = quarter % 2 == 1 ? w : h;
            for (int y = 0; y < th; y++)
                for (int x = 0; x < tw; x++)
                {
                    // The source pixel that lands at (x, y), clockwise by quarter turns.
                    int sx = quarter == 1 ? y : quarter == 2 ? w - 1 - x : quarter == 3 ? w - 1 - y : x;
                    int sy = quarter == 1 ? h - 1 - x : quarter == 2 ? h - 1 - y : quarter == 3 ? x : y;
                    if (flipX == true) sx = w - 1 - sx;
                    if (flipX == false) sy = h - 1 - sy;
                    Buffer.BlockCopy(from, (sy * w + sx) * 4, to, (y * tw + x) * 4, 4);
                }
            using (var result = new Bitmap(tw, th, PixelFormat.Format32bppArgb))
            {
                result.SetResolution(source.HorizontalResolution, source.VerticalResolution);
                Pixels.SetBgra(result, to);
                image.Bitmap = result;
            }
        }
    }

    /// <summary>Reduces the page to the given bits per pixel (1, 4, 8: gray or a fixed palette; 24, 32).</summary>
    public class ColorResolutionCommand : IRasterCommand
    {
        private readonly int _bitsPerPixel;

        public ColorResolutionCommand(int bitsPerPixel) { _bitsPerPixel = bitsPerPixel; }

        public void Run(RasterImage image)
        {
            image.Bitmap = Pixels.Reduce(image.Bitmap, _bitsPerPixel);
            image.BitsPerPixel = _bitsPerPixel;
        }
    }

    /// <summary>Turns the page into 8-bit gray.</summary>
    public class GrayscaleCommand : IRasterCommand
    {
        public void Run(RasterImage image)
        {
            var bgra = Pixels.GetBgra(image.Bitmap);
            for (int i = 0; i < bgra.Length; i += 4)
                bgra[i] = bgra[i + 1] = bgra[i + 2] = (byte)Pixels.Luminance(bgra[i + 2], bgra[i + 1], bgra[i]);
            image.BitsPerPixel = 8;
            Pixels.SetBgra(image.Bitmap, bgra);
            image.OnChanged();
        }
    }
}
