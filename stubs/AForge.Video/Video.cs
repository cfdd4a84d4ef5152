// Stand-in for AForge.Video's video source contract, written from the project's callers
// (frmVideoUVC, frmUVCVideo) and the player in AForge.Controls: a source hands each frame to
// NewFrame on its own thread; the frame is only valid while the handler runs.
using System;
using System.Drawing;

namespace AForge.Video
{
    public class NewFrameEventArgs : EventArgs
    {
        public NewFrameEventArgs(Bitmap frame)
        {
            Frame = frame;
        }

        public Bitmap Frame { get; }
    }

    public delegate void NewFrameEventHandler(object sender, NewFrameEventArgs eventArgs);

    public interface IVideoSource
    {
        event NewFrameEventHandler NewFrame;

        void Start();

        void SignalToStop();

        void WaitForStop();
    }
}
