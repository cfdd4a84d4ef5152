// Stand-in for the imaging toolkit's Leadtools.Drawing helpers: paint properties, painter and colour converter.
using System.Drawing;
using System.Drawing.Drawing2D;

namespace Leadtools.Drawing
{
    public enum RasterPaintEngine { Gdi, GdiPlus }

    public struct RasterPaintProperties
    {
        public RasterPaintEngine PaintEngine;

        public static RasterPaintProperties Default
        {
            get { return new RasterPaintProperties { PaintEngine = RasterPaintEngine.Gdi }; }
        }
    }

    public static class RasterImagePainter
    {
        /// <summary>Draws the image's current page scaled into the destination rectangle.</summary>
        public static void Paint(RasterImage image, Graphics graphics, LeadRect destinationRectangle, RasterPaintProperties properties)
        {
            var state = graphics.Save();
            var mode = graphics.CompositingMode;
            graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
            graphics.CompositingMode = properties.PaintEngine == RasterPaintEngine.GdiPlus ? CompositingMode.SourceOver : CompositingMode.SourceCopy;
            var target = new Rectangle(destinationRectangle.Left, destinationRectangle.Top, destinationRectangle.Width, destinationRectangle.Height);
            // Clipped, as libgdiplus clears all outside the drawn area in SourceCopy mode.
            graphics.SetClip(target, CombineMode.Intersect);
            graphics.DrawImage(image.Bitmap, target);
            graphics.Restore(state);
            // Set back by hand too: libgdiplus does not restore the compositing mode.
            graphics.CompositingMode = mode;
        }
    }

    public static class RasterColorConverter
    {
        public static RasterColor FromColor(Color color)
        {
            return new RasterColor { A = color.A, R = color.R, G = color.G, B = color.B };
        }
    }
}
