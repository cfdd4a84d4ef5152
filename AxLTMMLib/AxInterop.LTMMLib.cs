/*
 * Turns callbacks from the capture control's COM event interface into .NET event raises on an
 * AxltmmCaptureCtrl wrapper. Each callback on AxltmmCaptureCtrlEventMulticaster packs its
 * arguments into one of the event-args classes, or into a plain EventArgs when the event has no
 * data, then calls the matching Raise method on the stored parent, passing the parent as sender.
 * For the three key events the arguments come in by ref, so after handlers run the possibly
 * changed key value is copied back to the caller. The mouse, progress, error and media callbacks
 * return nothing to the caller. Warning CS1591 for public members without XML comments is switched
 * off here and restored at the end.
 */
#pragma warning disable 1591

namespace AxLTMMLib
{
    
    
    /// <summary>Event args class for OnKeyDown event handler</summary>
    public class _IltmmCaptureCtrlEvents_KeyDownEvent
    {
        /// <summary>
        /// Public and writable so a handler can replace it; KeyDown copies this value back into its
        /// ref argument after handlers return.
        /// </summary>
        public short keyCode;
        /// <summary>
        /// Read-only in effect: a handler may change it, but KeyDown does not copy shiftState back
        /// to the caller.
        /// </summary>
        public short shiftState;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_KeyDownEvent</summary>
        public _IltmmCaptureCtrlEvents_KeyDownEvent(short keyCode, short shiftState)
        {
            this.keyCode = keyCode;
            this.shiftState = shiftState;
        }
    }
    
    /// <summary>Event args class for OnKeyUp event handler</summary>
    public class _IltmmCaptureCtrlEvents_KeyUpEvent
    {
        /// <summary>
        /// Writable by handlers; KeyUp returns whatever value is left here after handlers run.
        /// </summary>
        public short keyCode;
        public short shiftState;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_KeyUpEvent</summary>
        public _IltmmCaptureCtrlEvents_KeyUpEvent(short keyCode, short shiftState)
        {
            this.keyCode = keyCode;
            this.shiftState = shiftState;
        }
    }
    
    /// <summary>Event args class for OnKeyPress event handler</summary>
    public class _IltmmCaptureCtrlEvents_KeyPressEvent
    {
        /// <summary>
        /// KeyPress hands this back through its ref argument, so a handler's new value replaces the
        /// caller's original.
        /// </summary>
        public short keyAscii;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_KeyPressEvent</summary>
        public _IltmmCaptureCtrlEvents_KeyPressEvent(short keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }
    
