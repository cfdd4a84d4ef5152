/*
 * Declares managed views of a family of COM conversion-control interfaces, so .NET code can drive
 * the control's conversion, dialogs, settings persistence and sub-objects through ordinary
 * interface calls. Each interface inherits the one before it and declares its methods again, with
 * the same DispIds, in a fixed order that sets the vtable slot every call uses. Later interfaces
 * add members such as an IDispatch accessor, settings save and load, and output estimates. A
 * caller obtains the control as a COM object and casts it to the highest interface it needs; each
 * cast is a QueryInterface for that interface's GUID.
 */
namespace LTMMLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the IID that a cast to this interface asks the COM object for. TypeLibType
    /// 0x1040 combines the FDual and FDispatchable flags, so members can be reached through the
    /// vtable or late-bound through IDispatch by DispId. Because there is no PreserveSig, a failed
    /// HRESULT from any method here surfaces as a .NET exception and the declared return value is
    /// taken from the native retval parameter.
    /// </summary>
    [ComImport, Guid("001750C3-B1BA-11CE-ABC6-F5B2E79D9E3F"), TypeLibType((short) 0x1040)]
    public interface IltmmConvertCtrl14 : IltmmConvertCtrl13
    {
        /// <summary>
        /// Returns a bool marshalled as a COM VARIANT_BOOL, the default for COM interop. Callers
        /// can test it before calling ShowDialog with the same Dialog value.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasDialog([In] int Dialog);

        /// <summary>
        /// The parent window handle crosses the boundary as a 32-bit int, so callers pass a handle
        /// value narrowed to int, not an IntPtr.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDialog([In] int Dialog, [In] int hWnd);

        /// <summary>
        /// Like every InternalCall, Runtime method in this document, this has no managed body; the
        /// runtime forwards the call to the native object's vtable slot.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartConvert();

        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StopConvert();

        /// <summary>
        /// DispId 24 and 25 in decimal are the same identifiers as 0x18 and 0x19 in the other
        /// interfaces, so late-bound calls reach the same members whichever interface is in use.
        /// </summary>
        [DispId(24), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSource();

        [DispId(25), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetTarget();

        /// <summary>
        /// The result is marshalled as IUnknown, so the caller gets a runtime-callable wrapper and
        /// must cast it to a specific interface (a QueryInterface) before calling anything on it.
        /// ObjType is passed through as a plain int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1b)][return: MarshalAs(UnmanagedType.IUnknown)]
        object GetSubObject([In] int ObjType);

        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EditGraph();

        /// <summary>
        /// This differs from GetSubObject only in marshalling the result as IDispatch, which suits
        /// late-bound access, for example through dynamic, when no typed interface for the
        /// sub-object is available.
        /// </summary>
        [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IDispatch)]
        object GetSubObjectDispatch([In] int ObjType);

        /// <summary>
        /// TargetStream is marshalled as IUnknown, so any COM object can be passed; the native side
        /// queries it for the stream interface it needs. Flags is passed unchanged and also goes to
        /// CanSaveObjectSettings.
        /// </summary>
        [DispId(50), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveSettingsToStream([In, MarshalAs(UnmanagedType.IUnknown)] object TargetStream, [In] int Flags);

        /// <summary>
        /// The file path crosses as a BSTR, which the marshaller allocates for the call and frees
        /// afterwards.
        /// </summary>
        [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveSettingsToFile([In, MarshalAs(UnmanagedType.BStr)] string TargetFile, [In] int Flags);

        /// <summary>
        /// This mirrors SaveSettingsToStream: the source is any COM object handed over as IUnknown,
        /// and the native side queries it.
        /// </summary>
        [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromStream([In, MarshalAs(UnmanagedType.IUnknown)] object sourcestream, [In] int Flags);

        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromFile([In, MarshalAs(UnmanagedType.BStr)] string sourcefile, [In] int Flags);

        /// <summary>
        /// Takes the same Flags argument as the save methods, so callers can check it before
        /// choosing a save call.
        /// </summary>
        [DispId(0x36), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CanSaveObjectSettings([In] int Flags);

        /// <summary>
        /// Both the Duration argument and the estimate are doubles; the result is the native
        /// method's retval.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x3a)]
        double EstimateOutputSize([In] double Duration);

        /// <summary>
        /// Takes no arguments, so the estimate depends only on the control's current state.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x3b)]
        int EstimateOutputBitRate();

        /// <summary>
        /// PauseConvert and RunConvert are separate members from StartConvert and StopConvert, with
        /// their own DispIds (60 and 0x3d).
        /// </summary>
        [DispId(60), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PauseConvert();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x3d)]
        void RunConvert();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x41)]
        void ToggleFullScreenMode();

        /// <summary>
        /// Takes the position as four separate ints: origin (Left, Top) and size (Width, Height).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x48)]
        void SetVideoWindowPos([In] int Left, [In] int Top, [In] int Width, [In] int Height);

        /// <summary>
        /// The path is a BSTR; Format, Quality, Flags and TimeOut are plain ints passed through
        /// without change.
        /// </summary>
        [DispId(0x4c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveStillBitmap([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int Format, [In] int Quality, [In] int Flags, [In] int TimeOut);

        /// <summary>
        /// OpenLogFile takes a BSTR path and an int Flags; CloseLogFile has no arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x4f)]
        void OpenLogFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int Flags);

        [DispId(80), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CloseLogFile();

        /// <summary>
        /// FilterType is an int key and Val a BSTR. GetPreferredFilter below takes the same kind of
        /// key.
        /// </summary>
        [DispId(0x53), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetPreferredFilter([In] int FilterType, [In, MarshalAs(UnmanagedType.BStr)] string Val);

        /// <summary>
        /// The native side allocates the returned BSTR; the marshaller copies it into a .NET string
        /// and frees the native copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x54)][return: MarshalAs(UnmanagedType.BStr)]
        string GetPreferredFilter([In] int FilterType);
    }

    /// <summary>
    /// This interface declares the base set that the higher ones in this document repeat: dialogs,
    /// start and stop, source and target reset, GetSubObject and EditGraph, at DispIds 5 through
    /// 0x1c.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), Guid("00175034-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    public interface IltmmConvertCtrl2 : IltmmConvertCtrl1
    {
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasDialog([In] int Dialog);

        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDialog([In] int Dialog, [In] int hWnd);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        void StartConvert();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        void StopConvert();

        /// <summary>
        /// ResetSource and ResetTarget use DispIds 0x18 and 0x19 here and in every later interface.
        /// </summary>
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSource();

        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetTarget();

        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IUnknown)]
        object GetSubObject([In] int ObjType);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1c)]
        void EditGraph();
    }

    /// <summary>
    /// Declares exactly the same members and DispIds as IltmmConvertCtrl2 and differs only in its
    /// IID. Casting to it succeeds only if the native object answers QueryInterface for that GUID.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), Guid("00175040-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    public interface IltmmConvertCtrl3 : IltmmConvertCtrl2
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        bool HasDialog([In] int Dialog);

        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDialog([In] int Dialog, [In] int hWnd);

        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartConvert();

        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StopConvert();

        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSource();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x19)]
        void ResetTarget();

        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IUnknown)]
        object GetSubObject([In] int ObjType);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1c)]
        void EditGraph();
    }

    /// <summary>
    /// Adds GetSubObjectDispatch after the eight members repeated from IltmmConvertCtrl3, so its
    /// slot comes after EditGraph's.
    /// </summary>
    [ComImport, Guid("0017504E-B1BA-11CE-ABC6-F5B2E79D9E3F"), TypeLibType((short) 0x1040)]
    public interface IltmmConvertCtrl4 : IltmmConvertCtrl3
    {
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasDialog([In] int Dialog);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void ShowDialog([In] int Dialog, [In] int hWnd);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        void StartConvert();

        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StopConvert();

        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSource();

        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetTarget();

        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IUnknown)]
        object GetSubObject([In] int ObjType);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1c)]
        void EditGraph();

        /// <summary>
        /// This is the first interface in the chain with the IDispatch-returning accessor at DispId
        /// 0x2a.
        /// </summary>
        [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IDispatch)]
        object GetSubObjectDispatch([In] int ObjType);
    }

    /// <summary>
    /// Adds the five settings-persistence methods (DispIds 50 to 0x36) after the members repeated
    /// from IltmmConvertCtrl4, keeping the earlier members in the same relative order.
    /// </summary>
    [ComImport, Guid("0017506C-B1BA-11CE-ABC6-F5B2E79D9E3F"), TypeLibType((short) 0x1040)]
    public interface IltmmConvertCtrl5 : IltmmConvertCtrl4
    {
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasDialog([In] int Dialog);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void ShowDialog([In] int Dialog, [In] int hWnd);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        void StartConvert();

        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StopConvert();

        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSource();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x19)]
        void ResetTarget();

        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IUnknown)]
        object GetSubObject([In] int ObjType);

        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EditGraph();

        [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IDispatch)]
        object GetSubObjectDispatch([In] int ObjType);

        /// <summary>
        /// Save and load come in stream and file forms; the stream forms take IUnknown objects and
        /// the file forms take BSTR paths.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(50)]
        void SaveSettingsToStream([In, MarshalAs(UnmanagedType.IUnknown)] object TargetStream, [In] int Flags);

        [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveSettingsToFile([In, MarshalAs(UnmanagedType.BStr)] string TargetFile, [In] int Flags);

        [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromStream([In, MarshalAs(UnmanagedType.IUnknown)] object sourcestream, [In] int Flags);

        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromFile([In, MarshalAs(UnmanagedType.BStr)] string sourcefile, [In] int Flags);

        /// <summary>
        /// This is the first interface in the chain where this settings check is available.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x36)]
        bool CanSaveObjectSettings([In] int Flags);
    }

    /// <summary>
    /// Declares the same member list and DispIds as IltmmConvertCtrl5 with a new IID. Code that
    /// uses only these members works through either interface.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), Guid("00175086-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    public interface IltmmConvertCtrl6 : IltmmConvertCtrl5
    {
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasDialog([In] int Dialog);

        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDialog([In] int Dialog, [In] int hWnd);

        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartConvert();

        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StopConvert();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x18)]
        void ResetSource();

        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetTarget();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1b)][return: MarshalAs(UnmanagedType.IUnknown)]
        object GetSubObject([In] int ObjType);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1c)]
        void EditGraph();

        [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IDispatch)]
        object GetSubObjectDispatch([In] int ObjType);

        /// <summary>
        /// Attribute order differs from the base declarations, but DispId 50 and the slot order
        /// match IltmmConvertCtrl5.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(50)]
        void SaveSettingsToStream([In, MarshalAs(UnmanagedType.IUnknown)] object TargetStream, [In] int Flags);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x33)]
        void SaveSettingsToFile([In, MarshalAs(UnmanagedType.BStr)] string TargetFile, [In] int Flags);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x34)]
        void LoadSettingsFromStream([In, MarshalAs(UnmanagedType.IUnknown)] object sourcestream, [In] int Flags);

        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromFile([In, MarshalAs(UnmanagedType.BStr)] string sourcefile, [In] int Flags);

        [DispId(0x36), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CanSaveObjectSettings([In] int Flags);
    }

    /// <summary>
    /// Repeats IltmmConvertCtrl6's member list and DispIds under its own IID.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), Guid("00175090-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    public interface IltmmConvertCtrl7 : IltmmConvertCtrl6
    {
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasDialog([In] int Dialog);

        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDialog([In] int Dialog, [In] int hWnd);

        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartConvert();

        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StopConvert();

        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetSource();

        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetTarget();

        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IUnknown)]
        object GetSubObject([In] int ObjType);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1c)]
        void EditGraph();

        [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.IDispatch)]
        object GetSubObjectDispatch([In] int ObjType);

        /// <summary>
        /// The settings methods keep DispIds 50 to 0x36 here, the same values IltmmConvertCtrl14
        /// uses, so late-bound settings calls behave the same across these interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(50)]
        void SaveSettingsToStream([In, MarshalAs(UnmanagedType.IUnknown)] object TargetStream, [In] int Flags);

        [DispId(0x33), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveSettingsToFile([In, MarshalAs(UnmanagedType.BStr)] string TargetFile, [In] int Flags);

        [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromStream([In, MarshalAs(UnmanagedType.IUnknown)] object sourcestream, [In] int Flags);

        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadSettingsFromFile([In, MarshalAs(UnmanagedType.BStr)] string sourcefile, [In] int Flags);

        /// <summary>
        /// This is the last member declared in this interface, so new members placed below it would
        /// take the slots that follow it.
        /// </summary>
        [DispId(0x36), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool CanSaveObjectSettings([In] int Flags);
    }
}
