/*
 * Declares COM interop types for a media component. Each interface carrying [CoClass] is paired
 * with a [ComImport] class, so C# code can write new ltmmProcessor() and the runtime creates the
 * COM object, using the class's GUID as its CLSID. The extern InternalCall methods have no managed
 * body; calls are forwarded to the COM object, with strings marshaled as BSTRs and objects as
 * interface pointers. A failing HRESULT from such a call reaches managed code as an exception.
 * Several methods take plain int codes, so callers cast the enums declared here to int.
 */
namespace LTMMLib
{
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

/// <summary>
/// The same GUID also marks ltmmProcessorClass, serving as the interface ID here and as the CLSID
/// there. TypeLibType(2) is the FCanCreate flag.
/// </summary>
[Guid("00175027-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[TypeLibType(2)]
[ComImport]
[CoClass(typeof(ltmmProcessorClass))]
public interface ltmmProcessor : IltmmProcessor
{
}

/// <summary>
/// Member values are fixed by the COM component, not by C#, so renumbering or reordering members
/// changes what reaches it.
/// </summary>
public enum ltmmProcessorType
{
    ltmmProcessorType_Internal_Video = 0,
    ltmmProcessorType_Internal_Audio = 1,
    ltmmProcessorType_External_Audio = 2,
    ltmmProcessorType_External_Video = 3,
    ltmmProcessorType_LEAD_Video = 4,
    ltmmProcessorType_LEAD_Audio = 5
}

/// <summary>
/// ClassInterfaceType.None generates no class interface, so COM and late-bound clients reach the
/// object only through the listed interfaces, including the wrapped-object pair from
/// IltmmObjectWrapper.
/// </summary>
[Guid("00175027-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class ltmmProcessorClass : IltmmProcessor, ltmmProcessor, IltmmObjectWrapper
{
    /// <summary>
    /// The dialog arrives as int, so a caller passes
    /// (int)ltmmProcessor_Dlg.ltmmProcessor_Dlg_Properties, which is 0.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(3)]
    public virtual extern bool HasDialog([In] int Dialog);

    /// <summary>
    /// The owner window handle is a 32-bit int, so an IntPtr handle must be converted first;
    /// IntPtr.ToInt32 throws OverflowException if the value does not fit.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(4)]
    public virtual extern void ShowDialog([In] int Dialog, [In] int hWnd);

    /// <summary>
    /// Marshaled as IUnknown, so the result has no specific interface. Casting it to a COM
    /// interface performs a QueryInterface, and a failed cast throws InvalidCastException.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object GetWrappedObject();

    /// <summary>
    /// Any object is accepted as IUnknown; a managed object is handed over through a COM callable
    /// wrapper.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetWrappedObject([MarshalAs(UnmanagedType.IUnknown), In] object pObject);
}

public enum ltmmProcessor_Dlg
{
    ltmmProcessor_Dlg_Properties = 0
}

[Guid("00175028-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[TypeLibType(2)]
[ComImport]
[CoClass(typeof(ltmmProcessorsClass))]
public interface ltmmProcessors : IltmmProcessors
{
}

/// <summary>
/// Item returns an ltmmProcessor and Add accepts one, so processors move in and out of this
/// collection as COM interface pointers.
/// </summary>
[Guid("00175028-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class ltmmProcessorsClass : IltmmProcessors, ltmmProcessors
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmProcessor Item([In] int Index);

    /// <summary>
    /// The int returned is the same type that Item and Remove take as Index.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(4)]
    public virtual extern int Find([In, MarshalAs(UnmanagedType.BStr)] string Name);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(5)]
    public virtual extern void Refresh();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(6)]
    public virtual extern void Remove([In] int Index);

    /// <summary>
    /// The item comes first and the Index second, and both are In-only, so nothing is written back
    /// to the caller.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(7)]
    public virtual extern void Add([MarshalAs(UnmanagedType.Interface), In] ltmmProcessor Item, [In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(8)]
    public virtual extern void RemoveAll();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(9)]
    public virtual extern void RegisterExternalProcessor([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] bool fRegister);
}

/// <summary>
/// The interface has no members and no base interface, so code holding an ltmmRenderers cannot call
/// Item, Find or Refresh until it casts to ltmmRenderersClass. DefaultMember marks Item as the
/// default for late-bound callers.
/// </summary>
[Guid("00175030-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
[CoClass(typeof(ltmmRenderersClass))]
[DefaultMember("Item")]
[TypeLibType(2)]
public interface ltmmRenderers
{
}

[ComImport]
[ClassInterface(ClassInterfaceType.None)]
[Guid("00175030-B1BA-11CE-ABC6-F5B2E79D9E3F")]
public class ltmmRenderersClass : IltmmRenderers, ltmmRenderers
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmRenderer Item([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(5)]
    public virtual extern int Find([In, MarshalAs(UnmanagedType.BStr)] string Name);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(6)]
    public virtual extern void Refresh();
}

/// <summary>
/// Its base IltmmRenderer declares nothing callable, so through this interface a renderer offers no
/// methods in C#.
/// </summary>
[Guid("0017502F-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
[CoClass(typeof(ltmmRendererClass))]
[TypeLibType(2)]
public interface ltmmRenderer : IltmmRenderer
{
}

[DefaultMember("Name")]
[TypeLibType(2)]
[Guid("0017502F-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
public interface IltmmRenderer
{
}

/// <summary>
/// The only members declared here are the wrapped-object pair, marshaled as IUnknown like those of
/// the other wrapper classes.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
[Guid("0017502F-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
public class ltmmRendererClass : IltmmRenderer, ltmmRenderer, IltmmObjectWrapper
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object GetWrappedObject();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetWrappedObject([MarshalAs(UnmanagedType.IUnknown), In] object pObject);
}

[Guid("00175029-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[CoClass(typeof(ltmmSampleSourceClass))]
[ComImport]
[TypeLibType(2)]
public interface ltmmSampleSource : IltmmSampleSource
{
}

/// <summary>
/// GetSampleBuffer returns the same ltmmMediaSample type that DeliverSample accepts, so a buffer
/// obtained here can be filled and handed back. Each of the three sample calls takes an int
/// TimeOut, whose unit the component defines.
/// </summary>
[Guid("00175029-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[TypeLibType(2)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class ltmmSampleSourceClass : IltmmSampleSource, ltmmSampleSource, IltmmObjectWrapper
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmMediaType GetMediaType();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    public virtual extern void SetMediaType([MarshalAs(UnmanagedType.Interface), In] ltmmMediaType MediaType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(3)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmMediaSample GetSampleBuffer([In] int TimeOut);

    /// <summary>
    /// TimeOut comes before the sample. The sample carries no [In], but an interface argument
    /// without out or ref is still marshaled in only.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(4)]
    public virtual extern void DeliverSample([In] int TimeOut, [MarshalAs(UnmanagedType.Interface)] ltmmMediaSample MediaSample);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(5)]
    public virtual extern void DeliverEndOfStream([In] int TimeOut);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object GetWrappedObject();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetWrappedObject([MarshalAs(UnmanagedType.IUnknown), In] object pObject);
}

[ComImport]
[TypeLibType(2)]
[Guid("0017502A-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[CoClass(typeof(ltmmSampleTargetClass))]
public interface ltmmSampleTarget : IltmmSampleTarget
{
}

/// <summary>
/// The accepted media type has a matching Set and Get, while GetConnectedMediaType has no setter.
/// GetSample returns ltmmMediaSample objects within lTimeout.
/// </summary>
[Guid("0017502A-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[TypeLibType(2)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class ltmmSampleTargetClass : IltmmSampleTarget, ltmmSampleTarget, IltmmObjectWrapper
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1)]
    public virtual extern void SetAcceptedMediaType([MarshalAs(UnmanagedType.Interface), In] ltmmMediaType pMediaType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmMediaType GetAcceptedMediaType();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(3)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmMediaType GetConnectedMediaType();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(4)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmMediaSample GetSample([In] int lTimeout);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object GetWrappedObject();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetWrappedObject([MarshalAs(UnmanagedType.IUnknown), In] object pObject);
}

/// <summary>
/// With no InterfaceType attribute, a ComImport interface is treated as dual. The declaration order
/// of these methods therefore fixes their vtable slots, and reordering them breaks early-bound
/// calls. Support is passed as int and Key as a BSTR.
/// </summary>
[ComImport]
[TypeLibType(2)]
[DefaultMember("IsSupportLocked")]
[Guid("001750A1-B1BA-11CE-ABC6-F5B2E79D9E3F")]
public interface IltmmSupportManager
{
    [DispId(1)]
    bool IsSupportLocked([In] int Support);

    [DispId(2)]
    void UnlockSupport([In] int Support, [In, MarshalAs(UnmanagedType.BStr)] string Key);
}

/// <summary>
/// The two externs use the same DispIds, 1 and 2, as IltmmSupportManager, so late-bound and
/// early-bound calls reach the same members.
/// </summary>
[ComImport]
[ClassInterface(ClassInterfaceType.None)]
[Guid("001750A1-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[TypeLibType(2)]
public class ltmmSupportManagerClass : IltmmSupportManager, ltmmSupportManager
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1)]
    public virtual extern bool IsSupportLocked([In] int Support);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    public virtual extern void UnlockSupport([In] int Support, [In, MarshalAs(UnmanagedType.BStr)] string Key);
}

/// <summary>
/// None is -1, which keeps it apart from the two tap points numbered from 0.
/// </summary>
public enum ltmmPlay_StillTap
{
    ltmmPlay_StillTap_None = -1,
    ltmmPlay_StillTap_Source = 0,
    ltmmPlay_StillTap_Processors = 1
}

public enum ltmmPlay_StillFormat
{
    ltmmPlay_StillFormat_BMP = 0,
    ltmmPlay_StillFormat_CMP = 1,
    ltmmPlay_StillFormat_JPEG444 = 2,
    ltmmPlay_StillFormat_JPEG422 = 3,
    ltmmPlay_StillFormat_JPEG411 = 4,
    ltmmPlay_StillFormat_PSPTHM = 5
}

/// <summary>
/// The states are numbered NotReady, Stopped, Paused, Running. A comparison such as state &gt;=
/// ltmmPlay_State_Stopped therefore separates NotReady from the other three.
/// </summary>
public enum ltmmPlay_State
{
    ltmmPlay_State_NotReady = 0,
    ltmmPlay_State_Stopped = 1,
    ltmmPlay_State_Paused = 2,
    ltmmPlay_State_Running = 3
}

/// <summary>
/// None is 0, the default value of any enum, so an uninitialized field of this type reads as None.
/// </summary>
public enum ltmmPlay_Source
{
    ltmmPlay_Source_None = 0,
    ltmmPlay_Source_File = 1,
    ltmmPlay_Source_HGlobal = 2,
    ltmmPlay_Source_Array = 3,
    ltmmPlay_Source_Object = 4,
    ltmmPlay_Source_Stream = 5
}

/// <summary>
/// The values are powers of two, so they combine as a bit mask: Audio | Video is 3, and (mask &amp;
/// ltmmPlay_Stream_CC) != 0 tests one stream. Without [Flags], ToString on a combination prints the
/// number, such as "3".
/// </summary>
public enum ltmmPlay_Stream
{
    ltmmPlay_Stream_Audio = 1,
    ltmmPlay_Stream_Video = 2,
    ltmmPlay_Stream_CC = 4,
    ltmmPlay_Stream_Midi = 8,
    ltmmPlay_Stream_Other = 16,
    ltmmPlay_Stream_KLV = 32
}

/// <summary>
/// Group values are masks over the single bits. Processors 15 (0xF) covers 1 and 2; Compressors 240
/// (0xF0) covers 16 and 32; Devices 3840 (0xF00) covers 256, 512 and 1024; Controls 61440 (0xF000)
/// covers 4096. All is 16777215 (0xFFFFFF), the low 24 bits. Flags is -16777216, which is
/// 0xFF000000 as a signed int, the high 8 bits. Rewind 16777216 (0x1000000) therefore lies inside
/// Flags and outside All.
/// </summary>
public enum ltmmPlay_Settings
{
    ltmmPlay_Settings_AudioProcessors = 1,
    ltmmPlay_Settings_VideoProcessors = 2,
    ltmmPlay_Settings_Processors = 15,
    ltmmPlay_Settings_AudioCompressors = 16,
    ltmmPlay_Settings_VideoCompressors = 32,
    ltmmPlay_Settings_Compressors = 240,
    ltmmPlay_Settings_AudioDevices = 256,
    ltmmPlay_Settings_VideoDevices = 512,
    ltmmPlay_Settings_MidiDevices = 1024,
    ltmmPlay_Settings_Devices = 3840,
    ltmmPlay_Settings_MiscControls = 4096,
    ltmmPlay_Settings_Controls = 61440,
    ltmmPlay_Settings_All = 16777215,
    ltmmPlay_Settings_Rewind = 16777216,
    ltmmPlay_Settings_Flags = -16777216
}

/// <summary>
/// Nine contiguous codes from -9 to -1, so the enum default 0 matches no member.
/// </summary>
public enum ltmmStillQuality
{
    ltmmStillQuality_MC = -9,
    ltmmStillQuality_MCQ = -8,
    ltmmStillQuality_SQT = -7,
    ltmmStillQuality_SQS = -6,
    ltmmStillQuality_QS = -5,
    ltmmStillQuality_QMS = -4,
    ltmmStillQuality_QFS = -3,
    ltmmStillQuality_PQ2 = -2,
    ltmmStillQuality_PQ1 = -1
}

[TypeLibType(2)]
[ComImport]
[Guid("00175047-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[CoClass(typeof(ltmmTargetDeviceClass))]
public interface ltmmTargetDevice : IltmmTargetDevice
{
}

[ComImport]
[TypeLibType(2)]
[DefaultMember("Name")]
[Guid("00175047-B1BA-11CE-ABC6-F5B2E79D9E3F")]
public interface IltmmTargetDevice
{
}

[ClassInterface(ClassInterfaceType.None)]
[Guid("00175047-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
public class ltmmTargetDeviceClass : IltmmTargetDevice, ltmmTargetDevice, IltmmObjectWrapper
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object GetWrappedObject();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetWrappedObject([MarshalAs(UnmanagedType.IUnknown), In] object pObject);
}

/// <summary>
/// LCIDConversion(2) tells the marshaler that the unmanaged method also takes a locale ID at the
/// given argument position. The runtime fills that argument in, so callers pass only Index or Name.
/// </summary>
[TypeLibType(2)]
[Guid("00175048-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[DefaultMember("Item")]
[ComImport]
public interface IltmmTargetDevices
{
    [DispId(2)]
    [LCIDConversion(2)]
    ltmmTargetDevice Item([In] int Index);

    [LCIDConversion(2)]
    [DispId(5)]
    int Find([In, MarshalAs(UnmanagedType.BStr)] string Name);

    [LCIDConversion(2)]
    [DispId(6)]
    void Refresh();
}

/// <summary>
/// DispIds 2, 5 and 6 match IltmmTargetDevices and the same numbering used by ltmmRenderersClass.
/// </summary>
[Guid("00175048-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class ltmmTargetDevicesClass : IltmmTargetDevices, ltmmTargetDevices
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmTargetDevice Item([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(5)]
    public virtual extern int Find([In, MarshalAs(UnmanagedType.BStr)] string Name);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(6)]
    public virtual extern void Refresh();
}

[TypeLibType(2)]
[CoClass(typeof(ltmmStreamMonikerClass))]
[Guid("00175059-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
public interface ltmmStreamMoniker : IltmmStreamMoniker
{
}

/// <summary>
/// Neither method has a DispId, so early-bound calls go through the vtable, with SetStream in the
/// slot before GetStream; their declared order must stay as it is.
/// </summary>
[TypeLibType(2)]
[Guid("00175059-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
public interface IltmmStreamMoniker
{
    /// <summary>
    /// The argument is the ComTypes IStream interface, so a managed Stream must first be wrapped in
    /// an object that implements it.
    /// </summary>
    void SetStream([MarshalAs(UnmanagedType.Interface), In] IStream pStream);

    /// <summary>
    /// The stream comes back through an out parameter instead of a return value, and the runtime
    /// wraps the returned pointer in a runtime callable wrapper.
    /// </summary>
    void GetStream([MarshalAs(UnmanagedType.Interface)] out IStream ppStream);
}

[Guid("00175059-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(2)]
[ComImport]
public class ltmmStreamMonikerClass : IltmmStreamMoniker, ltmmStreamMoniker
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetStream([MarshalAs(UnmanagedType.Interface), In] IStream pStream);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetStream([MarshalAs(UnmanagedType.Interface)] out IStream ppStream);
}

public enum ltmmSizeMode
{
    ltmmFit = 0,
    ltmmStretch = 1,
    ltmmNormal = 2,
    ltmmThreeQuarter = 3,
    ltmmHalf = 4,
    ltmmDouble = 5
}

/// <summary>
/// ltmmUser is 0, so a default-initialized value selects it.
/// </summary>
public enum ltmmScaleMode
{
    ltmmUser = 0,
    ltmmTwips = 1,
    ltmmPoints = 2,
    ltmmPixels = 3,
    ltmmCharacters = 4,
    ltmmInches = 5,
    ltmmMillimeters = 6,
    ltmmCentimeters = 7
}

/// <summary>
/// The six values match ltmmPlay_Stream member for member, so a mask built from either enum
/// converts to the other by casting through int.
/// </summary>
public enum ltmmTargetFormat_Stream
{
    ltmmTargetFormat_Stream_Audio = 1,
    ltmmTargetFormat_Stream_Video = 2,
    ltmmTargetFormat_Stream_CC = 4,
    ltmmTargetFormat_Stream_Midi = 8,
    ltmmTargetFormat_Stream_Other = 16,
    ltmmTargetFormat_Stream_KLV = 32
}

/// <summary>
/// Three states rather than a bool; IsValidCompressor returns an int that can be compared with
/// these values.
/// </summary>
public enum ltmmTargetFormat_Compressor
{
    ltmmTargetFormat_Compressor_Invalid = 0,
    ltmmTargetFormat_Compressor_Indeterminate = 1,
    ltmmTargetFormat_Compressor_Valid = 2
}

public enum ltmmTargetFormat_Object
{
    ltmmTargetFormat_Object_Mux = 0,
    ltmmTargetFormat_Object_Sink = 1,
    ltmmTargetFormat_Object_VideoCompressor = 2,
    ltmmTargetFormat_Object_AudioCompressor = 3,
    ltmmTargetFormat_Object_AVMux = 4
}

/// <summary>
/// ltmmTargetFormat_Object and this enum number the same five names 0 to 4 in the same order; for
/// example, VideoCompressor is 2 in both. GetCacheObject takes the former as ObjType, and
/// HasCacheDialog and ShowCacheDialog take this one as Dialog, both cast to int.
/// </summary>
public enum ltmmTargetFormat_Dlg
{
    ltmmTargetFormat_Dlg_Mux = 0,
    ltmmTargetFormat_Dlg_Sink = 1,
    ltmmTargetFormat_Dlg_VideoCompressor = 2,
    ltmmTargetFormat_Dlg_AudioCompressor = 3,
    ltmmTargetFormat_Dlg_AVMux = 4
}

/// <summary>
/// Unlike ltmmProcessorsClass.Add, Add here takes a Name string rather than an object, together
/// with the Index. Every method carries LCIDConversion(2).
/// </summary>
[DefaultMember("Item")]
[TypeLibType(2)]
[ComImport]
[Guid("00175042-B1BA-11CE-ABC6-F5B2E79D9E3F")]
public interface IltmmTargetFormats
{
    [DispId(2)]
    [LCIDConversion(2)]
    ltmmTargetFormat Item([In] int Index);

    [LCIDConversion(2)]
    [DispId(5)]
    int Find([In, MarshalAs(UnmanagedType.BStr)] string Name);

    [DispId(6)]
    [LCIDConversion(2)]
    void Remove([In] int Index);

    [LCIDConversion(2)]
    [DispId(7)]
    void Add([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int Index);

    [DispId(8)]
    [LCIDConversion(2)]
    void RemoveAll();
}

[Guid("00175042-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
[ClassInterface(ClassInterfaceType.None)]
public class ltmmTargetFormatsClass : IltmmTargetFormats, ltmmTargetFormats
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(2)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ltmmTargetFormat Item([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(5)]
    public virtual extern int Find([In, MarshalAs(UnmanagedType.BStr)] string Name);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(6)]
    public virtual extern void Remove([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(7)]
    public virtual extern void Add([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(8)]
    public virtual extern void RemoveAll();
}

[TypeLibType(2)]
[Guid("0017502C-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[CoClass(typeof(ltmmTargetFormatClass))]
[ComImport]
public interface ltmmTargetFormat : IltmmTargetFormat
{
}

[TypeLibType(2)]
[ComImport]
[Guid("0017502C-B1BA-11CE-ABC6-F5B2E79D9E3F")]
public interface IltmmTargetFormat
{
    [DispId(11)]
    [LCIDConversion(2)]
    int IsValidCompressor([In, MarshalAs(UnmanagedType.BStr)] string Name);

    /// <summary>
    /// GetCacheObject and GetCacheObjectDispatch take the same ObjType but marshal the result
    /// differently: this one as IUnknown, the other as IDispatch, which late-bound callers such as
    /// dynamic can invoke by name.
    /// </summary>
    [MethodImpl]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    [LCIDConversion(2)]
    [DispId(15)]
    object GetCacheObject([In] int ObjType);

    [return: MarshalAs(UnmanagedType.IDispatch)]
    [DispId(16)]
    [LCIDConversion(2)]
    [MethodImpl]
    object GetCacheObjectDispatch([In] int ObjType);

    [DispId(17)]
    [MethodImpl]
    [LCIDConversion(2)]
    bool HasCacheDialog([In] int Dialog);

    [MethodImpl]
    [DispId(18)]
    [LCIDConversion(2)]
    void ShowCacheDialog([In] int Dialog, [In] int hWnd);
}

/// <summary>
/// This class's GUID, used as the CLSID when new ltmmTargetFormat() runs through CoClass, differs
/// from the interface GUID. In every other interface and class pair in this namespace, the two
/// share one GUID.
/// </summary>
[Guid("00175041-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class ltmmTargetFormatClass : IltmmTargetFormat, ltmmTargetFormat
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(11)]
    public virtual extern int IsValidCompressor([In, MarshalAs(UnmanagedType.BStr)] string Name);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(15)]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object GetCacheObject([In] int ObjType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [DispId(16)]
    public virtual extern object GetCacheObjectDispatch([In] int ObjType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(17)]
    public virtual extern bool HasCacheDialog([In] int Dialog);

    /// <summary>
    /// The window handle follows the same 32-bit int convention as ltmmProcessorClass.ShowDialog.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(18)]
    public virtual extern void ShowCacheDialog([In] int Dialog, [In] int hWnd);
}

[ComImport]
[Guid("00175042-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[CoClass(typeof(ltmmTargetFormatsClass))]
[TypeLibType(2)]
public interface ltmmTargetFormats : IltmmTargetFormats
{
}

/// <summary>
/// DEFAULT is 0, and the other modes are single bits 1, 2, 4 and 8, so TV | FM_RADIO is 3.
/// </summary>
public enum ltmmTunerModeType
{
    ltmmTUNER_MODE_DEFAULT = 0,
    ltmmTUNER_MODE_TV = 1,
    ltmmTUNER_MODE_FM_RADIO = 2,
    ltmmTUNER_MODE_AM_RADIO = 4,
    ltmmTUNER_MODE_DSS = 8
}

/// <summary>
/// Both values are negative. SetChannel takes its sub-channels as int, so callers cast these; for
/// example, (int)ltmmTUNER_SUBCHAN_DEFAULT passes -1.
/// </summary>
public enum ltmmTunerSubChannel
{
    ltmmTUNER_SUBCHAN_NO_TUNE = -2,
    ltmmTUNER_SUBCHAN_DEFAULT = -1
}

public enum ltmmTunerInputType
{
    ltmmTunerInputCable = 0,
    ltmmTunerInputAntenna = 1
}

/// <summary>
/// The codes are -1, 0 and 1, so a test such as value &gt; 0 matches only SIGNALPRESENT.
/// </summary>
public enum ltmmTunerSignalStrength
{
    ltmmTUNER_HASNOSIGNALSTRENGTH = -1,
    ltmmTUNER_NOSIGNAL = 0,
    ltmmTUNER_SIGNALPRESENT = 1
}

[ComImport]
[Guid("00175057-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[CoClass(typeof(ltmmTVTunerClass))]
[TypeLibType(2)]
public interface ltmmTVTuner : IltmmTVTuner
{
}

[DefaultMember("Name")]
[Guid("00175057-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ComImport]
[TypeLibType(2)]
public interface IltmmTVTuner
{
    [LCIDConversion(2)]
    [DispId(1)]
    void SetChannel([In] int Channel, [In] int VideoSubChannel, [In] int AudioSubChannel);

    [LCIDConversion(2)]
    [DispId(9)]
    void Logon([In] int hCurrentUser);

    [DispId(10)]
    [LCIDConversion(2)]
    void Logout();

    [DispId(16)]
    [LCIDConversion(2)]
    int AutoTune([In] int Channel);

    [DispId(17)]
    [LCIDConversion(2)]
    void StoreAutoTune();

    /// <summary>
    /// InputType is an int, so a caller passes a cast ltmmTunerInputType; for example,
    /// (int)ltmmTunerInputAntenna is 1 and Cable is 0.
    /// </summary>
    [LCIDConversion(2)]
    [DispId(19)]
    void SetInputType([In] int Index, [In] int InputType);

    [DispId(20)]
    [LCIDConversion(2)]
    int GetInputType([In] int Index);

    [DispId(25)]
    [LCIDConversion(2)]
    int VideoSubChannelValue([In] int Index);

    [LCIDConversion(2)]
    [DispId(27)]
    int AudioSubChannelValue([In] int Index);

    /// <summary>
    /// The marshaler converts the returned BSTR to a managed string and frees the native copy.
    /// </summary>
    [DispId(28)]
    [LCIDConversion(2)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string ChannelInformation([In] int Type, [In] int Index);
}

/// <summary>
/// Alongside the tuner methods it implements the wrapped-object pair, as do the processor,
/// renderer, sample source, sample target and target device classes.
/// </summary>
[Guid("00175057-B1BA-11CE-ABC6-F5B2E79D9E3F")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public class ltmmTVTunerClass : IltmmTVTuner, ltmmTVTuner, IltmmObjectWrapper
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1)]
    public virtual extern void SetChannel([In] int Channel, [In] int VideoSubChannel, [In] int AudioSubChannel);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(9)]
    public virtual extern void Logon([In] int hCurrentUser);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(10)]
    public virtual extern void Logout();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(16)]
    public virtual extern int AutoTune([In] int Channel);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(17)]
    public virtual extern void StoreAutoTune();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(19)]
    public virtual extern void SetInputType([In] int Index, [In] int InputType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(20)]
    public virtual extern int GetInputType([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(25)]
    public virtual extern int VideoSubChannelValue([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(27)]
    public virtual extern int AudioSubChannelValue([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(28)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string ChannelInformation([In] int Type, [In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object GetWrappedObject();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetWrappedObject([MarshalAs(UnmanagedType.IUnknown), In] object pObject);
}
}
