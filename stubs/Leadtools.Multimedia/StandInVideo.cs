// Stand-in pieces behind the multimedia controls: the stand-in camera that generates frames, the
// placing of a frame in a window, and the stand-in video file. The file is the stand-in's own
// format, not AVI or MPEG whatever its extension; CaptureCtrl writes it, PlayCtrl and ConvertCtrl
// read it. Layout, little-endian:
//   8 bytes   "SIVIDEO1"
//   int32     width, int32 height      (frame size at the start of the recording)
//   double    frames per second
//   int32     TargetFormatType
//   then per frame: int32 byte count, and the frame as a JPEG or PNG image.
// Frames run to the end of the file; a cut-off last frame is left out.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Text;
using LMVTextOverlayLib;

namespace Leadtools.Multimedia
{
    internal static class StandInCamera
    {
        internal const string VideoName = "Stand-in video camera";
        internal const string AudioName = "Stand-in microphone";

        static readonly Color[] Bars = { Color.White, Color.Yellow, Color.Cyan, Color.Lime, Color.Magenta, Color.Red, Color.Blue, Color.Gray };

        // Colour bars changed by brightness and saturation (each -100 to 100), a line sweeping
        // across, the device, size, frame number and time, and the overlay text if one is given.
        internal static Bitmap Frame(Size size, int number, int brightness, int saturation, LMVTextOverlay overlay)
        {
            var frame = new Bitmap(size.Width, size.Height, PixelFormat.Format24bppRgb);
            using (var g = Graphics.FromImage(frame))
            using (var font = new Font(FontFamily.GenericMonospace, Math.Max(8, size.Height / 24), GraphicsUnit.Pixel))
            {
                for (int i = 0; i < Bars.Length; i++)
                {
                    int left = i * size.Width / Bars.Length;
                    using (var brush = new SolidBrush(Adjust(Bars[i], brightness, saturation)))
                        g.FillRectangle(brush, left, 0, (i + 1) * size.Width / Bars.Length - left, size.Height);
                }
                g.FillRectangle(Brushes.Black, number * 4 % size.Width, 0, 3, size.Height);
                g.FillRectangle(Brushes.Black, 0, size.Height - 3 * font.Height, size.Width, 3 * font.Height);
                g.DrawString(VideoName + "  " + size.Width + "x" + size.Height + "\nframe " + number + "  " + DateTime.Now.ToString("HH:mm:ss.ff"),
                    font, Brushes.White, 4, size.Height - 2.5f * font.Height);
                if (overlay != null && !string.IsNullOrEmpty(overlay.OverlayText)) DrawOverlay(g, size, overlay);
            }
            return frame;
        }

        static Color Adjust(Color colour, int brightness, int saturation)
        {
            int grey = (colour.R * 30 + colour.G * 59 + colour.B * 11) / 100;
            Func<int, int> channel = value => Math.Max(0, Math.Min(255, grey + (value - grey) * (100 + saturation) / 100 + brightness * 128 / 100));
            return Color.FromArgb(channel(colour.R), channel(colour.G), channel(colour.B));
        }

        static void DrawOverlay(Graphics g, Size size, LMVTextOverlay overlay)
        {
            using (var font = new Font(FontFamily.GenericSansSerif, Math.Max(1, overlay.FontSize), GraphicsUnit.Point))
            using (var brush = new SolidBrush(ColorTranslator.FromWin32(overlay.FontColor)))
            {
                SizeF text = g.MeasureString(overlay.OverlayText, font);
                int cell = overlay.TextAlignment >= 1 && overlay.TextAlignment <= 9 ? overlay.TextAlignment - 1 : 0;
                float x = (size.Width - text.Width) * (cell % 3) / 2, y = (size.Height - text.Height) * (cell / 3) / 2;
                if (overlay.EnableOutline)
                {
                    foreach (var offset in new[] { new PointF(-1, 0), new PointF(1, 0), new PointF(0, -1), new PointF(0, 1) })
                        g.DrawString(overlay.OverlayText, font, Brushes.Black, x + offset.X, y + offset.Y);
                }
                g.DrawString(overlay.OverlayText, font, brush, x, y);
            }
        }

