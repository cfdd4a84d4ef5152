// Stand-in for the enums, event arguments and delegates of Leadtools.Multimedia that the
// project's callers name (frmVideo, frmConfig, UcoVideoViewer, frm_VideoConvert_Detail). The
// numbers are the stand-in's own, chosen so that the numbers the callers cast fit the names.
using System;

namespace Leadtools.Multimedia
{
    // The pages of CaptureCtrl.ShowDialog. Callers also pass 4 (Format), 6 (Color + Format) and
    // 14 (Color + Format + VideoCompressor).
    [Flags]
    public enum CaptureDlg
    {
        Video = 1,
        Color = 2,
        Format = 4,
        VideoCompressor = 8,
        Settings = 16
    }

    // The stand-in saves all its settings whatever is asked; callers ask for All (or &HFFFFFF).
    [Flags]
    public enum CaptureSettings
    {
        All = 0xFFFFFF
    }

    // frmVideo also passes 1 (video with audio) and 2 (video) as numbers: both record video, the
    // stand-in records no sound.
    public enum CaptureMode
    {
        TakeStillImage = 6
    }

    // Noted in the header of the stand-in video file; the frames are the same for both.
    public enum TargetFormatType
    {
        Avi = 1,
        SystemMPEG = 2
    }

    public enum CaptureObject
    {
        TextOverlay,
        H264VideoCompressor
    }

    // Fit scales to the window keeping the aspect ratio, Shrink does so only for frames larger
    // than the window, AutoSize shows them at their own size; all centred.
    public enum SizeMode
    {
        Fit,
        Shrink,
        AutoSize
    }

    public enum PlayState
    {
        Stopped,
        Paused,
        Running
    }

    [Flags]
    public enum PlaySeeking
    {
        Forward = 1,
        Backward = 2,
        FrameForward = 4,
        FrameBackward = 8
    }

    // Disc events: the stand-in player plays files only and raises none of them.
    public enum MediaEventCode
    {
        EC_DVD_ERROR = 1,
        EC_DVD_PARENTAL_LEVEL_CHANGE,
        EC_DVD_VALID_UOPS_CHANGE
    }

    public enum DVDError
    {
        Unexpected = 1,
        CopyProtectFail,
        InvalidDVD1_0Disc,
        InvalidDiscRegion,
        LowParentalLevel,
        MacrovisionFail,
        IncompatibleSystemAndDecoderRegions,
        IncompatibleDiscAndDecoderRegions
    }

    public delegate void ProgressEventHandler(object sender, ProgressEventArgs e);

    // Time is the capture time in milliseconds for CaptureCtrl, the percentage done for
    // ConvertCtrl.
    public class ProgressEventArgs : EventArgs
    {
        public ProgressEventArgs(int time)
        {
            Time = time;
        }

        public int Time { get; }
    }

    public class ErrorAbortEventArgs : EventArgs
    {
        public ErrorAbortEventArgs(string errorMessage)
        {
            ErrorMessage = errorMessage;
        }

        public string ErrorMessage { get; }
    }

    public class StateChangedEventArgs : EventArgs
    {
        public StateChangedEventArgs(PlayState state)
        {
            State = state;
        }

        public PlayState State { get; }
    }

    // Positions are on the tracking scale, 0 (first frame) to 10000 (last frame).
    public class TrackingPositionChangedEventArgs : EventArgs
    {
        public TrackingPositionChangedEventArgs(int position)
        {
            Position = position;
        }

        public int Position { get; }
    }

    public class TrackingSelectionChangedEventArgs : EventArgs
    {
        public TrackingSelectionChangedEventArgs(int selStart, int selEnd)
        {
            SelStart = selStart;
            SelEnd = selEnd;
        }

        public int SelStart { get; }

        public int SelEnd { get; }
    }

    public class MediaEventArgs : EventArgs
    {
        public MediaEventCode EventCode { get; }

        public int Param1 { get; }
    }

    // A disc controller: the stand-in player plays no discs, so PlayCtrl.DvdController is always
    // Nothing and none of these is ever made.
    public class DVDControl
    {
        DVDControl()
        {
        }

        public void AcceptParentalLevelChange(bool accept)
        {
        }

        public void ChangeDVDRegion(System.Windows.Forms.IWin32Window owner)
        {
        }
    }
}
