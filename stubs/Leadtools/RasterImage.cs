// Stand-in for the imaging toolkit's RasterImage: pages of real pixels held as 32-bit System.Drawing bitmaps, with a region.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.CompilerServices;

[assembly: InternalsVisibleTo("Leadtools.Codecs")]
[assembly: InternalsVisibleTo("Leadtools.ImageProcessing")]
[assembly: InternalsVisibleTo("Leadtools.WinForms")]

namespace Leadtools
{
    public class RasterImage : IDisposable
    {
        private sealed class PageData
        {
            public Bitmap Bitmap;
            public int BitsPerPixel;
        }

        private readonly List<PageData> _pages = new List<PageData>();
        private int _page = 1;
        private Region _region;
        private int _eventsDisabled;

        /// <summary>Raised when the pixels, the page or the region change (not while events are disabled).</summary>
        public event EventHandler Changed;

        /// <summary>One page with a copy of the bitmap's pixels; the bits per pixel follow its pixel format.</summary>
        public RasterImage(Bitmap bitmap)
        {
            AddPage(bitmap, BitsOf(bitmap.PixelFormat));
        }

        internal RasterImage(Bitmap bitmap, int bitsPerPixel)
        {
            AddPage(bitmap, bitsPerPixel);
        }

        /// <summary>The current page's pixels (32 bits ARGB). Setting it replaces that page's pixels with a copy.</summary>
        public Bitmap Bitmap
        {
            get { return Current.Bitmap; }
            set
            {
                var old = Current.Bitmap;
                Current.Bitmap = To32(value);
                old.Dispose();
                OnChanged();
            }
        }

        /// <summary>The selected area of the current page, in image pixels; Nothing when there is none.</summary>
        public Region Region
        {
            get { return _region; }
            set { _region = value; OnChanged(); }
        }

        public int Page
        {
            get { return _page; }
            set
            {
                if (value < 1 || value > _pages.Count) throw new ArgumentOutOfRangeException("value", "Page must be between 1 and " + _pages.Count);
                _page = value;
                OnChanged();
            }
        }

        public int PageCount { get { return _pages.Count; } }

        public int Width { get { return Current.Bitmap.Width; } }
        public int Height { get { return Current.Bitmap.Height; } }
        public int ImageWidth { get { return Width; } }
        public int ImageHeight { get { return Height; } }

        public int BitsPerPixel
        {
            get { return Current.BitsPerPixel; }
            internal set { Current.BitsPerPixel = value; }
        }

        public RasterImageFormat OriginalFormat { get; internal set; }

        /// <summary>True when the image carries an alpha channel (32 bits per pixel).</summary>
        public bool Transparent { get { return Current.BitsPerPixel == 32; } }

        public bool HasRegion
        {
            get
            {
                if (_region == null) return false;
                using (var g = Graphics.FromImage(Current.Bitmap)) return !_region.IsEmpty(g);
            }
        }

        public void MakeRegionEmpty()
        {
            if (_region == null) return;
            _region.Dispose();
            _region = null;
            OnChanged();
        }

        /// <summary>Bounds of the region in image pixels; the transform argument is not used (Nothing).</summary>
        public LeadRect GetRegionBounds(object transform)
        {
            if (_region == null) return new LeadRect();
            RectangleF b;
            using (var g = Graphics.FromImage(Current.Bitmap)) b = _region.GetBounds(g);
            var r = Rectangle.Intersect(Rectangle.Round(b), new Rectangle(0, 0, Width, Height));
            return new LeadRect { Left = r.Left, Top = r.Top, Right = r.Right, Bottom = r.Bottom };
        }

        /// <summary>Appends copies of all pages of another image.</summary>
        public void AddPage(RasterImage image)
        {
            foreach (var p in image._pages) AddPage(p.Bitmap, p.BitsPerPixel);
            OnChanged();
        }

        public void DisableEvents() { _eventsDisabled++; }

        public void EnableEvents() { if (_eventsDisabled > 0) _eventsDisabled--; }

        public void Dispose()
        {
            foreach (var p in _pages) p.Bitmap.Dispose();
            _pages.Clear();
            if (_region != null) _region.Dispose();
            _region = null;
        }

        internal void AddPage(Bitmap bitmap, int bitsPerPixel)
        {
            _pages.Add(new PageData { Bitmap = To32(bitmap), BitsPerPixel = bitsPerPixel });
        }

        /// <summary>The bitmap of page n (1-based).</summary>
        internal Bitmap PageBitmap(int n) { return _pages[n - 1].Bitmap; }

        internal int PageBits(int n) { return _pages[n - 1].BitsPerPixel; }

        internal void OnChanged()
        {
            if (_eventsDisabled > 0) return;
            var h = Changed;
            if (h != null) h(this, EventArgs.Empty);
        }

        private PageData Current
        {
            get
            {
                if (_pages.Count == 0) throw new ObjectDisposedException("RasterImage");
                return _pages[_page - 1];
            }
        }

        internal static int BitsOf(PixelFormat format)
        {
            int bits = Image.GetPixelFormatSize(format);
            return bits == 0 || (bits == 32 && !Image.IsAlphaPixelFormat(format)) ? 24 : bits;
        }

        private static Bitmap To32(Bitmap source)
        {
            var copy = new Bitmap(source.Width, source.Height, PixelFormat.Format32bppArgb);
            copy.SetResolution(source.HorizontalResolution > 0 ? source.HorizontalResolution : 96, source.VerticalResolution > 0 ? source.VerticalResolution : 96);
            using (var g = Graphics.FromImage(copy))
            {
                g.Clear(Color.Transparent);
                g.DrawImage(source, new Rectangle(0, 0, source.Width, source.Height), 0, 0, source.Width, source.Height, GraphicsUnit.Pixel);
            }
            return copy;
        }
    }
}
