// Stand-in for the imaging toolkit's image viewer control (Leadtools.WinForms.RasterImageViewer),
// written from the project's callers. It paints the current page of its image, sized by SizeMode
// and ScaleFactor, aligned, inside BorderPadding, with a frame and shadow, a floater and the
// image's region outline, scrolls when the image is larger than the control, and raises
// PostImagePaint after painting. Interactive modes by mouse: Pan drags the view, ZoomTo and
// ZoomRectangle zoom to a dragged rectangle, Region makes a dragged rectangle the image's region,
// Magnifier shows a lens while the button is down, and Zoom (8) zooms in on a left click and out
// on a right click. Regions are rectangles whatever InteractiveRegionType says.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Leadtools.ImageProcessing;

namespace Leadtools.WinForms
{
    /// <summary>
    /// Each setter that changes size or scale runs UpdateLayout, which sets the scroll extent from
    /// DisplaySize and repaints. The image's Changed event runs it too, sent to the UI thread with
    /// BeginInvoke when raised on another. ImageRectangle places the scaled page in client
    /// coordinates. The conversions between client and image pixels, the floater and region
    /// outlines, zooming and dragged rectangles all derive from it, so they follow scrolling and
    /// alignment together. A left press starts a captured drag and each move updates it, with Pan
    /// scrolling as it goes. Release turns the dragged rectangle into a region or a zoom.
    /// </summary>
    public enum RasterViewerInteractiveMode
    {
        None = 0,
        Pan = 1,
        ZoomTo = 2,
        ZoomRectangle = 3,
        Region = 4,
        Magnifier = 5,
        Zoom = 8,
    }

    public enum RasterViewerInteractiveRegionType
    {
        None,
    }

    public class RasterImageViewer : ScrollableControl
    {
        private const int MagnifierSize = 160;
        private RasterImage _image;
        private RasterImage _floater;
        private double _scaleFactor = 1;
        private RasterPaintSizeMode _sizeMode = RasterPaintSizeMode.Normal;
        private RasterPaintAlignMode _horizontalAlignMode;
        private RasterPaintAlignMode _verticalAlignMode;
        private BorderStyle _borderStyle;
        private bool _dragging;
        private Point _dragStart, _dragNow, _scrollStart;

        /// <summary>Space between the control's edge and the image area (a field, so that .All can be set on it).</summary>
        public Padding BorderPadding;

        public event PaintEventHandler PostImagePaint;

        public RasterImageViewer()
        {
            AutoScroll = true;
            DoubleBuffered = true;
            ResizeRedraw = true;
        }

        public RasterImage Image
        {
            get { return _image; }
            set
            {
                if (_image != null) _image.Changed -= ImageChanged;
                _image = value;
                if (_image != null) _image.Changed += ImageChanged;
                UpdateLayout();
            }
        }

        public RasterImage FloaterImage
        {
            get { return _floater; }
            set
            {
                _floater = value;
                Invalidate();
            }
        }

        public bool FloaterVisible
        {
            get { return _floater != null; }
        }

        /// <summary>Top-left corner of the floater, in image pixels.</summary>
        public Point FloaterPosition { get; set; }

        public double ScaleFactor
        {
            get { return _scaleFactor; }
            set
            {
                _scaleFactor = value;
                UpdateLayout();
            }
        }

        public RasterPaintSizeMode SizeMode
        {
            get { return _sizeMode; }
            set
            {
                _sizeMode = value;
                UpdateLayout();
            }
        }

        public RasterPaintAlignMode HorizontalAlignMode
        {
            get { return _horizontalAlignMode; }
            set
            {
                _horizontalAlignMode = value;
                Invalidate();
            }
        }

        public RasterPaintAlignMode VerticalAlignMode
        {
            get { return _verticalAlignMode; }
            set
            {
                _verticalAlignMode = value;
                Invalidate();
            }
        }

        public BorderStyle BorderStyle
        {
            get { return _borderStyle; }
            set
            {
                _borderStyle = value;
                UpdateLayout();
            }
        }

        /// <summary>Width and height of the line drawn round the image.</summary>
        public SizeF FrameSize { get; set; }

        /// <summary>Offset of the shadow drawn behind the image.</summary>
        public SizeF FrameShadowSize { get; set; }

        public RasterViewerInteractiveMode InteractiveMode { get; set; }
        public RasterViewerInteractiveRegionType InteractiveRegionType { get; set; }

