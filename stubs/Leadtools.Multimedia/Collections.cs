// Stand-in for the device, compressor, size and processor collections of Leadtools.Multimedia,
// written from the project's callers (frmVideo, frmConfig): lists indexed with a default Item,
// with a writable Selection (-1 for none) that the items' Selected also sets.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

namespace Leadtools.Multimedia
{
    internal interface ISelection
    {
        int Selection { get; set; }
    }

    public class SelectionList<T> : IEnumerable<T>, ISelection
    {
        readonly List<T> items;
        int selection;

        internal SelectionList(int selection, params T[] items)
        {
            this.items = new List<T>(items);
            this.selection = selection;
            for (int i = 0; i < items.Length; i++)
            {
                if (items[i] is ListEntry entry)
                {
                    entry.Owner = this;
                    entry.Index = i;
                }
            }
        }

        internal event EventHandler SelectionChanged;

        public int Count => items.Count;

        public T this[int index] => items[index];

        public int Selection
        {
            get => selection;
            set
            {
                if (value < -1 || value >= items.Count) throw new ArgumentOutOfRangeException(nameof(value), value, "No such entry.");
                if (value == selection) return;
                selection = value;
                SelectionChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        internal T Current => selection < 0 ? default(T) : items[selection];

        public IEnumerator<T> GetEnumerator() => items.GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    public abstract class ListEntry
    {
        internal ISelection Owner;
        internal int Index;

        internal ListEntry(string friendlyName)
        {
            FriendlyName = friendlyName;
        }

        public string FriendlyName { get; }

        public bool Selected
        {
            get => Owner.Selection == Index;
            set
            {
                if (value) Owner.Selection = Index;
                else if (Selected) Owner.Selection = -1;
            }
        }
    }

    public class Device : ListEntry
    {
        internal Device(string friendlyName) : base(friendlyName)
        {
        }
    }

    // A stand-in compressor stores frames as JPEG at its quality.
    public class Compressor : ListEntry
    {
        internal Compressor(string friendlyName, int quality) : base(friendlyName)
        {
            Quality = quality;
        }

        internal int Quality { get; }
    }

    public class CaptureSize
    {
        internal CaptureSize(int width, int height)
        {
            Width = width;
            Height = height;
        }

        public int Width { get; }

        public int Height { get; }

        internal Size Size => new Size(Width, Height);
    }

    public class Processor
    {
        internal Processor()
        {
        }
    }

    public class VideoProcessors
    {
        public Processor TextOverlay { get; } = new Processor();
    }

    public class ProcessorList
    {
        readonly List<Processor> items = new List<Processor>();

        public int Count => items.Count;

        public void Add(Processor processor) => items.Add(processor);

        public void Clear() => items.Clear();

        internal bool Contains(Processor processor) => items.Contains(processor);
    }
}
