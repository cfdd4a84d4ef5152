// Stand-in for the play control of Leadtools.Multimedia, written from its caller UcoVideoViewer:
// it plays the stand-in video files that the stand-in CaptureCtrl and ConvertCtrl write (the
// renderer is a host, not rebuilt). Positions are frames; the tracking scale runs from 0 (first
// frame) to 10000 (last frame). The selection runs from a start frame to an end frame (-1: the
// end of the file).
using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace Leadtools.Multimedia
{
    public class PlayCtrl : Control
    {
        const int TrackingRange = 10000;

        readonly Timer timer = new Timer();
        readonly Stopwatch clock = new Stopwatch();
        StandInVideoReader video;
        Bitmap frame;
        string sourceFile;
        int position;
        int runFrom;
        int playsDone;
        int selectionStart;
        int selectionEnd = -1;
        SizeMode sizeMode;
        PlayState state = PlayState.Stopped;

        public PlayCtrl()
        {
            DoubleBuffered = true;
            timer.Tick += (sender, e) => Tick();
        }

        // Raised for discs only, which the stand-in does not play: it keeps no handler.
        public event EventHandler<MediaEventArgs> MediaEvent
        {
            add { }
            remove { }
        }

        public event EventHandler<StateChangedEventArgs> StateChanged;

        public event EventHandler<TrackingPositionChangedEventArgs> TrackingPositionChanged;

        public event EventHandler<TrackingSelectionChangedEventArgs> TrackingSelectionChanged;

        public bool AutoStart { get; set; } = true;

        // 0 repeats without end.
        public int PlayCount { get; set; } = 1;

        public DVDControl DvdController => null;

        // The stand-in video files carry no sound; the setting is only kept.
        public bool Mute { get; set; }

        public SizeMode VideoWindowSizeMode
        {
            get => sizeMode;
            set
            {
                sizeMode = value;
                Invalidate();
            }
        }

        public string SourceFile
        {
            get => sourceFile;
            set
            {
                timer.Stop();
                video?.Dispose();
                video = null;
                frame?.Dispose();
                frame = null;
                sourceFile = value;
                position = selectionStart = 0;
                selectionEnd = -1;
                if (!string.IsNullOrEmpty(value))
                {
                    video = new StandInVideoReader(value);
                    Seek(0);
                }
                SetState(PlayState.Stopped);
                if (video != null && AutoStart) Run();
            }
        }

        // Seconds.
        public double Duration => video == null ? 0 : video.FrameCount / video.FramesPerSecond;

        public double CurrentPosition => video == null ? 0 : position / video.FramesPerSecond;

        public int CurrentTrackingPosition
        {
            get => ToTracking(position);
            set => Seek(video == null || video.FrameCount < 2 ? 0 : (int)Math.Round((double)value * (video.FrameCount - 1) / TrackingRange));
        }

        public int VideoWidth => video == null ? 0 : video.Size.Width;

        public int VideoHeight => video == null ? 0 : video.Size.Height;

        public PlaySeeking CheckSeekingCapabilities(PlaySeeking capabilities) =>
            video == null ? 0 : capabilities & (PlaySeeking.Forward | PlaySeeking.Backward | PlaySeeking.FrameForward | PlaySeeking.FrameBackward);

        public void Run()
        {
            CheckSource();
            if (state == PlayState.Running) return;
            if (position >= video.FrameCount - 1) Seek(0);
            playsDone = 0;
            runFrom = position;
            clock.Restart();
            timer.Interval = Math.Max(1, (int)(500 / video.FramesPerSecond));
            timer.Start();
            SetState(PlayState.Running);
        }

        public void Pause()
        {
            CheckSource();
            timer.Stop();
            SetState(PlayState.Paused);
        }

        public void Stop()
        {
            timer.Stop();
            if (video != null) Seek(0);
            SetState(PlayState.Stopped);
        }

        // A copy of the frame on show.
        public Image GetStillImage(int timeout)
        {
            CheckSource();
            // The timeout is ignored because the shown frame is already decoded. The toolkit's
            // GetStillImage waits up to timeout milliseconds for a frame from the stream.
            return new Bitmap(frame);
        }

        public void NextFrame() => Step(1);

        public void PreviousFrame() => Step(-1);

        public void SeekStart() => Seek(0);

        public void SeekEnd() => Seek(int.MaxValue);

        public void SeekSelectionStart() => Seek(selectionStart);

        public void MarkSelectionStart()
        {
            CheckSource();
            selectionStart = position;
            if (selectionEnd >= 0 && selectionEnd < selectionStart) selectionEnd = -1;
            RaiseSelection();
        }

        public void MarkSelectionEnd()
        {
            CheckSource();
            selectionEnd = position;
            if (selectionStart > selectionEnd) selectionStart = 0;
            RaiseSelection();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (frame != null) e.Graphics.DrawImage(frame, StandInCamera.Place(frame.Size, ClientRectangle, sizeMode));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                timer.Dispose();
                video?.Dispose();
                frame?.Dispose();
            }
            base.Dispose(disposing);
        }

        void CheckSource()
        {
            if (video == null) throw new InvalidOperationException("No source file is open.");
        }

        // A frame step while running pauses first.
        void Step(int frames)
        {
            CheckSource();
            if (state == PlayState.Running) Pause();
            Seek(position + frames);
        }

        void Seek(int to)
        {
            CheckSource();
            if (video.FrameCount == 0) return;
            position = Math.Max(0, Math.Min(video.FrameCount - 1, to));
            frame?.Dispose();
            frame = video.ReadFrame(position);
            runFrom = position;
            clock.Restart();
            Invalidate();
            TrackingPositionChanged?.Invoke(this, new TrackingPositionChangedEventArgs(ToTracking(position)));
        }

        // The frame due by the clock; at the end the file starts again until PlayCount plays are
        // done, then playing stops.
        void Tick()
        {
            int due = runFrom + (int)(clock.Elapsed.TotalSeconds * video.FramesPerSecond);
            if (due < video.FrameCount)
            {
                if (due != position) Seek(due);
                return;
            }
            playsDone++;
            if (PlayCount == 0 || playsDone < PlayCount) Seek(0);
            else Stop();
        }

        void SetState(PlayState newState)
        {
            state = newState;
            StateChanged?.Invoke(this, new StateChangedEventArgs(newState));
        }

        void RaiseSelection() =>
            TrackingSelectionChanged?.Invoke(this, new TrackingSelectionChangedEventArgs(ToTracking(selectionStart), selectionEnd < 0 ? TrackingRange : ToTracking(selectionEnd)));

        int ToTracking(int frameIndex) =>
            video == null || video.FrameCount < 2 ? 0 : (int)((long)frameIndex * TrackingRange / (video.FrameCount - 1));
    }
}