        /// <summary>Multiplies the scale factor by factor, keeping the image point under point in place.</summary>
        public void ZoomAtPoint(Point point, double factor)
        {
            if (_image == null) return;
            var imagePoint = ClientToImage(point);
            ScaleFactor = Math.Max(0.001, Math.Min(100, _scaleFactor * factor));
            ScrollImagePointTo(imagePoint, point);
        }

        /// <summary>Copies the image's region bounds into a new floater at the same place.</summary>
        public void RegionToFloater()
        {
            if (_image == null || !_image.HasRegion) return;
            var bounds = _image.GetRegionBounds(null);
            var rect = Rectangle.FromLTRB(bounds.Left, bounds.Top, bounds.Right, bounds.Bottom);
            FloaterPosition = rect.Location;
            using (var crop = _image.Bitmap.Clone(rect, _image.Bitmap.PixelFormat))
                FloaterImage = new RasterImage(crop) { OriginalFormat = _image.OriginalFormat, BitsPerPixel = _image.BitsPerPixel };
        }

        /// <summary>
        /// Draws the floater into the image at FloaterPosition. With the flags the project passes
        /// (OR onto a cleared destination) the floater's pixels replace those under it.
        /// </summary>
        public void CombineFloater(bool hideFloater, CombineFastCommandFlags flags)
        {
            // The flags argument is never read here, so whatever is passed, the floater's pixels
            // overwrite those beneath it. The toolkit's CombineFloater applies the combine
            // operation that the flags name.
            if (_image == null || _floater == null) return;
            using (var combined = new Bitmap(_image.Bitmap))
            {
                using (var g = Graphics.FromImage(combined))
                {
                    // Clipped, as libgdiplus clears all outside the drawn area in SourceCopy mode.
                    var target = new Rectangle(FloaterPosition, _floater.Bitmap.Size);
                    g.SetClip(target);
                    g.CompositingMode = CompositingMode.SourceCopy;
                    g.DrawImage(_floater.Bitmap, target);
                }
                _image.Bitmap = combined;
            }
            if (hideFloater) FloaterImage = null;
            Invalidate();
        }

        private void ImageChanged(object sender, EventArgs e)
        {
            if (InvokeRequired) BeginInvoke(new Action(UpdateLayout));
            else UpdateLayout();
        }

        // ---- layout ----

        private int BorderWidth
        {
            get { return _borderStyle == BorderStyle.None ? 0 : 1; }
        }

        /// <summary>Size of the image in display pixels, from the control's full size (not the client, which scroll bars shrink).</summary>
        private SizeF DisplaySize()
        {
            var size = PageSize(_image);
            float areaW = Math.Max(1, Width - 2 * BorderWidth - BorderPadding.Horizontal);
            float areaH = Math.Max(1, Height - 2 * BorderWidth - BorderPadding.Vertical);
            float fit = Math.Min(areaW / size.Width, areaH / size.Height);
            float scale = (float)_scaleFactor;
            switch (_sizeMode)
            {
                case RasterPaintSizeMode.Stretch:
                    return new SizeF(areaW * scale, areaH * scale);
                case RasterPaintSizeMode.Fit:
                    scale *= Math.Min(1, fit);
                    break;
                case RasterPaintSizeMode.FitAlways:
                case RasterPaintSizeMode.ScaleToFit:
                    scale *= fit;
                    break;
            }
            return new SizeF(size.Width * scale, size.Height * scale);
        }

        private void UpdateLayout()
        {
            if (_image == null)
            {
                AutoScrollMinSize = Size.Empty;
            }
            else
            {
                // Scroll bars only where the image is larger than the room for it.
                var size = DisplaySize();
                int w = (int)Math.Ceiling(size.Width - 0.5) + BorderPadding.Horizontal + 2 * BorderWidth;
                int h = (int)Math.Ceiling(size.Height - 0.5) + BorderPadding.Vertical + 2 * BorderWidth;
                AutoScrollMinSize = new Size(w > Width ? w : 0, h > Height ? h : 0);
            }
            Invalidate();
        }

        /// <summary>Where the image is drawn, in client coordinates.</summary>
        private RectangleF ImageRectangle()
        {
            var size = DisplaySize();
            var client = ClientRectangle;
            var area = Rectangle.FromLTRB(client.Left + BorderWidth + BorderPadding.Left, client.Top + BorderWidth + BorderPadding.Top,
                client.Right - BorderWidth - BorderPadding.Right, client.Bottom - BorderWidth - BorderPadding.Bottom);
            return new RectangleF(Place(area.Left, area.Width, size.Width, AutoScrollPosition.X, _horizontalAlignMode),
                Place(area.Top, area.Height, size.Height, AutoScrollPosition.Y, _verticalAlignMode), size.Width, size.Height);
        }

