using System;
using System.Runtime.InteropServices;

namespace LTMMLib
{
    /// <summary>
    /// Defines the IltmmConvert14 interface.
    /// </summary>
    [ComImport]
    [Guid("001750C0-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IltmmConvert14 : IltmmConvert13
    {
        /// <summary>
        /// Determines whether a given dialog is supported.
        /// </summary>
        /// <param name="Dialog">Spefifies the dialog tyep to be tested.</param>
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
        /// <param name="Flags">Specifies flags controlling the output.</param>
        [DispId(50)]
        new void SaveSettingsToStream([MarshalAs(UnmanagedType.IUnknown), In] object TargetStream, [In] int Flags);

        /// <summary>
        /// Saves the current settings to a file.
        /// </summary>
        /// <param name="TargetFile">Full path to the target file.</param>
        /// <param name="Flags">Controls the operation.</param>
        [DispId(51)]
        new void SaveSettingsToFile([MarshalAs(UnmanagedType.BStr), In] string TargetFile, [In] int Flags);

        /// <summary>
        /// Loads settings from a COM stream.
        /// </summary>
        /// <param name="sourcestream">Specifies the open source stream.</param>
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
        /// Determines whether the object state can be saved or not.
        /// </summary>
        /// <param name="Flags">Controls the operation.</param>
        /// <returns>Returns true if saving is supported, false otherwise.</returns>
        [DispId(54)]
        new bool CanSaveObjectSettings([In] int Flags);

        /// <summary>
        /// Estimates the size of the transcoded output based on input duration.
        /// </summary>
        /// <param name="Duration">Specifies the input duration.</param>
        /// <returns>The estimated output size.</returns>
        [DispId(58)]
        new double EstimateOutputSize([In] double Duration);

        /// <summary>
        /// Estimates the combined/multiplexed output bit rate.
        /// </summary>
        /// <returns>The estimated output bit rate.</returns>
        [DispId(59)]
        new int EstimateOutputBitRate();

        /// <summary>
        /// Pauses the graph transcoding process.
        /// </summary>
        [DispId(60)]
        new void PauseConvert();

        /// <summary>
        /// Runs the transcoding graph.
        /// </summary>
        [DispId(61)]
        new void RunConvert();

        /// <summary>
        /// Toggles between windowed and full-screen mode.
        /// </summary>
        [DispId(65)]
        new void ToggleFullScreenMode();

        /// <summary>
        /// Sets the position and size of the output window.
        /// </summary>
        /// <param name="Left">Left position of the output window.</param>
        /// <param name="Top">Top position of the output window.</param>
        /// <param name="Width">Width of the output window.</param>
        /// <param name="Height">Height of the output window.</param>
        [DispId(72)]
        new void SetVideoWindowPos([In] int Left, [In] int Top, [In] int Width, [In] int Height);

        /// <summary>
        /// Saves a still bitmap.
        /// </summary>
        /// <param name="FileName">Full path to the target file.</param>
        /// <param name="Format">Specifies the image format.</param>
        /// <param name="Quality">Specifies the image quality.</param>
        /// <param name="Flags">Specifies flags controlling the operation.</param>
        /// <param name="TimeOut">Timeout value.</param>
        [DispId(76)]
        new void SaveStillBitmap([MarshalAs(UnmanagedType.BStr), In] string FileName, [In] int Format, [In] int Quality, [In] int Flags, [In] int TimeOut);

        /// <summary>
        /// Opens a log file.
        /// </summary>
        /// <param name="FileName">Full path to the log file.</param>
        /// <param name="Flags">Optional flags controlling the operation.</param>
        [DispId(79)]
        new void OpenLogFile([MarshalAs(UnmanagedType.BStr), In] string FileName, [In] int Flags);

        /// <summary>
        /// Closes the currently opened log file.
        /// </summary>
        [DispId(80)]
        new void CloseLogFile();

        /// <summary>
        /// Sets the preferred filter for a given filter type.
        /// </summary>
        /// <param name="FilterType">Specifies the filter type.</param>
        /// <param name="Val">Specifies the filter identifier.</param>
        [DispId(83)]
        new void SetPreferredFilter([In] int FilterType, [MarshalAs(UnmanagedType.BStr), In] string Val);

        /// <summary>
        /// Retrieves a filter identifier for a given filter type.
        /// </summary>
        /// <param name="FilterType">Specifies the filter type.</param>
        /// <returns>The filter identifier.</returns>
        [DispId(84)]
        [return: MarshalAs(UnmanagedType.BStr)]
        new string GetPreferredFilter([In] int FilterType);
    }
}
