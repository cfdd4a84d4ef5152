// Stand-in for the foot-pedal HID interface (a device DLL), written from the project's one call:
// frmMain_Load hands it the main window's handle, to which the real device would post its
// messages. No pedal is attached here: it keeps the handle and reports the connection as made.
public static class HIDDLLInterface
{
    /// <summary>The window that receives the pedal's messages; 0 until ConnectToHID is called.</summary>
    public static int WindowHandle { get; private set; }

    public static bool ConnectToHID(int hWnd)
    {
        WindowHandle = hWnd;
        return hWnd != 0;
    }
}
