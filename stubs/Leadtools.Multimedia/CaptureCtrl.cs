// Stand-in for the capture control of Leadtools.Multimedia, written from the project's callers
// (frmVideo, frmConfig). Cameras, microphones and codecs are devices, so the control offers one
// stand-in camera (generated frames, see StandInCamera), one stand-in microphone (no sound is
// recorded) and two stand-in compressors (JPEG frames at a quality; with none selected frames
// are stored lossless). While a camera is selected and Preview is on, the control paints its
// frames; StartCapture..StopCapture records them into TargetFile in the stand-in video format.
using System;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Windows.Forms;
using LMH264EncoderLib;
using LMVTextOverlayLib;

namespace Leadtools.Multimedia
{
    public class CaptureCtrl : Control
    {
        readonly Timer timer = new Timer();
        readonly Stopwatch recorded = new Stopwatch();
        Bitmap current;
        int frameNumber;
        bool preview;
        bool still;
        bool paused;
        StandInVideoWriter writer;
        long recordedBytes;
        LMVTextOverlay textOverlay;
        LMH264Encoder h264Encoder;
        SizeMode sizeMode;

        public CaptureCtrl()
        {
            DoubleBuffered = true;
            VideoDevices.SelectionChanged += (sender, e) => UpdateTimer();
            timer.Tick += (sender, e) => NextFrame();
            UpdateTimer();
        }

        public event ProgressEventHandler Progress;

        public SelectionList<Device> VideoDevices { get; } = new SelectionList<Device>(-1, new Device(StandInCamera.VideoName));

        public SelectionList<Device> AudioDevices { get; } = new SelectionList<Device>(-1, new Device(StandInCamera.AudioName));

        public SelectionList<Compressor> VideoCompressors { get; } = new SelectionList<Compressor>(-1,
            new Compressor("Stand-in JPEG video (quality 90)", 90), new Compressor("Stand-in JPEG video (quality 50)", 50));

        public SelectionList<Compressor> AudioCompressors { get; } = new SelectionList<Compressor>(-1);

        public SelectionList<CaptureSize> VideoCaptureSizes { get; } = new SelectionList<CaptureSize>(1,
            new CaptureSize(320, 240), new CaptureSize(640, 480), new CaptureSize(1280, 720));

        public VideoProcessors VideoProcessors { get; } = new VideoProcessors();

        public ProcessorList SelectedVideoProcessors { get; } = new ProcessorList();

        public ProcessorList SelectedAudioProcessors { get; } = new ProcessorList();

        // The media subtype of the stand-in camera's stream: its own, not MPEG.
        public string VideoCaptureStreamType => "{53495644-0000-0010-8000-00AA00389B71}";

        public string TargetFile { get; set; }

        public TargetFormatType TargetFormat { get; set; } = TargetFormatType.Avi;

        public double AudioBufferSize { get; set; }

        public SizeMode VideoWindowSizeMode
        {
            get => sizeMode;
            set
            {
                sizeMode = value;
                Invalidate();
            }
        }

        public bool Preview
        {
            get => preview;
            set
            {
                preview = value;
                UpdateTimer();
                Invalidate();
            }
        }

        // Frames are made on the timer and none is dropped.
        public int DroppedFrames => 0;

        public int DeliveredFrames { get; private set; }

        // Seconds recorded, pauses left out.
        public double CaptureTime => recorded.Elapsed.TotalSeconds;

        public int AverageFrameSize => DeliveredFrames == 0 ? 0 : (int)(recordedBytes / DeliveredFrames);

        // Set in the stand-in's own dialog and settings file.
        internal int Brightness { get; set; }

        internal int Saturation { get; set; }

        internal int FramesPerSecond { get; set; } = 15;

        public object GetSubObject(CaptureObject subObject)
        {
            switch (subObject)
            {
                case CaptureObject.TextOverlay:
                    return textOverlay ?? (textOverlay = new LMVTextOverlay());
                case CaptureObject.H264VideoCompressor:
                    return h264Encoder ?? (h264Encoder = new LMH264Encoder());
                default:
                    throw new ArgumentOutOfRangeException(nameof(subObject));
            }
        }

        /// <summary>
        /// The toolkit's ReadyCapture prepares the capture so that StartCapture can begin at once,
        /// but this stub builds nothing and only throws when a capture could not start.
        /// StartCapture runs the same checks itself.
        /// </summary>
        public void ReadyCapture(CaptureMode mode)
        {
            if (VideoDevices.Selection < 0) throw new InvalidOperationException("No video device is selected.");
            if (mode != CaptureMode.TakeStillImage && string.IsNullOrEmpty(TargetFile)) throw new InvalidOperationException("No target file is set.");
            if (writer != null) throw new InvalidOperationException("A capture is running.");
        }

