/*
 * Adds saving a still frame as a bitmap with format, quality and flag arguments, saving and
 * loading settings through either a stream object or a file name, and a check of whether settings
 * can be saved for a given flag value. All 26 inherited members are declared again with new in the
 * order of IltmmPlay4, so the six additions occupy slots 33 to 38, from SaveStillBitmap through
 * CanSaveObjectSettings. The settings methods form save/load pairs with matching parameter shapes:
 * a stream or file argument followed by an int Flags. The code does not show whether the values of
 * Flags must match between a save and the later load. Each call throws on a failing HRESULT, so a
 * load that fails surfaces as an exception rather than as a status value the caller has to check.
 */
namespace LTMMLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("0017506F-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [TypeLibType(((short)(4160)))]
    public interface IltmmPlay5 : IltmmPlay4 {
        
        /// <summary>
        /// The inherited redeclarations run from Run in slot 7 to SaveStillDIB in slot 32. They
        /// must mirror IltmmPlay4 exactly, including each MarshalAs attribute, because a changed
        /// attribute alters how arguments are passed in that slot.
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
        
        [DispId(68)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void ToggleCloseCaptioning();
        
        [DispId(75)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        new object GetSubObjectDispatch([In()] int ObjType);
        
        [DispId(78)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void SetVideoWindowPos([In()] int Left, [In()] int Top, [In()] int Width, [In()] int Height);
        
        [DispId(80)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        new bool IsRateSupported([In()] double Rate);
        
        [DispId(81)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void SaveStillDIB([In()] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] int TimeOut);
        
        /// <summary>
        /// All five arguments are positional: FileName as a BSTR, then Format, Quality, Flags and
        /// TimeOut as plain ints. The code does not say which Format or Flags values are valid or
        /// what range Quality accepts. A mistaken value is caught only by the native side and comes
        /// back as a failing HRESULT, which the runtime then throws.
        /// </summary>
        [DispId(84)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveStillBitmap([In()] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] int Format, [In()] int Quality, [In()] int Flags, [In()] int TimeOut);
        
        /// <summary>
        /// TargetStream is marshaled as a raw IUnknown pointer, so any COM object, or any managed
        /// object exposed through a COM callable wrapper, compiles here. Nothing is checked until
        /// the native side queries the object for the interface it needs.
        /// </summary>
        [DispId(85)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveSettingsToStream([In()] [MarshalAs(UnmanagedType.IUnknown)] object TargetStream, [In()] int Flags);
        
        /// <summary>
        /// TargetFile crosses as a BSTR that the marshaler allocates before the call and frees
        /// after it returns.
        /// </summary>
        [DispId(86)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveSettingsToFile([In()] [MarshalAs(UnmanagedType.BStr)] string TargetFile, [In()] int Flags);
        
        /// <summary>
        /// LoadSettingsFromStream is the reading counterpart of SaveSettingsToStream, with the same
        /// IUnknown marshaling for sourcestream followed by an int Flags. It is declared in slot
        /// 35, after both save methods.
        /// </summary>
        [DispId(87)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromStream([In()] [MarshalAs(UnmanagedType.IUnknown)] object sourcestream, [In()] int Flags);
        
        /// <summary>
        /// LoadSettingsFromFile takes slot 36 and mirrors SaveSettingsToFile, passing sourcefile as
        /// a BSTR and Flags as an int.
        /// </summary>
        [DispId(88)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromFile([In()] [MarshalAs(UnmanagedType.BStr)] string sourcefile, [In()] int Flags);
        
        /// <summary>
        /// CanSaveObjectSettings takes slot 38, the last slot. It returns a VARIANT_BOOL read as
        /// bool, where -1 means true and 0 means false, so callers can test a Flags value before
        /// calling one of the save methods.
        /// </summary>
        [DispId(89)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool CanSaveObjectSettings([In()] int Flags);
    }
}
