// Stand-in for the imaging toolkit's codecs option and information types (namespace Leadtools.Codecs).
namespace Leadtools.Codecs
{
    /// <summary>Order of the colour bytes in memory; the stand-in's pixels look the same either way.</summary>
    public enum CodecsLoadByteOrder { Rgb, BgrOrGray }

    public enum CodecsSavePageMode { Overwrite, Append }

    /// <summary>Size and depth of a thumbnail; passed to RasterCodecs.Load as width, height and bits.</summary>
    public struct CodecsThumbnailOptions
    {
        public int Width;
        public int Height;
        public int BitsPerPixel;
        public bool Resample;

        public static CodecsThumbnailOptions Default
        {
            get { return new CodecsThumbnailOptions { Width = 128, Height = 128, BitsPerPixel = 24, Resample = false }; }
        }
    }

    /// <summary>What a file's header tells.</summary>
    public class CodecsImageInfo
    {
        public int TotalPages { get; internal set; }

        /// <summary>The stand-in keeps pixels in stored order and has no view perspective, so no file counts as rotated.</summary>
        public bool IsRotated { get { return false; } }
    }
}
