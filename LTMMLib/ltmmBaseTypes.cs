// Written for this build: the base, coclass and event-sink interfaces that the files of LTMMLib
// and AxLTMMLib name but no file declares. Each is the plainest declaration that its users here
// need (derived interfaces redeclare their base members, and the classes carry their own). The
// GUIDs are new ones made for this project, not the type library's.
namespace LTMMLib
{
    using System.Runtime.InteropServices;

[ComImport, Guid("B4CFDBE2-A96B-421F-9367-5EBEA8690DFB")]
public interface IltmmConvert1
{
}

[ComImport, Guid("B80EF361-2579-4454-A1B2-0DB9D3058ECD")]
public interface IltmmConvert13
{
}

[ComImport, Guid("59340DD2-B550-473E-8A41-D2C75EAF335D")]
public interface IltmmConvertCtrl1
{
}

[ComImport, Guid("247579B3-3495-4B7C-941B-F9FEEC380DF2")]
public interface IltmmConvertCtrl13
{
}

[ComImport, Guid("DCBBFD88-B0E5-4ED1-A8E6-56CD90B89284")]
public interface IltmmPlayCtrl6
{
}

/// <summary>
/// Implemented by the ltmm*Class coclasses, which declare GetWrappedObject and SetWrappedObject
/// themselves.
/// </summary>
[ComImport, Guid("F51B5A98-7D40-44CE-8EE0-4E2BCE1F0052")]
public interface IltmmObjectWrapper
{
}

/// <summary>
/// Media type handed to and returned by IltmmSampleSource and IltmmSampleTarget.
/// </summary>
[ComImport, Guid("F47EDF30-9262-4BF7-A115-63ABA15E03A8")]
public interface ltmmMediaType
{
}

/// <summary>
/// Media sample handed to and returned by IltmmSampleSource and IltmmSampleTarget.
/// </summary>
[ComImport, Guid("7EB05778-02FD-47D6-80CF-A6E5F937247B")]
public interface ltmmMediaSample
{
}

[ComImport, Guid("A38BBB51-4F6C-437B-BA19-5D22ED517750")]
public interface ltmmSupportManager : IltmmSupportManager
{
}

[ComImport, Guid("A99B5708-13FE-4FB2-9482-8E009267F513")]
public interface ltmmTargetDevices : IltmmTargetDevices
{
}

/// <summary>
/// Event sink of the capture control, implemented by AxLTMMLib.AxltmmCaptureCtrlEventMulticaster.
/// </summary>
[ComImport, Guid("B54F22A8-D591-4FDF-BFCB-CECE8E7C1BA5"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
public interface _IltmmCaptureCtrlEvents
{
    void KeyDown(ref short keyCode, short shiftState);
    void KeyUp(ref short keyCode, short shiftState);
    void KeyPress(ref short keyAscii);
    void Click();
    void DblClick();
    void MouseDown(short button, short shift, float x, float y);
    void MouseMove(short button, short shift, float x, float y);
    void MouseUp(short button, short shift, float x, float y);
    void Started();
    void Complete();
    void ErrorAbort(int errorcode);
    void Progress(int time);
    void Resize();
    void MediaEvent(int eventCode, int param1, int param2);
    void RestartApplication();
}
}