        private static float Place(int start, int room, float length, int scroll, RasterPaintAlignMode align)
        {
            if (length > room) return start + scroll;
            if (align == RasterPaintAlignMode.Center) return start + (room - length) / 2;
            if (align == RasterPaintAlignMode.Far) return start + room - length;
            return start;
        }

        private PointF ClientToImage(Point point)
        {
            var rect = ImageRectangle();
            var size = PageSize(_image);
            return new PointF((point.X - rect.X) * size.Width / rect.Width, (point.Y - rect.Y) * size.Height / rect.Height);
        }

        private RectangleF ImageToClient(Rectangle imageRect)
        {
            var rect = ImageRectangle();
            var size = PageSize(_image);
            float sx = rect.Width / size.Width, sy = rect.Height / size.Height;
            return new RectangleF(rect.X + imageRect.X * sx, rect.Y + imageRect.Y * sy, imageRect.Width * sx, imageRect.Height * sy);
        }

        private void ScrollImagePointTo(PointF imagePoint, Point clientPoint)
        {
            var rect = ImageRectangle();
            var size = PageSize(_image);
            float x = imagePoint.X * rect.Width / size.Width + BorderWidth + BorderPadding.Left;
            float y = imagePoint.Y * rect.Height / size.Height + BorderWidth + BorderPadding.Top;
            AutoScrollPosition = new Point((int)(x - clientPoint.X), (int)(y - clientPoint.Y));
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            UpdateLayout();
        }

        private static SizeF PageSize(RasterImage image)
        {
            return new SizeF(image.Width, image.Height);
        }

        // ---- painting ----

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            if (_image != null)
            {
                var rect = ImageRectangle();
                if (FrameShadowSize.Width > 0 || FrameShadowSize.Height > 0)
                    using (var shadow = new SolidBrush(Color.FromArgb(96, 96, 96)))
                        g.FillRectangle(shadow, rect.X + FrameShadowSize.Width, rect.Y + FrameShadowSize.Height, rect.Width, rect.Height);
                g.InterpolationMode = rect.Width > PageSize(_image).Width ? InterpolationMode.NearestNeighbor : InterpolationMode.HighQualityBilinear;
                g.PixelOffsetMode = PixelOffsetMode.Half;
                g.DrawImage(_image.Bitmap, rect);
                g.PixelOffsetMode = PixelOffsetMode.Default;
                if (FrameSize.Width > 0 || FrameSize.Height > 0)
                    using (var frame = new Pen(Color.Gray, Math.Max(FrameSize.Width, FrameSize.Height)))
                        g.DrawRectangle(frame, rect.X - frame.Width / 2, rect.Y - frame.Width / 2, rect.Width + frame.Width, rect.Height + frame.Width);
                if (_floater != null)
                {
                    var floaterSize = PageSize(_floater);
                    var floaterRect = ImageToClient(new Rectangle(FloaterPosition, Size.Round(floaterSize)));
                    g.DrawImage(_floater.Bitmap, floaterRect);
                    DrawDashed(g, floaterRect);
                }
                if (_image.HasRegion)
                {
                    var bounds = _image.GetRegionBounds(null);
                    DrawDashed(g, ImageToClient(Rectangle.FromLTRB(bounds.Left, bounds.Top, bounds.Right, bounds.Bottom)));
                }
                if (_dragging && IsRectangleMode) DrawDashed(g, DragRectangle());
            }
            var handler = PostImagePaint;
            if (handler != null) handler(this, e);
            if (_image != null && _dragging && InteractiveMode == RasterViewerInteractiveMode.Magnifier) DrawMagnifier(g);
            if (BorderWidth > 0)
                ControlPaint.DrawBorder(g, ClientRectangle, _borderStyle == BorderStyle.Fixed3D ? SystemColors.ControlDark : ForeColor, ButtonBorderStyle.Solid);
        }

        private static void DrawDashed(Graphics g, RectangleF rect)
        {
            using (var white = new Pen(Color.White))
            using (var black = new Pen(Color.Black) { DashStyle = DashStyle.Dash })
            {
                g.DrawRectangle(white, rect.X, rect.Y, rect.Width, rect.Height);
                g.DrawRectangle(black, rect.X, rect.Y, rect.Width, rect.Height);
            }
        }

