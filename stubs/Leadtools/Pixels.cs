// Stand-in helper of the imaging toolkit core: raw pixel access and reduction to a given number of bits per pixel.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;

namespace Leadtools
{
    /// <summary>Pixels at a given depth: rows packed to whole bytes, RGB(A) order for 24/32 bits, palette indexes below.</summary>
    internal sealed class PackedPixels
    {
        public int Width, Height, Bits;
        public byte[] Data;
        public Color[] Palette;   // null for 24 and 32 bits
        public bool Gray;         // palette is a gray ramp (index = level)
        public int Stride { get { return (Width * Bits + 7) / 8; } }
    }

    internal static class Pixels
    {
        /// <summary>The pixels of a 32-bit ARGB bitmap as B,G,R,A bytes, 4 per pixel, no padding.</summary>
        public static byte[] GetBgra(Bitmap bitmap)
        {
            var rect = new Rectangle(0, 0, bitmap.Width, bitmap.Height);
            var data = bitmap.LockBits(rect, ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
            var bytes = new byte[bitmap.Width * bitmap.Height * 4];
            for (int y = 0; y < bitmap.Height; y++)
                Marshal.Copy(data.Scan0 + y * data.Stride, bytes, y * bitmap.Width * 4, bitmap.Width * 4);
            bitmap.UnlockBits(data);
            return bytes;
        }

        public static void SetBgra(Bitmap bitmap, byte[] bytes)
        {
            var rect = new Rectangle(0, 0, bitmap.Width, bitmap.Height);
            var data = bitmap.LockBits(rect, ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
            for (int y = 0; y < bitmap.Height; y++)
                Marshal.Copy(bytes, y * bitmap.Width * 4, data.Scan0 + y * data.Stride, bitmap.Width * 4);
            bitmap.UnlockBits(data);
        }

        public static int Luminance(byte r, byte g, byte b)
        {
            return (r * 299 + g * 587 + b * 114 + 500) / 1000;
        }

        /// <summary>Reduces a 32-bit bitmap to 1, 4 or 8 bits (gray, or a 3-3-2 colour palette for coloured 8-bit), 24 or 32 bits.</summary>
        public static PackedPixels Pack(Bitmap bitmap, int bits)
        {
            if (bits <= 0) bits = 24;
            else if (bits == 1 || bits == 32) { }
            else if (bits <= 4) bits = 4;
            else if (bits <= 8) bits = 8;
            else if (bits != 32) bits = 24;
            var src = GetBgra(bitmap);
            int w = bitmap.Width, h = bitmap.Height;
            var p = new PackedPixels { Width = w, Height = h, Bits = bits };
            p.Data = new byte[p.Stride * h];
            if (bits >= 24)
            {
                int n = bits / 8;
                for (int i = 0, j = 0; i < w * h; i++, j += n)
                {
                    p.Data[j] = src[i * 4 + 2]; p.Data[j + 1] = src[i * 4 + 1]; p.Data[j + 2] = src[i * 4];
                    if (n == 4) p.Data[j + 3] = src[i * 4 + 3];
                }
                return p;
            }
            bool gray = bits < 8 || IsGray(src);
            p.Gray = gray;
            int levels = 1 << bits;
            if (gray)
            {
                p.Palette = new Color[levels];
                for (int i = 0; i < levels; i++) { int v = i * 255 / (levels - 1); p.Palette[i] = Color.FromArgb(v, v, v); }
            }
            else
            {
                p.Palette = new Color[256];
                for (int i = 0; i < 256; i++) p.Palette[i] = Color.FromArgb(((i >> 5) & 7) * 255 / 7, ((i >> 2) & 7) * 255 / 7, (i & 3) * 255 / 3);
            }
            int stride = p.Stride;
            for (int y = 0; y < h; y++)
                for (int x = 0; x < w; x++)
                {
                    int s = (y * w + x) * 4;
                    int index;
                    if (!gray) index = (Round(src[s + 2], 7) << 5) | (Round(src[s + 1], 7) << 2) | Round(src[s], 3);
                    else
                    {
                        int lum = Luminance(src[s + 2], src[s + 1], src[s]);
                        index = bits == 1 ? (lum >= 128 ? 1 : 0) : Round((byte)lum, levels - 1);
                    }
                    int bitPos = x * bits;
                    p.Data[y * stride + bitPos / 8] |= (byte)(index << (8 - bits - bitPos % 8));
                }
            return p;
        }

        /// <summary>A bitmap in the matching System.Drawing pixel format (indexed below 24 bits).</summary>
        public static Bitmap ToBitmap(PackedPixels p)
        {
            PixelFormat format = p.Bits == 1 ? PixelFormat.Format1bppIndexed : p.Bits == 4 ? PixelFormat.Format4bppIndexed
                : p.Bits == 8 ? PixelFormat.Format8bppIndexed : p.Bits == 32 ? PixelFormat.Format32bppArgb : PixelFormat.Format24bppRgb;
            var bmp = new Bitmap(p.Width, p.Height, format);
            if (p.Palette != null)
            {
                var pal = bmp.Palette;
                for (int i = 0; i < p.Palette.Length && i < pal.Entries.Length; i++) pal.Entries[i] = p.Palette[i];
                bmp.Palette = pal;
            }
            byte[] rows = p.Data;
            if (p.Bits >= 24)
            {
                // System.Drawing keeps B,G,R(,A) in memory.
                rows = (byte[])p.Data.Clone();
                int n = p.Bits / 8;
                for (int j = 0; j < rows.Length; j += n) { byte t = rows[j]; rows[j] = rows[j + 2]; rows[j + 2] = t; }
            }
            var data = bmp.LockBits(new Rectangle(0, 0, p.Width, p.Height), ImageLockMode.WriteOnly, format);
            for (int y = 0; y < p.Height; y++) Marshal.Copy(rows, y * p.Stride, data.Scan0 + y * data.Stride, p.Stride);
            bmp.UnlockBits(data);
            return bmp;
        }

        /// <summary>The bitmap's pixels as they look after reduction to the given bits per pixel (the bitmap itself at 24 and 32).</summary>
        public static Bitmap Reduce(Bitmap bitmap, int bits)
        {
            if (bits >= 24 || bits <= 0) return bitmap;
            var p = Pack(bitmap, bits);
            var bgra = GetBgra(bitmap);
            int stride = p.Stride, mask = (1 << p.Bits) - 1;
            for (int y = 0; y < p.Height; y++)
                for (int x = 0; x < p.Width; x++)
                {
                    int bitPos = x * p.Bits;
                    int index = (p.Data[y * stride + bitPos / 8] >> (8 - p.Bits - bitPos % 8)) & mask;
                    var c = p.Palette[index];
                    int s = (y * p.Width + x) * 4;
                    bgra[s] = c.B; bgra[s + 1] = c.G; bgra[s + 2] = c.R;
                }
            var result = new Bitmap(bitmap.Width, bitmap.Height, PixelFormat.Format32bppArgb);
            result.SetResolution(bitmap.HorizontalResolution, bitmap.VerticalResolution);
            SetBgra(result, bgra);
            return result;
        }

        private static bool IsGray(byte[] bgra)
        {
            for (int i = 0; i < bgra.Length; i += 4)
                if (bgra[i] != bgra[i + 1] || bgra[i] != bgra[i + 2]) return false;
            return true;
        }

        private static int Round(byte value, int max) { return (value * max + 127) / 255; }
    }
}
