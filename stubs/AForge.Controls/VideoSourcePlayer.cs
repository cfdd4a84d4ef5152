// Stand-in for AForge.Controls.VideoSourcePlayer, written from the project's callers
// (frmVideoUVC, frmUVCVideo): a control that starts and stops its video source and shows the
// source's latest frame, stretched to the control. With AutoSizeControl it takes the frame's
// size, centred in its parent (the callers move it back to 0, 0 when they turn that off).
using System;
using System.Drawing;
using System.Windows.Forms;
using AForge.Video;

namespace AForge.Controls
{
    public class VideoSourcePlayer : Control
    {
        readonly object frameLock = new object();
        IVideoSource videoSource;
        Bitmap frame;

        public VideoSourcePlayer()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
        }

        public bool AutoSizeControl { get; set; }

        public IVideoSource VideoSource
        {
            get { return videoSource; }
            set
            {
                if (videoSource != null) videoSource.NewFrame -= OnNewFrame;
                videoSource = value;
                if (videoSource != null) videoSource.NewFrame += OnNewFrame;
                SetFrame(null);
                Invalidate();
            }
        }

        public void Start()
        {
            videoSource?.Start();
        }

        public void SignalToStop()
        {
            videoSource?.SignalToStop();
        }

        public void WaitForStop()
        {
            videoSource?.WaitForStop();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(BackColor);
            lock (frameLock)
            {
                if (frame != null) e.Graphics.DrawImage(frame, ClientRectangle);
            }
            base.OnPaint(e);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) SetFrame(null);
            base.Dispose(disposing);
        }

        // Runs on the source's thread: the frame is copied, and the control updated on its own.
        void OnNewFrame(object sender, NewFrameEventArgs eventArgs)
        {
            SetFrame((Bitmap)eventArgs.Frame.Clone());
            if (IsHandleCreated && !IsDisposed) BeginInvoke(new Action(ShowFrame));
        }

        void ShowFrame()
        {
            if (AutoSizeControl && Parent != null)
            {
                Size size;
                lock (frameLock)
                {
                    if (frame == null) return;
                    size = frame.Size;
                }
                Bounds = new Rectangle((Parent.ClientSize.Width - size.Width) / 2, (Parent.ClientSize.Height - size.Height) / 2, size.Width, size.Height);
            }
            Invalidate();
        }

        void SetFrame(Bitmap newFrame)
        {
            lock (frameLock)
            {
                frame?.Dispose();
                frame = newFrame;
            }
        }
    }
}
