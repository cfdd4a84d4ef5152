/*
 * Declares the COM interface through which managed code drives a native player object: run, pause
 * and stop playback, step single frames, seek to the start, the end or a marked selection, and
 * show dialogs. None of the 17 methods has a managed body; each call goes through the native
 * object's vtable, in the order the methods are declared. A failing HRESULT comes back as an
 * exception rather than as a return code, because no method sets PreserveSig.
 */
namespace LTMMLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// TypeLibType 4160 is 0x1000 plus 0x40, the FDispatchable and FDual flags, so the object can
    /// be called either through this vtable or late bound through IDispatch by the DispId numbers
    /// below.
    /// </summary>
    [ComImport()]
    [Guid("00175011-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [TypeLibType(((short)(4160)))]
    public interface IltmmPlay1 {
        
        /// <summary>
        /// No InterfaceType attribute is given, so the interface is treated as dual. Slots 0 to 6
        /// go to IUnknown and IDispatch, and Run therefore sits in slot 7, followed by each later
        /// method in declaration order up to ResetSource in slot 23.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Run();
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Pause();
        
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Stop();
        
        /// <summary>
        /// Both values cross as plain 32-bit ints with no conversion by the marshaler, so any
        /// handle has to be narrowed to int before the call.
        /// </summary>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetNotifyWindow([In()] int hWnd, [In()] int Msg);
        
        [DispId(34)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void NextFrame();
        
        [DispId(35)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PreviousFrame();
        
        /// <summary>
        /// The int result is the method's retval out parameter, not its HRESULT, which the runtime
        /// has already checked by the time the value is returned.
        /// </summary>
        [DispId(36)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int CheckSeekingCapabilities([In()] int Mask);
        
        [DispId(37)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SeekSelectionStart();
        
        [DispId(38)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SeekSelectionEnd();
        
        [DispId(39)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MarkSelectionStart();
        
        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MarkSelectionEnd();
        
        [DispId(41)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SeekStart();
        
        [DispId(42)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SeekEnd();
        
        [DispId(43)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ToggleFullScreenMode();
        
        /// <summary>
        /// VariantBool reads a two-byte VARIANT_BOOL, where -1 means true and 0 means false.
        /// Without this attribute the return would default to a four-byte Win32 BOOL.
        /// </summary>
        [DispId(52)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool HasDialog([In()] int Dialog);
        
        [DispId(53)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDialog([In()] int Dialog, [In()] int hWnd);
        
        [DispId(58)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSource();
    }
}
