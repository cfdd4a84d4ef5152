// Stand-in for the imaging toolkit's RasterCodecs: reads and writes real image files (JPEG, PNG, BMP, GIF, multi-page TIFF).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;

namespace Leadtools.Codecs
{
    public class RasterCodecs : IDisposable
    {
        /// <summary>Holds no file or handle between calls, so there is nothing to release.</summary>
        public void Dispose() { }

        /// <summary>All pages at their own depth.</summary>
        public RasterImage Load(string fileName)
        {
            return Load(fileName, 0, CodecsLoadByteOrder.BgrOrGray, 1, -1);
        }

        /// <summary>Pages firstPage..lastPage (-1: the last); bitsPerPixel 0 keeps the file's depth.</summary>
        public RasterImage Load(string fileName, int bitsPerPixel, CodecsLoadByteOrder order, int firstPage, int lastPage)
        {
            return Load(fileName, 0, 0, bitsPerPixel, RasterSizeFlags.None, order, firstPage, lastPage);
        }

        /// <summary>As above, each page scaled to width x height (0 keeps the size).</summary>
        public RasterImage Load(string fileName, int width, int height, int bitsPerPixel, RasterSizeFlags flags, CodecsLoadByteOrder order, int firstPage, int lastPage)
        {
            var file = ReadFile(fileName);
            using (var stream = new MemoryStream(file))
            using (var image = Image.FromStream(stream))
            {
                var format = FormatOf(image, file);
                var tiffPages = Tiff.IsTiff(file) ? Tiff.ReadHeaders(file) : null;
                int count = PageCount(image, tiffPages);
                if (lastPage == -1) lastPage = count;
                if (firstPage < 1 || lastPage > count || firstPage > lastPage)
                    throw new ArgumentOutOfRangeException("firstPage", string.Format("Pages {0} to {1} are not in {2} ({3} pages)", firstPage, lastPage, fileName, count));
                RasterImage result = null;
                for (int page = firstPage; page <= lastPage; page++)
                {
                    if (count > 1) image.SelectActiveFrame(FrameDimension.Page, page - 1);
                    int fileBits = tiffPages != null && page <= tiffPages.Count ? tiffPages[page - 1].Bits : RasterImage.BitsOf(image.PixelFormat);
                    int bits = bitsPerPixel > 0 ? bitsPerPixel : fileBits;
                    using (var frame = Scaled(image, width, height))
                    {
                        var pixels = Pixels.Reduce(frame, bits < fileBits ? bits : 24);
                        if (result == null) result = new RasterImage(pixels, bits);
                        else result.AddPage(pixels, bits);
                        if (!ReferenceEquals(pixels, frame)) pixels.Dispose();
                    }
                }
                result.OriginalFormat = format;
                return result;
            }
        }

        public void Save(RasterImage image, string fileName, RasterImageFormat format, int bitsPerPixel)
        {
            bool multiPage = IsTiff(format);
            int first = multiPage ? 1 : image.Page;
            Save(image, fileName, format, bitsPerPixel, first, multiPage ? image.PageCount : first, 1, CodecsSavePageMode.Overwrite);
        }

        /// <summary>Writes pages firstPage..lastPage (-1: the last). Append adds them after the pages a TIFF file already has.</summary>
        public void Save(RasterImage image, string fileName, RasterImageFormat format, int bitsPerPixel, int firstPage, int lastPage, int firstSavePageNumber, CodecsSavePageMode pageMode)
        {
            if (lastPage == -1) lastPage = image.PageCount;
            var pages = new List<PackedPixels>();
            var dpi = new List<float>();
            if (IsTiff(format) && pageMode == CodecsSavePageMode.Append && File.Exists(fileName))
            {
                using (var old = Load(fileName))
                    for (int n = 1; n <= old.PageCount; n++)
                    {
                        pages.Add(Pixels.Pack(old.PageBitmap(n), old.PageBits(n)));
                        dpi.Add(old.PageBitmap(n).HorizontalResolution);
                    }
            }
            for (int n = firstPage; n <= lastPage; n++)
            {
                int bits = bitsPerPixel > 0 ? bitsPerPixel : image.PageBits(n);
                if (format == RasterImageFormat.Jpeg) bits = 24;   // the JPEG writer takes 24-bit colour only
                pages.Add(Pixels.Pack(image.PageBitmap(n), bits));
                dpi.Add(image.PageBitmap(n).HorizontalResolution);
            }
            using (var stream = new FileStream(fileName, FileMode.Create, FileAccess.Write))
            {
                if (IsTiff(format))
                {
                    Tiff.Write(stream, pages, dpi, TiffCompression(format));
                    return;
                }
                // Single-page formats take the first page given.
                using (var bitmap = Pixels.ToBitmap(pages[0]))
                {
                    bitmap.SetResolution(dpi[0], dpi[0]);
                    bitmap.Save(stream, SystemFormat(format));
                }
            }
        }