        internal static Rectangle Place(Size frame, Rectangle window, SizeMode mode)
        {
            double scale = Math.Min((double)window.Width / frame.Width, (double)window.Height / frame.Height);
            if (mode == SizeMode.AutoSize || (mode == SizeMode.Shrink && scale > 1)) scale = 1;
            int width = (int)(frame.Width * scale), height = (int)(frame.Height * scale);
            return new Rectangle(window.X + (window.Width - width) / 2, window.Y + (window.Height - height) / 2, width, height);
        }
    }

    internal sealed class StandInVideoWriter : IDisposable
    {
        internal static readonly byte[] Magic = Encoding.ASCII.GetBytes("SIVIDEO1");
        static readonly ImageCodecInfo Jpeg = ImageCodecInfo.GetImageEncoders().First(codec => codec.FormatID == ImageFormat.Jpeg.Guid);

        readonly BinaryWriter writer;

        internal StandInVideoWriter(string path, Size size, double framesPerSecond, TargetFormatType format)
        {
            writer = new BinaryWriter(new FileStream(path, FileMode.Create, FileAccess.Write, FileShare.Read));
            writer.Write(Magic);
            writer.Write(size.Width);
            writer.Write(size.Height);
            writer.Write(framesPerSecond);
            writer.Write((int)format);
        }

        // Quality 1 to 100 stores a JPEG of that quality, 0 a lossless PNG. Returns the bytes the
        // frame took.
        internal int Write(Image frame, int quality)
        {
            using (var buffer = new MemoryStream())
            {
                if (quality > 0)
                {
                    using (var parameters = new EncoderParameters(1))
                    {
                        parameters.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)quality);
                        frame.Save(buffer, Jpeg, parameters);
                    }
                }
                else
                {
                    frame.Save(buffer, ImageFormat.Png);
                }
                writer.Write((int)buffer.Length);
                writer.Write(buffer.GetBuffer(), 0, (int)buffer.Length);
                writer.Flush();
                return (int)buffer.Length + 4;
            }
        }

        public void Dispose() => writer.Dispose();
    }

    internal sealed class StandInVideoReader : IDisposable
    {
        readonly BinaryReader reader;
        readonly List<long> frames = new List<long>();

        internal StandInVideoReader(string path)
        {
            reader = new BinaryReader(new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite));
            try
            {
                Stream stream = reader.BaseStream;
                if (!reader.ReadBytes(StandInVideoWriter.Magic.Length).SequenceEqual(StandInVideoWriter.Magic))
                    throw new InvalidDataException(path + " is not a stand-in video file.");
                Size = new Size(reader.ReadInt32(), reader.ReadInt32());
                FramesPerSecond = reader.ReadDouble();
                TargetFormat = (TargetFormatType)reader.ReadInt32();
                if (Size.Width <= 0 || Size.Height <= 0 || !(FramesPerSecond > 0))
                    throw new InvalidDataException(path + " has a broken header.");
                while (stream.Length - stream.Position >= 4)
                {
                    long start = stream.Position;
                    int length = reader.ReadInt32();
                    if (length <= 0 || stream.Length - stream.Position < length) break;
                    frames.Add(start);
                    stream.Position += length;
                }
            }
            catch
            {
                reader.Dispose();
                throw;
            }
        }

        internal Size Size { get; }

        internal double FramesPerSecond { get; }

        internal TargetFormatType TargetFormat { get; }

        internal int FrameCount => frames.Count;

        internal Bitmap ReadFrame(int index)
        {
            reader.BaseStream.Position = frames[index];
            using (var buffer = new MemoryStream(reader.ReadBytes(reader.ReadInt32())))
            using (var image = Image.FromStream(buffer))
                return new Bitmap(image);
        }

        public void Dispose() => reader.Dispose();
    }
}