        // A still capture only holds the current frame for GetStillImage; any other mode records.
        public void StartCapture(CaptureMode mode)
        {
            ReadyCapture(mode);
            if (mode == CaptureMode.TakeStillImage)
            {
                still = true;
                return;
            }
            writer = new StandInVideoWriter(TargetFile, VideoCaptureSizes.Current.Size, FramesPerSecond, TargetFormat);
            DeliveredFrames = 0;
            recordedBytes = 0;
            paused = false;
            recorded.Restart();
            UpdateTimer();
        }

        public void PauseCapture()
        {
            if (writer == null) throw new InvalidOperationException("No capture is running.");
            paused = true;
            recorded.Stop();
        }

        public void RunCapture()
        {
            if (writer == null) throw new InvalidOperationException("No capture is running.");
            paused = false;
            recorded.Start();
        }

        public void StopCapture()
        {
            still = false;
            if (writer == null) return;
            writer.Dispose();
            writer = null;
            recorded.Stop();
            UpdateTimer();
        }

        // The timeout does not matter: the current frame is always at hand.
        public Image GetStillImage(int timeout)
        {
            if (!still) throw new InvalidOperationException("No still image capture is running.");
            if (current == null) NextFrame();
            return new Bitmap(current);
        }

        public void CopyTarget(string path, bool overwrite)
        {
            if (writer != null) throw new InvalidOperationException("A capture is running.");
            File.Copy(TargetFile, path, overwrite);
        }

        public void ShowDialog(CaptureDlg pages, IWin32Window owner)
        {
            using (var dialog = new CaptureDialog(this, pages))
                dialog.ShowDialog(owner);
            UpdateTimer();
        }

        /// <summary>
        /// The settings flags are not read here, so all four lines are written whatever is asked
        /// for. The toolkit saves only the groups of settings the flags name.
        /// </summary>
        public void SaveSettingsToFile(string path, CaptureSettings settings)
        {
            CaptureSize size = VideoCaptureSizes.Current;
            File.WriteAllLines(path, new[]
            {
                "Size=" + (size == null ? "" : size.Width + "x" + size.Height),
                "FramesPerSecond=" + FramesPerSecond.ToString(CultureInfo.InvariantCulture),
                "Brightness=" + Brightness.ToString(CultureInfo.InvariantCulture),
                "Saturation=" + Saturation.ToString(CultureInfo.InvariantCulture)
            });
        }

        // Lines the stand-in does not know, or whose value is out of range, are passed over.
        public void LoadSettingsFromFile(string path, CaptureSettings settings)
        {
            foreach (string line in File.ReadAllLines(path))
            {
                int equals = line.IndexOf('=');
                if (equals < 0) continue;
                string value = line.Substring(equals + 1);
                int.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, out int number);
                switch (line.Substring(0, equals))
                {
                    case "Size":
                        for (int i = 0; i < VideoCaptureSizes.Count; i++)
                            if (VideoCaptureSizes[i].Width + "x" + VideoCaptureSizes[i].Height == value) VideoCaptureSizes.Selection = i;
                        break;
                    case "FramesPerSecond":
                        if (number >= 1 && number <= 30) FramesPerSecond = number;
                        break;
                    case "Brightness":
                        if (Math.Abs(number) <= 100) Brightness = number;
                        break;
                    case "Saturation":
                        if (Math.Abs(number) <= 100) Saturation = number;
                        break;
                }
            }
            UpdateTimer();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (preview && current != null && VideoDevices.Selection >= 0)
                e.Graphics.DrawImage(current, StandInCamera.Place(current.Size, ClientRectangle, sizeMode));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                StopCapture();
                timer.Dispose();
                current?.Dispose();
            }
            base.Dispose(disposing);
        }

        void UpdateTimer()
        {
            timer.Interval = 1000 / FramesPerSecond;
            timer.Enabled = VideoDevices.Selection >= 0 && (preview || writer != null);
            if (VideoDevices.Selection < 0) Invalidate();
        }

        void NextFrame()
        {
            bool overlay = textOverlay != null && SelectedVideoProcessors.Contains(VideoProcessors.TextOverlay);
            current?.Dispose();
            current = StandInCamera.Frame(VideoCaptureSizes.Current.Size, frameNumber++, Brightness, Saturation, overlay ? textOverlay : null);
            if (writer != null && !paused)
            {
                Compressor compressor = VideoCompressors.Current;
                recordedBytes += writer.Write(current, compressor == null ? 0 : compressor.Quality);
                DeliveredFrames++;
                Progress?.Invoke(this, new ProgressEventArgs((int)recorded.ElapsedMilliseconds));
            }
            if (preview) Invalidate();
        }
    }
}
