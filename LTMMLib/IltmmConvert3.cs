using System;
using System.Runtime.InteropServices;

namespace LTMMLib
{
    /// <summary>
    /// Provides methods to handle graph transcoding and output settings.
    /// </summary>
    [ComImport]
    [Guid("0017503F-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IltmmConvert3 : IltmmConvert2
    {
        /// <summary>
        /// Determines whether a given dialog is supported.
        /// </summary>
        /// <param name="Dialog">Specifies the dialog tyep to be tested.</param>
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
        /// <param name="hWnd">Specifies the window handle.</param>
        /// <param name="Msg">Specifies the message ID.</param>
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
    }
}
