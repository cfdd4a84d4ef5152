// Stand-in for the convert control of Leadtools.Multimedia, written from its callers
// (frm_VideoConvert, frm_VideoConvert_Detail): it turns a stand-in video file (SourceFile) into
// another (TargetFile) with every frame compressed as JPEG, a few frames on each timer tick so
// the window stays responsive, raising Progress (percent done), then Complete, or ErrorAbort.
// With Preview and PreviewVisible on, each tick's last frame is painted into the window whose
// handle is Window.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Leadtools.Multimedia
{
    public class ConvertCtrl
    {
        const int Quality = 75;
        const int TickMilliseconds = 40;

        readonly Timer timer = new Timer { Interval = 1 };
        StandInVideoReader source;
        StandInVideoWriter target;
        int next;

        public ConvertCtrl()
        {
            timer.Tick += (sender, e) => Step();
        }

        public event ProgressEventHandler Progress;

        public event EventHandler Complete;

        public event EventHandler<ErrorAbortEventArgs> ErrorAbort;

        public string SourceFile { get; set; }

        public string TargetFile { get; set; }

        public IntPtr Window { get; set; }

        public bool Preview { get; set; }

        public bool PreviewVisible { get; set; } = true;

        public void StartConvert()
        {
            if (source != null) throw new InvalidOperationException("A conversion is running.");
            source = new StandInVideoReader(SourceFile);
            try
            {
                target = new StandInVideoWriter(TargetFile, source.Size, source.FramesPerSecond, source.TargetFormat);
            }
            catch
            {
                StopConvert();
                throw;
            }
            next = 0;
            timer.Start();
        }

        // Stops a running conversion; the frames written so far stay in the target file.
        public void StopConvert()
        {
            timer.Stop();
            source?.Dispose();
            target?.Dispose();
            source = null;
            target = null;
        }

        void Step()
        {
            try
            {
                int until = Environment.TickCount + TickMilliseconds;
                Bitmap last = null;
                while (next < source.FrameCount && Environment.TickCount - until < 0)
                {
                    last?.Dispose();
                    last = source.ReadFrame(next++);
                    target.Write(last, Quality);
                }
                if (last != null)
                {
                    if (Preview && PreviewVisible) PaintPreview(last);
                    last.Dispose();
                }
            }
            catch (Exception ex)
            {
                StopConvert();
                ErrorAbort?.Invoke(this, new ErrorAbortEventArgs(ex.Message));
                return;
            }
            bool done = next >= source.FrameCount;
            Progress?.Invoke(this, new ProgressEventArgs(source.FrameCount == 0 ? 100 : next * 100 / source.FrameCount));
            if (!done || source == null) return;
            StopConvert();
            Complete?.Invoke(this, EventArgs.Empty);
        }

        void PaintPreview(Bitmap frame)
        {
            Control window = Window == IntPtr.Zero ? null : Control.FromHandle(Window);
            if (window == null) return;
            using (Graphics g = window.CreateGraphics())
                g.DrawImage(frame, StandInCamera.Place(frame.Size, window.ClientRectangle, SizeMode.Fit));
        }
    }
}
