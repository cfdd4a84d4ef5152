// Stand-in for the H.264 encoder filter object (LMH264EncoderLib), written from its callers in
// frmVideo. A codec is not rebuilt: the object keeps the output format set on it, and since it
// encodes nothing it reports no capability (0).
namespace LMH264EncoderLib
{
    public enum eH264OUTPUTFORMAT
    {
        H264FORMAT_STANDARD_H264
    }

    public interface ILMH264Encoder
    {
        eH264OUTPUTFORMAT OutputFormat { get; set; }

        int Capability { get; }
    }

    public class LMH264Encoder : ILMH264Encoder
    {
        public eH264OUTPUTFORMAT OutputFormat { get; set; }

        public int Capability => 0;
    }
}
