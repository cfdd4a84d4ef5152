// Stand-in for AForge.Video.DirectShow, written from the project's callers (frmVideoUVC,
// frmUVCVideo). A camera is a device, so there is one stand-in camera: it lists two video sizes
// and one snapshot size, and while started it draws frames on its own thread (a moving bar, the
// frame number and the time), raising NewFrame for each and SnapshotFrame after SimulateTrigger.
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Threading;

namespace AForge.Video.DirectShow
{
    public static class FilterCategory
    {
        public static readonly Guid VideoInputDevice = new Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86");
    }

    public class FilterInfo
    {
        public FilterInfo(string name, string monikerString)
        {
            Name = name;
            MonikerString = monikerString;
        }

        public string Name { get; }

        public string MonikerString { get; }
    }

    // The devices of one category: the stand-in camera for video input, nothing for the others.
    public class FilterInfoCollection : ReadOnlyCollection<FilterInfo>
    {
        public FilterInfoCollection(Guid category)
            : base(category == FilterCategory.VideoInputDevice
                ? new[] { new FilterInfo(VideoCaptureDevice.StandInName, VideoCaptureDevice.StandInMoniker) }
                : new FilterInfo[0])
        {
        }
    }

    public class VideoCapabilities
    {
        internal VideoCapabilities(int width, int height)
        {
            FrameSize = new Size(width, height);
        }

        public Size FrameSize { get; }
    }

    public class VideoCaptureDevice : IVideoSource
    {
        internal const string StandInName = "Stand-in camera";
        internal const string StandInMoniker = "@device:stand-in:camera";
        const int FrameInterval = 66; // milliseconds, about 15 frames a second

        readonly ManualResetEvent stopEvent = new ManualResetEvent(false);
        Thread thread;
        int triggered;

        public VideoCaptureDevice(string deviceMoniker)
        {
            VideoCapabilities = new[] { new VideoCapabilities(640, 480), new VideoCapabilities(1280, 720) };
            SnapshotCapabilities = new[] { new VideoCapabilities(1280, 720) };
        }

        public event NewFrameEventHandler NewFrame;

        public event NewFrameEventHandler SnapshotFrame;

        public VideoCapabilities[] VideoCapabilities { get; }

        public VideoCapabilities[] SnapshotCapabilities { get; }

        public VideoCapabilities VideoResolution { get; set; }

        public VideoCapabilities SnapshotResolution { get; set; }

        public bool ProvideSnapshots { get; set; }

        public void Start()
        {
            if (thread != null) return;
            stopEvent.Reset();
            thread = new Thread(Run) { IsBackground = true, Name = StandInName };
            thread.Start();
        }

        public void SignalToStop()
        {
            stopEvent.Set();
        }

        public void WaitForStop()
        {
            if (thread == null) return;
            stopEvent.Set();
            thread.Join();
            thread = null;
        }

        // The snapshot comes from the capture thread with its next frame, as long as it runs.
        public void SimulateTrigger()
        {
            Interlocked.Exchange(ref triggered, 1);
        }

        void Run()
        {
            for (int number = 0; !stopEvent.WaitOne(FrameInterval); number++)
            {
                using (var frame = Draw((VideoResolution ?? VideoCapabilities[0]).FrameSize, number))
                    NewFrame?.Invoke(this, new NewFrameEventArgs(frame));
                if (Interlocked.Exchange(ref triggered, 0) == 1 && ProvideSnapshots)
                {
                    using (var snapshot = Draw((SnapshotResolution ?? SnapshotCapabilities[0]).FrameSize, number))
                        SnapshotFrame?.Invoke(this, new NewFrameEventArgs(snapshot));
                }
            }
        }

        static Bitmap Draw(Size size, int number)
        {
            var bitmap = new Bitmap(size.Width, size.Height);
            using (var g = Graphics.FromImage(bitmap))
            using (var background = new LinearGradientBrush(new Rectangle(Point.Empty, size), Color.MidnightBlue, Color.SeaGreen, 45f))
            using (var font = new Font(FontFamily.GenericSansSerif, Math.Max(8, size.Height / 20), GraphicsUnit.Pixel))
            {
                g.FillRectangle(background, 0, 0, size.Width, size.Height);
                int barWidth = Math.Max(4, size.Width / 16);
                g.FillRectangle(Brushes.Orange, number * 8 % (size.Width + barWidth) - barWidth, 0, barWidth, size.Height);
                g.DrawString(StandInName + " " + size.Width + " x " + size.Height, font, Brushes.White, 10, 10);
                g.DrawString("#" + number + "  " + DateTime.Now.ToString("HH:mm:ss.f"), font, Brushes.White, 10, 10 + font.Height);
            }
            return bitmap;
        }
    }
}
