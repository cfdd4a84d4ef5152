// Stand-in for the foot-pedal HID interface (a device DLL), written from the project's one call:
// frmMain_Load hands it the main window's handle, to which the real device would post its
// messages. No pedal is attached here, so no connection is made.
public static class HIDDLLInterface
{
    public static bool ConnectToHID(int hWnd)
    {
        return false;
    }
}