        /// <summary>The header of a file; pageNumber is the page asked about (all pages count).</summary>
        public CodecsImageInfo GetInformation(string fileName, bool totalPages, int pageNumber)
        {
            // This stub reads neither totalPages nor pageNumber: it always counts the pages and
            // fills in nothing else. The toolkit's GetInformation counts pages only when
            // totalPages is true and also reports the size and depth of the page asked for.
            var file = ReadFile(fileName);
            if (Tiff.IsTiff(file)) return new CodecsImageInfo { TotalPages = Tiff.ReadHeaders(file).Count };
            using (var stream = new MemoryStream(file))
            using (var image = Image.FromStream(stream))
                return new CodecsImageInfo { TotalPages = PageCount(image, null) };
        }

        public CodecsImageInfo GetInformation(string fileName, bool totalPages)
        {
            return GetInformation(fileName, totalPages, 1);
        }

        private static byte[] ReadFile(string fileName)
        {
            // A FileStream (not Image.FromFile) so that paths with backslashes work under Mono's IO map.
            using (var fs = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            {
                var bytes = new byte[fs.Length];
                int read = 0;
                while (read < bytes.Length) { int n = fs.Read(bytes, read, bytes.Length - read); if (n == 0) break; read += n; }
                return bytes;
            }
        }

        private static int PageCount(Image image, List<Tiff.PageHeader> tiffPages)
        {
            int frames = image.FrameDimensionsList.Contains(FrameDimension.Page.Guid) ? image.GetFrameCount(FrameDimension.Page) : 1;
            return tiffPages != null ? Math.Min(Math.Max(frames, 1), tiffPages.Count) : Math.Max(frames, 1);
        }

        private static Bitmap Scaled(Image image, int width, int height)
        {
            if (width <= 0) width = image.Width;
            if (height <= 0) height = image.Height;
            var bitmap = new Bitmap(width, height, PixelFormat.Format32bppArgb);
            float dx = image.HorizontalResolution > 0 ? image.HorizontalResolution : 96, dy = image.VerticalResolution > 0 ? image.VerticalResolution : 96;
            bitmap.SetResolution(dx * width / image.Width, dy * height / image.Height);
            using (var g = Graphics.FromImage(bitmap))
            {
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic;
                g.DrawImage(image, new Rectangle(0, 0, width, height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel);
            }
            return bitmap;
        }

        private static RasterImageFormat FormatOf(Image image, byte[] file)
        {
            var raw = image.RawFormat.Guid;
            if (raw == ImageFormat.Jpeg.Guid) return RasterImageFormat.Jpeg;
            if (raw == ImageFormat.Png.Guid) return RasterImageFormat.Png;
            if (raw == ImageFormat.Bmp.Guid) return RasterImageFormat.Bmp;
            if (raw == ImageFormat.Gif.Guid) return RasterImageFormat.Gif;
            if (Tiff.IsTiff(file))
            {
                var headers = Tiff.ReadHeaders(file);
                switch (headers.Count > 0 ? headers[0].Compression : Tiff.None)
                {
                    case Tiff.Lzw: return RasterImageFormat.TifLzw;
                    case Tiff.PackBits: return RasterImageFormat.TifPackBits;
                    case 2: return RasterImageFormat.Ccitt;
                    case 3: return RasterImageFormat.CcittGroup31Dim;
                    case 4: return RasterImageFormat.CcittGroup4;
                    case 6: case 7: return RasterImageFormat.TifJpeg;
                    default: return RasterImageFormat.Tif;
                }
            }
            return RasterImageFormat.Unknown;
        }

        private static bool IsTiff(RasterImageFormat format)
        {
            return format >= RasterImageFormat.Tif;
        }

        /// <summary>LZW and PackBits variants keep their compression; the others are written uncompressed.</summary>
        private static int TiffCompression(RasterImageFormat format)
        {
            var name = format.ToString();
            if (name.StartsWith("TifLzw")) return Tiff.Lzw;
            if (name.StartsWith("TifPackBits")) return Tiff.PackBits;
            return Tiff.None;
        }

        private static ImageFormat SystemFormat(RasterImageFormat format)
        {
            switch (format)
            {
                case RasterImageFormat.Jpeg: return ImageFormat.Jpeg;
                case RasterImageFormat.Png: return ImageFormat.Png;
                case RasterImageFormat.Bmp: return ImageFormat.Bmp;
                case RasterImageFormat.Gif: return ImageFormat.Gif;
                // In this stub, any format that reaches here other than JPEG, PNG, BMP or GIF
                // throws. The toolkit's RasterCodecs saves many more formats.
                default: throw new NotSupportedException("Saving " + format + " is not supported");
            }
        }
    }
}
