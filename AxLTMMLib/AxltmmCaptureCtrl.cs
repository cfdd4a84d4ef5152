// Written for this build: the Windows Forms wrapper of the capture ActiveX control, with the
// events that AxltmmCaptureCtrlEventMulticaster raises through its RaiseOn... methods. The CLSID
// is a new one made for this project, not the control's.
namespace AxLTMMLib
{
    using System;
    using System.Windows.Forms;

    /// <summary>
    /// The attribute and the base constructor carry the same CLSID. AxHost creates the ActiveX
    /// object from the constructor's string, so a change to one belongs in the other.
    /// </summary>
    [AxHost.Clsid("{011B9A9A-96BB-48E7-BE36-C04A099CFB5C}")]
    public class AxltmmCaptureCtrl : AxHost
    {
        /// <summary>
        /// Receives the control's COM events and passes them on through the RaiseOn methods below.
        /// The field keeps it referenced while the connection lasts.
        /// </summary>
        private AxltmmCaptureCtrlEventMulticaster eventMulticaster;
        /// <summary>
        /// Set only while the sink is connected. DetachSink tests it for null, so a disconnect
        /// without a connect, or a second disconnect, does nothing.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// The ActiveX object is not created here. AxHost creates it later and calls CreateSink
        /// once it exists.
        /// </summary>
        public AxltmmCaptureCtrl() : base("011B9A9A-96BB-48E7-BE36-C04A099CFB5C")
        {
        }

        /// <summary>
        /// The Event suffix keeps these from hiding Control's own KeyDown, KeyUp, KeyPress, Click,
        /// MouseDown, MouseMove, MouseUp and Resize. DblClick needs no suffix because Control names
        /// its event DoubleClick.
        /// </summary>
        public event EventHandler<_IltmmCaptureCtrlEvents_KeyDownEvent> KeyDownEvent;
        public event EventHandler<_IltmmCaptureCtrlEvents_KeyUpEvent> KeyUpEvent;
        public event EventHandler<_IltmmCaptureCtrlEvents_KeyPressEvent> KeyPressEvent;
        public event EventHandler ClickEvent;
        public event EventHandler DblClick;
        public event EventHandler<_IltmmCaptureCtrlEvents_MouseDownEvent> MouseDownEvent;
        public event EventHandler<_IltmmCaptureCtrlEvents_MouseMoveEvent> MouseMoveEvent;
        public event EventHandler<_IltmmCaptureCtrlEvents_MouseUpEvent> MouseUpEvent;
        /// <summary>
        /// Events without data use plain EventHandler. The others hand their argument objects to
        /// handlers unchanged.
        /// </summary>
        public event EventHandler Started;
        public event EventHandler Complete;
        public event EventHandler<_IltmmCaptureCtrlEvents_ErrorAbortEvent> ErrorAbort;
        public event EventHandler<_IltmmCaptureCtrlEvents_ProgressEvent> Progress;
        public event EventHandler ResizeEvent;
        public event EventHandler<_IltmmCaptureCtrlEvents_MediaEventEvent> MediaEvent;
        public event EventHandler RestartApplication;

        /// <summary>Connects the multicaster to the control's events once the control exists.</summary>
        protected override void CreateSink()
        {
            eventMulticaster = new AxltmmCaptureCtrlEventMulticaster(this);
            // GetOcx gives the COM object whose connection point for _IltmmCaptureCtrlEvents is
            // advised. The cookie's constructor throws if the control offers no such connection
            // point.
            cookie = new AxHost.ConnectionPointCookie(GetOcx(), eventMulticaster, typeof(LTMMLib._IltmmCaptureCtrlEvents));
        }

        protected override void DetachSink()
        {
            if (cookie != null)
            {
                // After this the control stops calling the multicaster. The eventMulticaster field
                // is left set, and the next CreateSink replaces it.
                cookie.Disconnect();
                cookie = null;
            }
        }

        internal void RaiseOnKeyDownEvent(object sender, _IltmmCaptureCtrlEvents_KeyDownEvent e)
        {
            // The null test is needed because raising an event with no handlers would throw. Every
            // RaiseOn method follows this pattern.
            if (KeyDownEvent != null) KeyDownEvent(sender, e);
        }

        internal void RaiseOnKeyUpEvent(object sender, _IltmmCaptureCtrlEvents_KeyUpEvent e)
        {
            if (KeyUpEvent != null) KeyUpEvent(sender, e);
        }

        internal void RaiseOnKeyPressEvent(object sender, _IltmmCaptureCtrlEvents_KeyPressEvent e)
        {
            if (KeyPressEvent != null) KeyPressEvent(sender, e);
        }

        internal void RaiseOnClickEvent(object sender, EventArgs e)
        {
            if (ClickEvent != null) ClickEvent(sender, e);
        }

        internal void RaiseOnDblClick(object sender, EventArgs e)
        {
            if (DblClick != null) DblClick(sender, e);
        }

        internal void RaiseOnMouseDownEvent(object sender, _IltmmCaptureCtrlEvents_MouseDownEvent e)
        {
            if (MouseDownEvent != null) MouseDownEvent(sender, e);
        }

        internal void RaiseOnMouseMoveEvent(object sender, _IltmmCaptureCtrlEvents_MouseMoveEvent e)
        {
            if (MouseMoveEvent != null) MouseMoveEvent(sender, e);
        }

        internal void RaiseOnMouseUpEvent(object sender, _IltmmCaptureCtrlEvents_MouseUpEvent e)
        {
            if (MouseUpEvent != null) MouseUpEvent(sender, e);
        }

        internal void RaiseOnStarted(object sender, EventArgs e)
        {
            if (Started != null) Started(sender, e);
        }

        internal void RaiseOnComplete(object sender, EventArgs e)
        {
            if (Complete != null) Complete(sender, e);
        }

        /// <summary>
        /// Like the other RaiseOn methods, this is internal, so only code in this assembly, such as
        /// the multicaster, can raise the event.
        /// </summary>
        internal void RaiseOnErrorAbort(object sender, _IltmmCaptureCtrlEvents_ErrorAbortEvent e)
        {
            if (ErrorAbort != null) ErrorAbort(sender, e);
        }

        internal void RaiseOnProgress(object sender, _IltmmCaptureCtrlEvents_ProgressEvent e)
        {
            if (Progress != null) Progress(sender, e);
        }

        internal void RaiseOnResizeEvent(object sender, EventArgs e)
        {
            if (ResizeEvent != null) ResizeEvent(sender, e);
        }

        internal void RaiseOnMediaEvent(object sender, _IltmmCaptureCtrlEvents_MediaEventEvent e)
        {
            if (MediaEvent != null) MediaEvent(sender, e);
        }

        internal void RaiseOnRestartApplication(object sender, EventArgs e)
        {
            if (RestartApplication != null) RestartApplication(sender, e);
        }
    }
}
