// Stand-in for the imaging toolkit's image list control (Leadtools.WinForms.RasterImageList), its
// items, item collection and draw-item event, written from the project's callers. The list shows
// its items as a grid of thumbnails with the file name under each, keeps a selection (click,
// Ctrl+click, Shift+click) and scrolls. In OwnerDraw style each item is drawn by DrawItem handlers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Leadtools.Drawing;

namespace Leadtools.WinForms
{
    /// <summary>
    /// Items live in a list owned by the item collection. Adding an item ties it to this control,
    /// and each add, remove or clear on the control's own Items recomputes the scroll height and
    /// repaints; the fresh collection from SelectedItems never does. Cells form a grid whose column
    /// count follows the client width. In OwnerDraw style DrawItem handlers draw each cell;
    /// otherwise it gets a highlight, a fitted thumbnail and the file name. A press toggles with
    /// Ctrl, takes the range from the anchor with Shift, and otherwise selects just the hit item.
    /// Empty space clears the selection unless Ctrl is held, and SelectedIndexChanged fires only on
    /// a real change.
    /// </summary>
    public enum RasterImageListViewStyle
    {
        Normal,
        OwnerDraw,
    }

    public class RasterImageListItem
    {
        private bool _selected;

        public RasterImageListItem()
        {
            Page = 1;
        }

        public RasterImageListItem(RasterImage image, int page, string fileName)
        {
            Image = image;
            Page = page;
            FileName = fileName;
        }

        public RasterImage Image { get; set; }
        public int Page { get; set; }
        public string FileName { get; set; }
        public object Tag { get; set; }
        public RasterImageList ImageList { get; internal set; }

        public bool Selected
        {
            get { return _selected; }
            set
            {
                _selected = value;
                if (ImageList != null) ImageList.Invalidate();
            }
        }
    }

    public class RasterImageListItemCollection : IEnumerable<RasterImageListItem>
    {
        private readonly RasterImageList _owner;
        private readonly List<RasterImageListItem> _items = new List<RasterImageListItem>();

        public RasterImageListItemCollection(RasterImageList owner)
        {
            _owner = owner;
        }

        public RasterImageListItem this[int index]
        {
            get { return _items[index]; }
        }

        public int Count
        {
            get { return _items.Count; }
        }

        public void Add(RasterImageListItem item)
        {
            _items.Add(item);
            if (_owner != null && item.ImageList == null) item.ImageList = _owner;
            Changed();
        }

        public void Remove(RasterImageListItem item)
        {
            _items.Remove(item);
            Changed();
        }

        public void Clear()
        {
            _items.Clear();
            Changed();
        }

        public IEnumerator<RasterImageListItem> GetEnumerator()
        {
            return _items.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }

        internal List<RasterImageListItem> List
        {
            get { return _items; }
        }

        private void Changed()
        {
            if (_owner != null && ReferenceEquals(_owner.Items, this)) _owner.ItemsChanged();
        }
    }

    public class RasterImageListDrawItemEventArgs : EventArgs
    {
        internal RasterImageListDrawItemEventArgs(Graphics graphics, RasterImageListItem item)
        {
            Graphics = graphics;
            Item = item;
        }

        public Graphics Graphics { get; private set; }
        public RasterImageListItem Item { get; private set; }
    }

    public class RasterImageList : ScrollableControl
    {
        private const int Spacing = 6;
        private readonly RasterImageListItemCollection _items;
        private int _anchorIndex = -1;

        public event EventHandler SelectedIndexChanged;
        public event EventHandler<RasterImageListDrawItemEventArgs> DrawItem;
        public event PaintEventHandler PaintBackground;

        public RasterImageList()
        {
            _items = new RasterImageListItemCollection(this);
            ShowItemText = true;
            PaintProperties = RasterPaintProperties.Default;
            AutoScroll = true;
            DoubleBuffered = true;
            ResizeRedraw = true;
            BackColor = SystemColors.Window;
        }

        public RasterImageListItemCollection Items
        {
            get { return _items; }
        }

        /// <summary>A new collection of the selected items, in list order.</summary>
        public RasterImageListItemCollection SelectedItems
        {
            get
            {
                var selected = new RasterImageListItemCollection(this);
                foreach (var item in _items.List)
                    if (item.Selected) selected.List.Add(item);
                return selected;
            }
        }

        public RasterImageListViewStyle ViewStyle { get; set; }
        public bool ShowItemText { get; private set; }
        public RasterPaintProperties PaintProperties { get; private set; }

        /// <summary>The box a thumbnail is fitted into; it is the size the project's thumbnails are made at.</summary>
        public Size ItemImageSize
        {
            // This size is fixed and has no setter, whereas ItemImageSize can be set on the
            // toolkit's control.
            get { return new Size(150, 100); }
        }

        private Size ItemSize
        {
            get { return new Size(ItemImageSize.Width + 24, ItemImageSize.Height + 52); }
        }

