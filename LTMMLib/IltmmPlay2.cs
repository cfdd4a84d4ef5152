/*
 * Extends the first play interface with two members, GetSubObject and EditGraph. COM interop does
 * not place inherited methods in the vtable of a derived ComImport interface, so all 17 base
 * methods are declared again with new, in the same order and with the same DispIds, ahead of the
 * two additions. GetSubObject therefore lands in slot 24 and EditGraph in slot 25. Moving,
 * dropping or inserting a declaration anywhere in this list shifts every later slot, and calls
 * would then reach the wrong native method.
 */
namespace LTMMLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("00175031-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [TypeLibType(((short)(4160)))]
    public interface IltmmPlay2 : IltmmPlay1 {
        
        /// <summary>
        /// Through an IltmmPlay2 reference, new hides the IltmmPlay1 member of the same signature,
        /// and the call uses this declaration's slot. That slot is slot 7 here as well, so both
        /// references reach the same native entry.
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
        
        /// <summary>
        /// The returned pointer is wrapped as a runtime callable wrapper typed object. Casting it
        /// to a COM interface queries the native object, and the cast throws InvalidCastException
        /// if that query fails. The code does not show which ObjType values are accepted or which
        /// interface each one yields.
        /// </summary>
        [DispId(61)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object GetSubObject([In()] int ObjType);
        
        /// <summary>
        /// EditGraph takes slot 25, the last slot of this interface, so any derived interface must
        /// repeat it at this exact position before adding members of its own.
        /// </summary>
        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EditGraph();
    }
}