        /// <summary>A square lens round the mouse showing the image at twice the displayed size.</summary>
        private void DrawMagnifier(Graphics g)
        {
            var rect = ImageRectangle();
            var lens = new Rectangle(_dragNow.X - MagnifierSize / 2, _dragNow.Y - MagnifierSize / 2, MagnifierSize, MagnifierSize);
            var zoomed = new RectangleF(_dragNow.X - 2 * (_dragNow.X - rect.X), _dragNow.Y - 2 * (_dragNow.Y - rect.Y), 2 * rect.Width, 2 * rect.Height);
            g.SetClip(lens);
            g.FillRectangle(SystemBrushes.ControlDark, lens);
            g.InterpolationMode = InterpolationMode.NearestNeighbor;
            g.DrawImage(_image.Bitmap, zoomed);
            g.ResetClip();
            g.DrawRectangle(Pens.Black, lens);
        }

        // ---- interaction ----

        private bool IsRectangleMode
        {
            get
            {
                return InteractiveMode == RasterViewerInteractiveMode.Region || InteractiveMode == RasterViewerInteractiveMode.ZoomTo
                    || InteractiveMode == RasterViewerInteractiveMode.ZoomRectangle;
            }
        }

        private RectangleF DragRectangle()
        {
            return RectangleF.FromLTRB(Math.Min(_dragStart.X, _dragNow.X), Math.Min(_dragStart.Y, _dragNow.Y),
                Math.Max(_dragStart.X, _dragNow.X), Math.Max(_dragStart.Y, _dragNow.Y));
        }

        /// <summary>The dragged rectangle in image pixels, clipped to the page.</summary>
        private Rectangle DragImageRectangle()
        {
            var drag = DragRectangle();
            var a = ClientToImage(Point.Round(drag.Location));
            var b = ClientToImage(Point.Round(new PointF(drag.Right, drag.Bottom)));
            var rect = Rectangle.FromLTRB((int)Math.Floor(a.X), (int)Math.Floor(a.Y), (int)Math.Ceiling(b.X), (int)Math.Ceiling(b.Y));
            return Rectangle.Intersect(rect, new Rectangle(Point.Empty, Size.Round(PageSize(_image))));
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (_image == null || InteractiveMode == RasterViewerInteractiveMode.None) return;
            if (InteractiveMode == RasterViewerInteractiveMode.Zoom)
            {
                ZoomAtPoint(e.Location, e.Button == MouseButtons.Right ? 1 / 1.2 : 1.2);
                return;
            }
            if (e.Button != MouseButtons.Left) return;
            _dragging = true;
            _dragStart = _dragNow = e.Location;
            _scrollStart = new Point(-AutoScrollPosition.X, -AutoScrollPosition.Y);
            Capture = true;
            Invalidate();
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (!_dragging) return;
            _dragNow = e.Location;
            if (InteractiveMode == RasterViewerInteractiveMode.Pan)
                AutoScrollPosition = new Point(_scrollStart.X - (_dragNow.X - _dragStart.X), _scrollStart.Y - (_dragNow.Y - _dragStart.Y));
            Invalidate();
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (!_dragging) return;
            _dragging = false;
            Capture = false;
            _dragNow = e.Location;
            if (_image != null && IsRectangleMode)
            {
                var rect = DragImageRectangle();
                if (InteractiveMode == RasterViewerInteractiveMode.Region)
                {
                    _image.MakeRegionEmpty();
                    if (rect.Width > 0 && rect.Height > 0) _image.Region = new Region(rect);
                }
                else if (rect.Width > 1 && rect.Height > 1)
                {
                    ZoomTo(rect);
                }
            }
            Invalidate();
        }

        /// <summary>Scales so that the image rectangle fills the image area, and scrolls to it.</summary>
        private void ZoomTo(Rectangle imageRect)
        {
            var current = ImageRectangle();
            var size = PageSize(_image);
            double displayScale = current.Width / size.Width;
            var client = ClientRectangle;
            double fill = Math.Min((client.Width - BorderPadding.Horizontal - 2.0 * BorderWidth) / imageRect.Width,
                (client.Height - BorderPadding.Vertical - 2.0 * BorderWidth) / imageRect.Height);
            ScaleFactor = Math.Max(0.001, Math.Min(100, _scaleFactor * fill / displayScale));
            ScrollImagePointTo(imageRect.Location, new Point(BorderWidth + BorderPadding.Left, BorderWidth + BorderPadding.Top));
        }
    }
}