    /// <summary>Event args class for OnMouseDown event handler</summary>
    public class _IltmmCaptureCtrlEvents_MouseDownEvent
    {
        /// <summary>
        /// The mouse-event args carry button, shift and coordinates exactly as the callback
        /// received them; changes made by handlers go nowhere.
        /// </summary>
        public short button;
        public short shift;
        public float x;
        public float y;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_MouseDownEvent</summary>
        public _IltmmCaptureCtrlEvents_MouseDownEvent(short button, short shift, float x, 
                                                      float y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>Event args class for OnMouseMove event handler</summary>
    public class _IltmmCaptureCtrlEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public float x;
        public float y;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_MouseMoveEvent</summary>
        public _IltmmCaptureCtrlEvents_MouseMoveEvent(short button, short shift, float x, 
                                                      float y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>Event args class for OnMouseUp event handler</summary>
    public class _IltmmCaptureCtrlEvents_MouseUpEvent
    {
        public short button;
        public short shift;
        public float x;
        public float y;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_MouseUpEvent</summary>
        public _IltmmCaptureCtrlEvents_MouseUpEvent(short button, short shift, float x, 
                                                    float y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>Event args class for OnErrorAbort event handler</summary>
    public class _IltmmCaptureCtrlEvents_ErrorAbortEvent
    {
        /// <summary>
        /// Holds the integer passed to the ErrorAbort callback, unchanged.
        /// </summary>
        public int errorcode;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_ErrorAbortEvent</summary>
        public _IltmmCaptureCtrlEvents_ErrorAbortEvent(int errorcode)
        {
            this.errorcode = errorcode;
        }
    }
    
    /// <summary>Event args class for OnProgress event handler</summary>
    public class _IltmmCaptureCtrlEvents_ProgressEvent
    {
        /// <summary>
        /// Holds the integer the Progress callback received, forwarded without scaling or
        /// conversion.
        /// </summary>
        public int time;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_ProgressEvent</summary>
        public _IltmmCaptureCtrlEvents_ProgressEvent(int time)
        {
            this.time = time;
        }
    }
    
    /// <summary>Event args class for OnMediaEvent event handler</summary>
    public class _IltmmCaptureCtrlEvents_MediaEventEvent
    {
        /// <summary>
        /// The event code and both parameters are stored as received; this class does not interpret
        /// them.
        /// </summary>
        public int eventCode;
        public int param1;
        public int param2;
        /// <summary>Constructor for _IltmmCaptureCtrlEvents_MediaEventEvent</summary>
        public _IltmmCaptureCtrlEvents_MediaEventEvent(int eventCode, int param1, int param2)
        {
            this.eventCode = eventCode;
            this.param1 = param1;
            this.param2 = param2;
        }
    }
    
#pragma warning disable 1591

    /// <summary>
    /// ClassInterfaceType.None means COM sees this object only through the interfaces it
    /// implements, here the control's event interface, and not through an automatic class
    /// interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxltmmCaptureCtrlEventMulticaster : LTMMLib._IltmmCaptureCtrlEvents
    {
        
        /// <summary>
        /// Every callback dereferences this field and also uses it as the sender. A null parent
        /// therefore throws on the first event, not in the constructor.
        /// </summary>
        private AxltmmCaptureCtrl parent;
        
        /// <summary>AxltmmCaptureCtrlEventMulticaster Constructor</summary>
        public AxltmmCaptureCtrlEventMulticaster(AxltmmCaptureCtrl parent)
        {
            // Stored once and never reassigned, so each instance forwards to exactly one wrapper.
            this.parent = parent;
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_KeyDown Event wrapper for Event KeyDown</summary>
        public virtual void KeyDown(ref short keyCode, short shiftState)
        {
            // Handlers receive a new args object per keystroke, so changes they make cannot leak
            // into the next event.
            _IltmmCaptureCtrlEvents_KeyDownEvent e = new _IltmmCaptureCtrlEvents_KeyDownEvent(keyCode, shiftState);
            this.parent.RaiseOnKeyDownEvent(parent, e);
            // Runs after all handlers for the raise have finished. For example, if a handler sets
            // e.keyCode to 0, the caller's keyCode becomes 0.
            keyCode = e.keyCode;
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_KeyUp Event wrapper for Event KeyUp</summary>
        public virtual void KeyUp(ref short keyCode, short shiftState)
        {
            _IltmmCaptureCtrlEvents_KeyUpEvent e = new _IltmmCaptureCtrlEvents_KeyUpEvent(keyCode, shiftState);
            this.parent.RaiseOnKeyUpEvent(parent, e);
            // Same write-back as KeyDown; only keyCode returns, not shiftState.
            keyCode = e.keyCode;
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_KeyPress Event wrapper for Event KeyPress</summary>
        public virtual void KeyPress(ref short keyAscii)
        {
            _IltmmCaptureCtrlEvents_KeyPressEvent e = new _IltmmCaptureCtrlEvents_KeyPressEvent(keyAscii);
            this.parent.RaiseOnKeyPressEvent(parent, e);
            // Lets handlers rewrite the character code; the last value a handler stored is what
            // goes back to the caller.
            keyAscii = e.keyAscii;
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_Click Event wrapper for Event Click</summary>
        public virtual void Click()
        {
            // Parameterless events get a fresh EventArgs that carries no data; handlers learn
            // which event fired only from the handler they are attached to.
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnClickEvent(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_DblClick Event wrapper for Event DblClick</summary>
        public virtual void DblClick()
        {
            System.EventArgs e = new System.EventArgs();
            // Forwards to RaiseOnDblClick, a Raise method name without the Event suffix used by
            // Click.
            this.parent.RaiseOnDblClick(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_MouseDown Event wrapper for Event MouseDown</summary>
        public virtual void MouseDown(short button, short shift, float x, float y)
        {
            _IltmmCaptureCtrlEvents_MouseDownEvent e = new _IltmmCaptureCtrlEvents_MouseDownEvent(button, shift, x, y);
            // No write-back here: the parameters are passed by value, so handlers cannot change
            // what the caller sees.
            this.parent.RaiseOnMouseDownEvent(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_MouseMove Event wrapper for Event MouseMove</summary>
        public virtual void MouseMove(short button, short shift, float x, float y)
        {
            _IltmmCaptureCtrlEvents_MouseMoveEvent e = new _IltmmCaptureCtrlEvents_MouseMoveEvent(button, shift, x, y);
            // Raised once per callback the control makes. How often that happens depends entirely
            // on the control.
            this.parent.RaiseOnMouseMoveEvent(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_MouseUp Event wrapper for Event MouseUp</summary>
        public virtual void MouseUp(short button, short shift, float x, float y)
        {
            _IltmmCaptureCtrlEvents_MouseUpEvent e = new _IltmmCaptureCtrlEvents_MouseUpEvent(button, shift, x, y);
            this.parent.RaiseOnMouseUpEvent(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_Started Event wrapper for Event Started</summary>
        public virtual void Started()
        {
            System.EventArgs e = new System.EventArgs();
            // Started, Complete, ErrorAbort, Progress, MediaEvent and RestartApplication each call
            // their own Raise method, which has no "Event" suffix, unlike the key, mouse, click
            // and resize ones.
            this.parent.RaiseOnStarted(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_Complete Event wrapper for Event Complete</summary>
        public virtual void Complete()
        {
            System.EventArgs e = new System.EventArgs();
            // Complete has no arguments, so handlers must query the parent for any result state.
            this.parent.RaiseOnComplete(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_ErrorAbort Event wrapper for Event ErrorAbort</summary>
        public virtual void ErrorAbort(int errorcode)
        {
            _IltmmCaptureCtrlEvents_ErrorAbortEvent e = new _IltmmCaptureCtrlEvents_ErrorAbortEvent(errorcode);
            // The code reaches handlers inside the args object; nothing here throws or stops the
            // control in response.
            this.parent.RaiseOnErrorAbort(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_Progress Event wrapper for Event Progress</summary>
        public virtual void Progress(int time)
        {
            _IltmmCaptureCtrlEvents_ProgressEvent e = new _IltmmCaptureCtrlEvents_ProgressEvent(time);
            // Each Progress callback makes a new args object holding only the time value.
            this.parent.RaiseOnProgress(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_Resize Event wrapper for Event Resize</summary>
        public virtual void Resize()
        {
            System.EventArgs e = new System.EventArgs();
            // Resize follows the same pattern as Click: a fresh empty EventArgs and the parent as
            // sender.
            this.parent.RaiseOnResizeEvent(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_MediaEvent Event wrapper for Event MediaEvent</summary>
        public virtual void MediaEvent(int eventCode, int param1, int param2)
        {
            _IltmmCaptureCtrlEvents_MediaEventEvent e = new _IltmmCaptureCtrlEvents_MediaEventEvent(eventCode, param1, param2);
            // All three integers pass through untouched, so handlers must decode eventCode and the
            // parameters themselves.
            this.parent.RaiseOnMediaEvent(parent, e);
        }
        
        /// <summary>_IltmmCaptureCtrlEvents_RestartApplication Event wrapper for Event RestartApplication</summary>
        public virtual void RestartApplication()
        {
            System.EventArgs e = new System.EventArgs();
            // Like the other parameterless callbacks, this one only raises the event; any response
            // is left to attached handlers.
            this.parent.RaiseOnRestartApplication(parent, e);
        }
    }
}
#pragma warning restore 1591
