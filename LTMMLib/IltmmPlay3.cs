/*
 * Adds two still-frame captures to the second play interface, GetStillPicture and GetStillDIB, and
 * each takes a TimeOut int. The 19 inherited methods are declared again with new, in the same
 * order, so the vtable layout of IltmmPlay2 is kept. With that layout the two additions fall into
 * slots 26 and 27. Because GetStillPicture returns a stdole type, the project must reference the
 * stdole interop assembly. The Guid differs from those of the base interfaces, so casting a player
 * object to this interface succeeds only if the native object answers a query for this Guid.
 */
namespace LTMMLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("0017503B-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [TypeLibType(((short)(4160)))]
    public interface IltmmPlay3 : IltmmPlay2 {
        
        /// <summary>
        /// This redeclaration, like every new member down to EditGraph, exists only to fill the
        /// inherited slots 7 to 25 in the right order. Its DispId must stay equal to the base's
        /// DispId so that late-bound callers resolve to the same member.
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
        
        /// <summary>
        /// The returned interface pointer is wrapped as stdole.IPictureDisp. ComAliasName only
        /// records the type-library alias for tools and changes nothing in how the value is
        /// marshaled.
        /// </summary>
        [DispId(63)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        stdole.IPictureDisp GetStillPicture([In()] int TimeOut);
        
        /// <summary>
        /// The int result is passed back unchanged with no marshaling. TimeOut is likewise a plain
        /// int, and the unit it is measured in is not visible here.
        /// </summary>
        [DispId(64)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetStillDIB([In()] int TimeOut);
    }
}
