// Stand-in for the imaging toolkit's core enums and small value types (namespace Leadtools).
namespace Leadtools
{
    /// <summary>File formats the code names, and those a load reports as the original format.</summary>
    public enum RasterImageFormat
    {
        Unknown = 0,
        Jpeg, Png, Bmp, Gif,
        Tif, TifLzw, TifLzwCmyk, TifLzwYcc, TifPackBits, TifPackBitsCmyk, TifPackBitsYcc,
        TifCmyk, TifYcc, TifAbc, TifCmp, TifCmw, TifJ2k, TifJpeg, TifJpeg411, TifJpeg422,
        TifJbig, TifxJbig, TifJbig2,
        Ccitt, CcittGroup31Dim, CcittGroup32Dim, CcittGroup4
    }

    public enum RasterPaintSizeMode { Normal, Stretch, Fit, FitAlways, ScaleToFit }

    public enum RasterPaintAlignMode { Near, Center, Far }

    [System.Flags]
    public enum RasterSizeFlags { None = 0 }

    /// <summary>A rectangle given by its edges.</summary>
    public struct LeadRect
    {
        public int Left;
        public int Top;
        public int Right;
        public int Bottom;

        public int Width { get { return Right - Left; } }
        public int Height { get { return Bottom - Top; } }
    }

    public struct RasterColor
    {
        public byte A, R, G, B;
    }
}
