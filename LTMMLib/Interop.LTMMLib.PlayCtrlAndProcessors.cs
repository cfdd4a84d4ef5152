#pragma warning disable CS1591

namespace LTMMLib
{
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// TypeLibType 4160 is 4096 + 64, the FDispatchable and FDual flags. With no InterfaceType
    /// attribute, the runtime treats the interface as dual, so its vtable has the three IUnknown
    /// and four IDispatch slots first, then the members declared in this body in source order.
    /// Inherited IltmmPlayCtrl6 members add no slots here, so inserting, deleting or reordering a
    /// declaration shifts every later slot and sends calls to the wrong native method.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("00175092-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmPlayCtrl7 : LTMMLib.IltmmPlayCtrl6
    {
        
        /// <summary>
        /// DispId -522 is the standard stock dispatch id for the mouse icon property. The picture
        /// goes in as a stdole IPictureDisp interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-522)]
        void let_MouseIcon([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
        
        /// <summary>
        /// None of these methods uses PreserveSig. A failing HRESULT from the native side is raised
        /// as a managed exception, so Run, Pause and Stop report errors by throwing rather than
        /// through a return value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void Run();
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Pause();
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void Stop();
        
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        void NextFrame();
        
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        void PreviousFrame();
        
        /// <summary>
        /// The int return is the native method's retval output, not the HRESULT, which the runtime
        /// consumes. Mask goes in by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        int CheckSeekingCapabilities([System.Runtime.InteropServices.InAttribute()] int Mask);
        
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        void SeekSelectionStart();
        
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        void SeekSelectionEnd();
        
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        void MarkSelectionStart();
        
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        void MarkSelectionEnd();
        
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        void SeekStart();
        
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        void SeekEnd();
        
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        void ToggleFullScreenMode();
        
        /// <summary>
        /// Bool results on COM interop interfaces default to VARIANT_BOOL marshaling, so native -1
        /// and 0 arrive as true and false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        bool HasDialog([System.Runtime.InteropServices.InAttribute()] int Dialog);
        
        /// <summary>
        /// Takes the same int Dialog selector as HasDialog. The window handle travels as a 32-bit
        /// int, so an IntPtr handle has to be converted before the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        void ShowDialog([System.Runtime.InteropServices.InAttribute()] int Dialog, [System.Runtime.InteropServices.InAttribute()] int hWnd);
        
        [System.Runtime.InteropServices.DispIdAttribute(56)]
        void ResetSource();
        
        /// <summary>
        /// The result is marshaled as a plain IUnknown-based object, so the caller casts it to the
        /// interface it expects. GetSubObjectDispatch takes the same ObjType but marshals its
        /// result as IDispatch for late-bound use.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(64)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        object GetSubObject([System.Runtime.InteropServices.InAttribute()] int ObjType);
        
        [System.Runtime.InteropServices.DispIdAttribute(65)]
        void EditGraph();
        
        /// <summary>
        /// The result comes back wrapped as an IPictureDisp. TimeOut is passed straight through, as
        /// it is for GetStillDIB, SaveStillDIB and SaveStillBitmap.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(66)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("stdole.IPictureDisp")]
        stdole.IPictureDisp GetStillPicture([System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        /// <summary>
        /// Returns a bare int rather than an object, so the runtime does no lifetime management for
        /// whatever value the native side hands back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(67)]
        int GetStillDIB([System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        [System.Runtime.InteropServices.DispIdAttribute(71)]
        void ToggleCloseCaptioning();
        
        [System.Runtime.InteropServices.DispIdAttribute(78)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object GetSubObjectDispatch([System.Runtime.InteropServices.InAttribute()] int ObjType);
        
        [System.Runtime.InteropServices.DispIdAttribute(81)]
        void SetVideoWindowPos([System.Runtime.InteropServices.InAttribute()] float Left, [System.Runtime.InteropServices.InAttribute()] float Top, [System.Runtime.InteropServices.InAttribute()] float Width, [System.Runtime.InteropServices.InAttribute()] float Height);
        
        /// <summary>
        /// Rate crosses as an 8-byte double, and the answer is converted from VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(83)]
        bool IsRateSupported([System.Runtime.InteropServices.InAttribute()] double Rate);
        
        /// <summary>
        /// FileName is marshaled as a BSTR. The runtime allocates a copy for the call and frees it
        /// afterwards, and a null string arrives as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(84)]
        void SaveStillDIB([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        /// <summary>
        /// The arguments go in exactly this order: FileName, Format, Quality, Flags, TimeOut. The
        /// four trailing values are all int, so swapping two of them still compiles and only
        /// misbehaves at run time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(87)]
        void SaveStillBitmap([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int Format, [System.Runtime.InteropServices.InAttribute()] int Quality, [System.Runtime.InteropServices.InAttribute()] int Flags, [System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        /// <summary>
        /// TargetStream is typed object but marshaled as IUnknown, so the compiler accepts any
        /// object. Any narrowing to a stream interface is left to the callee.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(88)]
        void SaveSettingsToStream([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object TargetStream, [System.Runtime.InteropServices.InAttribute()] int Flags);
        
        /// <summary>
        /// Pairs with LoadSettingsFromFile, as SaveSettingsToStream pairs with
        /// LoadSettingsFromStream. Each takes an int Flags, as CanSaveObjectSettings does.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(89)]
        void SaveSettingsToFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string TargetFile, [System.Runtime.InteropServices.InAttribute()] int Flags);
        
        [System.Runtime.InteropServices.DispIdAttribute(90)]
        void LoadSettingsFromStream([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object sourcestream, [System.Runtime.InteropServices.InAttribute()] int Flags);
        
        [System.Runtime.InteropServices.DispIdAttribute(91)]
        void LoadSettingsFromFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string sourcefile, [System.Runtime.InteropServices.InAttribute()] int Flags);
        
        [System.Runtime.InteropServices.DispIdAttribute(92)]
        bool CanSaveObjectSettings([System.Runtime.InteropServices.InAttribute()] int Flags);
    }
    
    /// <summary>
    /// Repeats every IltmmPlayCtrl7 member with the same signatures, DispIds and order, and adds
    /// none, because a ComImport interface's vtable is built only from its own declarations. The
    /// repeated members hide the inherited ones, so a call through an IltmmPlayCtrl8 reference uses
    /// these slots. Its own GUID makes the runtime query the native object for this interface
    /// separately.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("001750B2-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmPlayCtrl8 : LTMMLib.IltmmPlayCtrl7
    {
        
        /// <summary>
        /// This copy's declaration order sets the slot order for IltmmPlayCtrl8 independently of
        /// IltmmPlayCtrl7. An edit made to one copy and not the other leaves the two interfaces
        /// with different layouts.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-522)]
        void let_MouseIcon([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);
        
        /// <summary>
        /// Run, Pause and Stop keep DispIds 2, 3 and 4, as in IltmmPlayCtrl7, so late-bound callers
        /// use one id per operation across both interfaces.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void Run();
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Pause();
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void Stop();
        
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        void NextFrame();
        
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        void PreviousFrame();
        
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        int CheckSeekingCapabilities([System.Runtime.InteropServices.InAttribute()] int Mask);
        
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        void SeekSelectionStart();
        
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        void SeekSelectionEnd();
        
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        void MarkSelectionStart();
        
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        void MarkSelectionEnd();
        
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        void SeekStart();
        
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        void SeekEnd();
        
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        void ToggleFullScreenMode();
        
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        bool HasDialog([System.Runtime.InteropServices.InAttribute()] int Dialog);
        
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        void ShowDialog([System.Runtime.InteropServices.InAttribute()] int Dialog, [System.Runtime.InteropServices.InAttribute()] int hWnd);
        
        [System.Runtime.InteropServices.DispIdAttribute(56)]
        void ResetSource();
        
        [System.Runtime.InteropServices.DispIdAttribute(64)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        object GetSubObject([System.Runtime.InteropServices.InAttribute()] int ObjType);
        
        [System.Runtime.InteropServices.DispIdAttribute(65)]
        void EditGraph();
        
        [System.Runtime.InteropServices.DispIdAttribute(66)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("stdole.IPictureDisp")]
        stdole.IPictureDisp GetStillPicture([System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        [System.Runtime.InteropServices.DispIdAttribute(67)]
        int GetStillDIB([System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        [System.Runtime.InteropServices.DispIdAttribute(71)]
        void ToggleCloseCaptioning();
        
        [System.Runtime.InteropServices.DispIdAttribute(78)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object GetSubObjectDispatch([System.Runtime.InteropServices.InAttribute()] int ObjType);
        
        [System.Runtime.InteropServices.DispIdAttribute(81)]
        void SetVideoWindowPos([System.Runtime.InteropServices.InAttribute()] float Left, [System.Runtime.InteropServices.InAttribute()] float Top, [System.Runtime.InteropServices.InAttribute()] float Width, [System.Runtime.InteropServices.InAttribute()] float Height);
        
        [System.Runtime.InteropServices.DispIdAttribute(83)]
        bool IsRateSupported([System.Runtime.InteropServices.InAttribute()] double Rate);
        
        [System.Runtime.InteropServices.DispIdAttribute(84)]
        void SaveStillDIB([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        /// <summary>
        /// The argument order and int types match the IltmmPlayCtrl7 declaration. The same
        /// positional care applies.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(87)]
        void SaveStillBitmap([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int Format, [System.Runtime.InteropServices.InAttribute()] int Quality, [System.Runtime.InteropServices.InAttribute()] int Flags, [System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        [System.Runtime.InteropServices.DispIdAttribute(88)]
        void SaveSettingsToStream([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object TargetStream, [System.Runtime.InteropServices.InAttribute()] int Flags);
        
        [System.Runtime.InteropServices.DispIdAttribute(89)]
        void SaveSettingsToFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string TargetFile, [System.Runtime.InteropServices.InAttribute()] int Flags);
        
        [System.Runtime.InteropServices.DispIdAttribute(90)]
        void LoadSettingsFromStream([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object sourcestream, [System.Runtime.InteropServices.InAttribute()] int Flags);
        
        [System.Runtime.InteropServices.DispIdAttribute(91)]
        void LoadSettingsFromFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string sourcefile, [System.Runtime.InteropServices.InAttribute()] int Flags);
        
        [System.Runtime.InteropServices.DispIdAttribute(92)]
        bool CanSaveObjectSettings([System.Runtime.InteropServices.InAttribute()] int Flags);
    }
    
    /// <summary>
    /// Redeclares the two IltmmProcessor1 methods in the same order with the same DispIds and adds
    /// nothing. Both interfaces therefore place HasDialog and ShowDialog in the same slot positions
    /// and differ only by GUID.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("00175075-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmProcessor : LTMMLib.IltmmProcessor1
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        bool HasDialog([System.Runtime.InteropServices.InAttribute()] int Dialog);
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void ShowDialog([System.Runtime.InteropServices.InAttribute()] int Dialog, [System.Runtime.InteropServices.InAttribute()] int hWnd);
    }
    
    /// <summary>
    /// Has no base interface. In this dual layout, HasDialog takes zero-based vtable slot 7 (after
    /// 3 IUnknown + 4 IDispatch slots) and ShowDialog takes slot 8.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("00175007-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmProcessor1
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        bool HasDialog([System.Runtime.InteropServices.InAttribute()] int Dialog);
        
        /// <summary>
        /// As in the play control interfaces, hWnd is an int here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void ShowDialog([System.Runtime.InteropServices.InAttribute()] int Dialog, [System.Runtime.InteropServices.InAttribute()] int hWnd);
    }
    
    /// <summary>
    /// Repeats the six IltmmProcessors1 members in the same order with the same DispIds, then
    /// appends RegisterExternalProcessor as its last slot. Appending rather than inserting keeps
    /// the first six slots where IltmmProcessors1 has them.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("001750BC-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmProcessors : LTMMLib.IltmmProcessors1
    {
        
        /// <summary>
        /// No bounds check exists on the managed side. Any range checking happens in the native
        /// collection, and a failing HRESULT from it arrives as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        LTMMLib.ltmmProcessor Item([System.Runtime.InteropServices.InAttribute()] int Index);
        
        /// <summary>
        /// Name crosses as a BSTR, and the int comes back as the native retval.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        int Find([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Refresh();
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void Remove([System.Runtime.InteropServices.InAttribute()] int Index);
        
        /// <summary>
        /// Item goes in as an interface pointer, followed by an int Index. The native collection
        /// can keep its own reference to the object after the call returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LTMMLib.ltmmProcessor Item, [System.Runtime.InteropServices.InAttribute()] int Index);
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void RemoveAll();
        
        /// <summary>
        /// Name goes as a BSTR and fRegister as a VARIANT_BOOL. This method exists only on
        /// IltmmProcessors, so code holding an IltmmProcessors1 reference cannot reach it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void RegisterExternalProcessor([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.InAttribute()] bool fRegister);
    }
    
    /// <summary>
    /// Six members with no base interface. Item takes zero-based slot 7 and the rest follow one
    /// each, ending with RemoveAll at slot 12.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("00175008-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmProcessors1
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        LTMMLib.ltmmProcessor Item([System.Runtime.InteropServices.InAttribute()] int Index);
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        int Find([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Refresh();
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void Remove([System.Runtime.InteropServices.InAttribute()] int Index);
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LTMMLib.ltmmProcessor Item, [System.Runtime.InteropServices.InAttribute()] int Index);
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void RemoveAll();
    }
    
    /// <summary>
    /// Exposes only Item, Find and Refresh and has no base interface, so its members occupy slots 7
    /// to 9. Its DispIds for Find and Refresh (5, 6) differ from the processor collections' (4, 5),
    /// so late-bound code cannot reuse one set of ids for both.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("0017502E-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmRenderers
    {
        
        /// <summary>
        /// Returns an ltmmRenderer wrapped by the runtime. As with the processor collections, any
        /// index checking is done natively.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        LTMMLib.ltmmRenderer Item([System.Runtime.InteropServices.InAttribute()] int Index);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        int Find([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void Refresh();
    }
    
    /// <summary>
    /// Lets the caller set or read a media type, obtain a sample buffer, deliver a sample and
    /// signal end of stream. The last three calls each take an int TimeOut.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("0017500D-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmSampleSource
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        LTMMLib.ltmmMediaType GetMediaType();
        
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void SetMediaType([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LTMMLib.ltmmMediaType MediaType);
        
        /// <summary>
        /// Returns the same ltmmMediaSample type that DeliverSample accepts, so a buffer obtained
        /// here can be passed straight back to DeliverSample.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        LTMMLib.ltmmMediaSample GetSampleBuffer([System.Runtime.InteropServices.InAttribute()] int TimeOut);
        
        /// <summary>
        /// TimeOut comes first and the sample second. MediaSample lacks InAttribute, but interface
        /// parameters passed by value marshal in-only by default, so the call behaves the same as
        /// with it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void DeliverSample([System.Runtime.InteropServices.InAttribute()] int TimeOut, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LTMMLib.ltmmMediaSample MediaSample);
        
        /// <summary>
        /// Takes only a TimeOut, and no sample travels with it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void DeliverEndOfStream([System.Runtime.InteropServices.InAttribute()] int TimeOut);
    }
    
    /// <summary>
    /// Stores an accepted media type through SetAcceptedMediaType, reads it back through
    /// GetAcceptedMediaType, and reads a separate connected type. GetSample retrieves samples under
    /// a timeout.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("0017500E-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IltmmSampleTarget
    {
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void SetAcceptedMediaType([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LTMMLib.ltmmMediaType pMediaType);
        
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        LTMMLib.ltmmMediaType GetAcceptedMediaType();
        
        /// <summary>
        /// Unlike GetAcceptedMediaType, this getter has no matching setter in the interface, so its
        /// value is produced by the native object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        LTMMLib.ltmmMediaType GetConnectedMediaType();
        
        /// <summary>
        /// The timeout parameter is named lTimeout here, unlike TimeOut elsewhere. COM binds by
        /// position and type, so the name difference has no effect on the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        LTMMLib.ltmmMediaSample GetSample([System.Runtime.InteropServices.InAttribute()] int lTimeout);
    }
}
#pragma warning restore CS1591
