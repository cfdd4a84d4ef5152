/*
 * Adds five members to the third play interface: close-caption toggling, an IDispatch variant of
 * GetSubObject, positioning of the video window, a playback-rate query, and saving a still frame
 * to a named file. The 21 earlier methods are declared again with new in their inherited order, so
 * the additions take slots 28 to 32. Any new declaration has to go after SaveStillDIB. Putting one
 * in earlier would move the slots of the inherited methods and break calls made through IltmmPlay4
 * references. The interface keeps the same dual, dispatchable type-library flags as its bases, so
 * late-bound callers reach the new members through DispIds 68, 75, 78, 80 and 81.
 */
namespace LTMMLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("00175049-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [TypeLibType(((short)(4160)))]
    public interface IltmmPlay4 : IltmmPlay3 {
        
        /// <summary>
        /// Run keeps slot 7 and DispId 2. Each inherited member keeps both its slot and its DispId,
        /// so code written against IltmmPlay1 to IltmmPlay3 behaves the same when called through
        /// this interface.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void Run();
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void Pause();
        
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void Stop();
        
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void SetNotifyWindow([In()] int hWnd, [In()] int Msg);
        
        [DispId(34)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void NextFrame();
        
        [DispId(35)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void PreviousFrame();
        
        [DispId(36)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new int CheckSeekingCapabilities([In()] int Mask);
        
        [DispId(37)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void SeekSelectionStart();
        
        [DispId(38)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void SeekSelectionEnd();
        
        [DispId(39)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void MarkSelectionStart();
        
        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void MarkSelectionEnd();
        
        [DispId(41)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void SeekStart();
        
        [DispId(42)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void SeekEnd();
        
        [DispId(43)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void ToggleFullScreenMode();
        
        [DispId(52)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        new bool HasDialog([In()] int Dialog);
        
        [DispId(53)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void ShowDialog([In()] int Dialog, [In()] int hWnd);
        
        [DispId(58)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void ResetSource();
        
        [DispId(61)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        new object GetSubObject([In()] int ObjType);
        
        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void EditGraph();
        
        [DispId(63)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        new stdole.IPictureDisp GetStillPicture([In()] int TimeOut);
        
        [DispId(64)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new int GetStillDIB([In()] int TimeOut);
        
        /// <summary>
        /// ToggleCloseCaptioning takes slot 28, the first slot after GetStillDIB.
        /// </summary>
        [DispId(68)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ToggleCloseCaptioning();
        
        /// <summary>
        /// This member differs from GetSubObject only in how the return is marshaled. The pointer
        /// arrives as an IDispatch, so the result can be used late bound, for example through
        /// dynamic, without casting it to a known interface. If the native object has no IDispatch
        /// behind it, the runtime raises the failure as an exception.
        /// </summary>
        [DispId(75)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetSubObjectDispatch([In()] int ObjType);
        
        /// <summary>
        /// The four ints are passed by value in the order Left, Top, Width, Height, and the native
        /// side receives them in that positional order. Swapping arguments at a call site is
        /// therefore not caught at compile time.
        /// </summary>
        [DispId(78)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetVideoWindowPos([In()] int Left, [In()] int Top, [In()] int Width, [In()] int Height);
        
        /// <summary>
        /// Rate is passed as an eight-byte double, and the result is read as a VARIANT_BOOL, so any
        /// value other than 0 becomes true.
        /// </summary>
        [DispId(80)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool IsRateSupported([In()] double Rate);
        
        /// <summary>
        /// FileName is copied into a BSTR for the duration of the call and freed by the marshaler
        /// afterwards. A null string is passed as a null BSTR, and what the native side does with
        /// that is not shown.
        /// </summary>
        [DispId(81)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveStillDIB([In()] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] int TimeOut);
    }
}
