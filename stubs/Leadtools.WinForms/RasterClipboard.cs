// Stand-in for the imaging toolkit's clipboard helper (Leadtools.WinForms.RasterClipboard),
// written from the project's one caller (which empties the region first): it puts a copy of the
// image's current page on the clipboard as a bitmap, in place of what was there (the flags ask
// for nothing else).
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Leadtools.WinForms
{
    [Flags]
    public enum RasterClipboardCopyFlags
    {
        Empty = 1,
        Dib = 2,
        Palette = 4,
        Region = 8,
    }

    public static class RasterClipboard
    {
        public static void Copy(IWin32Window owner, RasterImage image, RasterClipboardCopyFlags flags)
        {
            Clipboard.SetImage(new Bitmap(image.Bitmap));
        }
    }
}
