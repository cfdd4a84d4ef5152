// Stand-in for the text overlay filter object (LMVTextOverlayLib.LMVTextOverlay), written from
// its callers in frmVideo. The filter is a codec-like device, so this is a plain stand-in that
// keeps what is set on it; the stand-in CaptureCtrl draws the text onto its generated frames
// while the text overlay processor is selected.
namespace LMVTextOverlayLib
{
    public class LMVTextOverlay
    {
        public string OverlayText { get; set; }

        // In points.
        public int FontSize { get; set; }

        // A Win32 colour (ColorTranslator.ToWin32).
        public int FontColor { get; set; }

        public bool EnableOutline { get; set; }

        // Stand-in meaning: the cell of a 3 x 3 grid over the frame, numbered 1 to 9 row by row
        // from the top left (5 is the centre); other values count as 1.
        public int TextAlignment { get; set; }
    }
}