        private int Columns
        {
            get { return Math.Max(1, (ClientSize.Width - Spacing) / (ItemSize.Width + Spacing)); }
        }

        /// <summary>Fits width x height into destination, keeping the aspect ratio, centred.</summary>
        public static Rectangle GetFixedAspectRatioImageRectangle(int width, int height, Rectangle destination)
        {
            if (width <= 0 || height <= 0) return Rectangle.Empty;
            double scale = Math.Min((double)destination.Width / width, (double)destination.Height / height);
            int w = (int)Math.Round(width * scale);
            int h = (int)Math.Round(height * scale);
            return new Rectangle(destination.X + (destination.Width - w) / 2, destination.Y + (destination.Height - h) / 2, w, h);
        }

        /// <summary>The item's bounds in client coordinates (scrolling included).</summary>
        public Rectangle GetItemRectangle(RasterImageListItem item)
        {
            int index = _items.List.IndexOf(item);
            return index < 0 ? Rectangle.Empty : ItemRectangle(index);
        }

        private Rectangle ItemRectangle(int index)
        {
            var size = ItemSize;
            int column = index % Columns, row = index / Columns;
            return new Rectangle(Spacing + column * (size.Width + Spacing) + AutoScrollPosition.X,
                Spacing + row * (size.Height + Spacing) + AutoScrollPosition.Y, size.Width, size.Height);
        }

        internal void ItemsChanged()
        {
            UpdateScrollSize();
            Invalidate();
        }

        private void UpdateScrollSize()
        {
            int rows = (_items.Count + Columns - 1) / Columns;
            AutoScrollMinSize = new Size(0, Spacing + rows * (ItemSize.Height + Spacing));
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            UpdateScrollSize();
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);
            var handler = PaintBackground;
            if (handler != null) handler(this, e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var items = _items.List.ToArray();
            for (int i = 0; i < items.Length; i++)
            {
                var item = items[i];
                var bounds = ItemRectangle(i);
                if (!bounds.IntersectsWith(e.ClipRectangle)) continue;
                var handler = DrawItem;
                if (ViewStyle == RasterImageListViewStyle.OwnerDraw && handler != null)
                    handler(this, new RasterImageListDrawItemEventArgs(e.Graphics, item));
                else
                    DrawDefaultItem(e.Graphics, item, bounds);
            }
        }

        private void DrawDefaultItem(Graphics g, RasterImageListItem item, Rectangle bounds)
        {
            if (item.Selected)
                using (var brush = new SolidBrush(SystemColors.Highlight))
                    g.FillRectangle(brush, bounds);
            var size = ItemImageSize;
            var box = new Rectangle(bounds.X + (bounds.Width - size.Width) / 2, bounds.Y + 8, size.Width, size.Height);
            if (item.Image != null)
            {
                var imageBounds = GetFixedAspectRatioImageRectangle(item.Image.ImageWidth, item.Image.ImageHeight, box);
                g.DrawImage(item.Image.Bitmap, imageBounds);
                g.DrawRectangle(Pens.Gray, imageBounds.X - 1, imageBounds.Y - 1, imageBounds.Width + 1, imageBounds.Height + 1);
            }
            if (ShowItemText && item.FileName != null)
            {
                var textBounds = new Rectangle(bounds.X + 2, box.Bottom + 4, bounds.Width - 4, bounds.Bottom - box.Bottom - 6);
                var color = item.Selected ? SystemColors.HighlightText : ForeColor;
                TextRenderer.DrawText(g, Path.GetFileName(item.FileName), Font, textBounds, color,
                    TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
        }

        private RasterImageListItem HitTest(Point point)
        {
            for (int i = 0; i < _items.Count; i++)
                if (ItemRectangle(i).Contains(point)) return _items[i];
            return null;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            var hit = HitTest(e.Location);
            var items = _items.List;
            bool changed = false;
            Action<RasterImageListItem, bool> select = (item, value) =>
            {
                if (item.Selected != value) { item.Selected = value; changed = true; }
            };
            if (hit == null)
            {
                if ((ModifierKeys & Keys.Control) == 0) foreach (var item in items) select(item, false);
            }
            else if ((ModifierKeys & Keys.Control) != 0)
            {
                select(hit, !hit.Selected);
                _anchorIndex = items.IndexOf(hit);
            }
            else if ((ModifierKeys & Keys.Shift) != 0 && _anchorIndex >= 0 && _anchorIndex < items.Count)
            {
                int a = Math.Min(_anchorIndex, items.IndexOf(hit)), b = Math.Max(_anchorIndex, items.IndexOf(hit));
                for (int i = 0; i < items.Count; i++) select(items[i], i >= a && i <= b);
            }
            else if (!(hit.Selected && e.Button == MouseButtons.Right))
            {
                foreach (var item in items) select(item, item == hit);
                _anchorIndex = items.IndexOf(hit);
            }
            if (changed)
            {
                var handler = SelectedIndexChanged;
                if (handler != null) handler(this, EventArgs.Empty);
            }
        }
    }
}
