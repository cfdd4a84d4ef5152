using System;
using System.Runtime.InteropServices;

namespace LTMMLib
{
    /// <summary>
    /// Describes the IltmmConvert6 interface.
    /// </summary>
    [ComImport]
    [Guid("00175085-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IltmmConvert6 : IltmmConvert5
    {
        /// <summary>
        /// Determines whether a given dialog is supported.
        /// </summary>
        /// <param name="Dialog">Specifies the dialog type to be tested.</param>
        /// <returns>Returns true if the specified dialog is supported, false otherwise.</returns>
        [DispId(5)]
        new bool HasDialog([In] int Dialog);

        /// <summary>
        /// Shows the specified dialog.
        /// </summary>
        /// <param name="Dialog">Specifies the dialog type.</param>
        /// <param name="hWnd">Specifies a valid window handle to be used as parent.</param>
        [DispId(6)]
        new void ShowDialog([In] int Dialog, [In] int hWnd);

        /// <summary>
        /// Starts the graph transcoding process.
        /// </summary>
        [DispId(7)]
        new void StartConvert();

        /// <summary>
        /// Sets the notification window and message ID.
        /// </summary>
        /// <param name="hWnd">The window handle to receive notifications.</param>
        /// <param name="Msg">The message ID for notifications.</param>
        [DispId(10)]
        new void SetNotifyWindow([In] int hWnd, [In] int Msg);

        /// <summary>
        /// Stops the transcoding process.
        /// </summary>
        [DispId(11)]
        new void StopConvert();

        /// <summary>
        /// Resets the source.
        /// </summary>
        [DispId(25)]
        new void ResetSource();

        /// <summary>
        /// Resets the output.
        /// </summary>
        [DispId(26)]
        new void ResetTarget();

        /// <summary>
        /// Returns an interface to an object of the given type.
        /// </summary>
        /// <param name="ObjType">Describes the object type.</param>
        /// <returns>A reference to the requested interface.</returns>
        [DispId(28)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        new object GetSubObject([In] int ObjType);

        /// <summary>
        /// Opens the current graph for editing.
        /// </summary>
        [DispId(29)]
        new void EditGraph();

        /// <summary>
        /// Returns an IDispatch reference to an object of the given type.
        /// </summary>
        /// <param name="ObjType">Describes the object type.</param>
        /// <returns>An IDispatch reference to the requested interface.</returns>
        [DispId(43)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        new object GetSubObjectDispatch([In] int ObjType);

        /// <summary>
        /// Saves the current settings to a COM stream.
        /// </summary>
        /// <param name="TargetStream">Specifies the open target stream.</param>
        /// <param name="Flags">Flags controlling the output.</param>
        [DispId(50)]
        new void SaveSettingsToStream([MarshalAs(UnmanagedType.IUnknown), In] object TargetStream, [In] int Flags);

        /// <summary>
        /// Saves the current settings to a file.
        /// </summary>
        /// <param name="TargetFile">Full path to the destination file.</param>
        /// <param name="Flags">Flags controlling the operation.</param>
        [DispId(51)]
        new void SaveSettingsToFile([MarshalAs(UnmanagedType.BStr), In] string TargetFile, [In] int Flags);

        /// <summary>
        /// Loads settings from a COM stream.
        /// </summary>
        /// <param name="sourcestream">Specifies the opened source stream.</param>
        /// <param name="Flags">Controls the operation.</param>
        [DispId(52)]
        new void LoadSettingsFromStream([MarshalAs(UnmanagedType.IUnknown), In] object sourcestream, [In] int Flags);

        /// <summary>
        /// Loads settings from a file.
        /// </summary>
        /// <param name="sourcefile">Full path to the source file.</param>
        /// <param name="Flags">Controls the operation.</param>
        [DispId(53)]
        new void LoadSettingsFromFile([MarshalAs(UnmanagedType.BStr), In] string sourcefile, [In] int Flags);

        /// <summary>
        /// Determines whether saving the object state is supported.
        /// </summary>
        /// <param name="Flags">Controls the operation.</param>
        /// <returns>Returns true if saving is supported, otherwise false.</returns>
        [DispId(54)]
        new bool CanSaveObjectSettings([In] int Flags);
    }
}
