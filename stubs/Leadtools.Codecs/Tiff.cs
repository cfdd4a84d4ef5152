// Stand-in codec of the imaging toolkit: a baseline TIFF writer (several pages, none/PackBits/LZW) and a reader of TIFF page headers.
using System;
using System.Collections.Generic;
using System.IO;

namespace Leadtools.Codecs
{
    internal static class Tiff
    {
        public const int None = 1, Lzw = 5, PackBits = 32773;

        /// <summary>Bits per pixel and compression of one page, read from its directory.</summary>
        public struct PageHeader
        {
            public int Bits;
            public int Compression;
        }

        public static bool IsTiff(byte[] file)
        {
            return file.Length > 8 && ((file[0] == 'I' && file[1] == 'I' && file[2] == 42) || (file[0] == 'M' && file[1] == 'M' && file[3] == 42));
        }

        public static List<PageHeader> ReadHeaders(byte[] f)
        {
            bool le = f[0] == 'I';
            Func<long, int> u16 = o => le ? f[o] | f[o + 1] << 8 : f[o] << 8 | f[o + 1];
            Func<long, long> u32 = o => le ? (uint)(f[o] | f[o + 1] << 8 | f[o + 2] << 16 | f[o + 3] << 24) : (uint)(f[o] << 24 | f[o + 1] << 16 | f[o + 2] << 8 | f[o + 3]);
            var pages = new List<PageHeader>();
            long ifd = u32(4);
            while (ifd > 0 && ifd + 2 <= f.Length && pages.Count < 10000)
            {
                int count = u16(ifd);
                int bits = 1, samples = 1, compression = None;
                for (int i = 0; i < count; i++)
                {
                    long e = ifd + 2 + i * 12;
                    if (e + 12 > f.Length) break;
                    int tag = u16(e), type = u16(e + 2);
                    long n = u32(e + 4);
                    // The first value: inline, or at the offset when the values don't fit in 4 bytes.
                    long at = (type == 3 ? 2 : 4) * n > 4 ? u32(e + 8) : e + 8;
                    int value = type == 3 ? u16(at) : (int)u32(at);
                    if (tag == 258) bits = value;
                    else if (tag == 277) samples = value;
                    else if (tag == 259) compression = value;
                }
                pages.Add(new PageHeader { Bits = bits * samples, Compression = compression });
                ifd = u32(ifd + 2 + count * 12);
            }
            return pages;
        }

        /// <summary>Writes the pages (little-endian) with one strip each.</summary>
        public static void Write(Stream stream, IList<PackedPixels> pages, IList<float> dpi, int compression)
        {
            var w = new BinaryWriter(stream);
            w.Write(new byte[] { (byte)'I', (byte)'I', 42, 0 });
            long nextPointer = stream.Position;
            w.Write(0u);
            for (int n = 0; n < pages.Count; n++)
            {
                var p = pages[n];
                byte[] strip = compression == PackBits ? EncodePackBits(p) : compression == Lzw ? EncodeLzw(p.Data) : p.Data;
                long stripOffset = Align(w);
                w.Write(strip);
                int samples = p.Bits >= 24 ? p.Bits / 8 : 1;
                long bitsOffset = Align(w);
                for (int i = 0; i < samples; i++) w.Write((ushort)(p.Bits >= 24 ? 8 : p.Bits));
                long resOffset = Align(w);
                w.Write((uint)Math.Round(dpi[n] * 100)); w.Write(100u);
                long mapOffset = 0;
                bool palette = p.Palette != null && !p.Gray;
                if (palette)
                {
                    mapOffset = Align(w);
                    foreach (var shift in new[] { 16, 8, 0 })
                        foreach (var c in p.Palette) w.Write((ushort)(((c.ToArgb() >> shift) & 0xFF) * 257));
                }
                long ifd = Align(w);
                stream.Position = nextPointer; w.Write((uint)ifd); stream.Position = ifd;
                var entries = new List<uint[]>
                {
                    new uint[] { 254, 4, 1, pages.Count > 1 ? 2u : 0u },
                    new uint[] { 256, 4, 1, (uint)p.Width },
                    new uint[] { 257, 4, 1, (uint)p.Height },
                    new uint[] { 258, 3, (uint)samples, samples <= 2 ? (uint)(p.Bits >= 24 ? 8 : p.Bits) : (uint)bitsOffset },
                    new uint[] { 259, 3, 1, (uint)compression },
                    new uint[] { 262, 3, 1, palette ? 3u : p.Bits >= 24 ? 2u : 1u },
                    new uint[] { 273, 4, 1, (uint)stripOffset },
                    new uint[] { 277, 3, 1, (uint)samples },
                    new uint[] { 278, 4, 1, (uint)p.Height },
                    new uint[] { 279, 4, 1, (uint)strip.Length },
                    new uint[] { 282, 5, 1, (uint)resOffset },
                    new uint[] { 283, 5, 1, (uint)resOffset },
                    new uint[] { 284, 3, 1, 1 },
                    new uint[] { 296, 3, 1, 2 },
                    new uint[] { 297, 3, 2, (uint)n | (uint)pages.Count << 16 },
                };
                if (palette) entries.Add(new uint[] { 320, 3, (uint)(3 * p.Palette.Length), (uint)mapOffset });
                if (samples == 4) entries.Add(new uint[] { 338, 3, 1, 2 });
                w.Write((ushort)entries.Count);
                foreach (var e in entries)
                {
                    w.Write((ushort)e[0]); w.Write((ushort)e[1]); w.Write(e[2]);
                    if (e[1] == 3 && e[2] == 1) { w.Write((ushort)e[3]); w.Write((ushort)0); }
                    else w.Write(e[3]);
                }
                nextPointer = stream.Position;
                w.Write(0u);
            }
            w.Flush();
        }

        private static long Align(BinaryWriter w)
        {
            if ((w.BaseStream.Position & 1) != 0) w.Write((byte)0);
            return w.BaseStream.Position;
        }

        /// <summary>PackBits, each row on its own.</summary>
        private static byte[] EncodePackBits(PackedPixels p)
        {
            var o = new MemoryStream();
            int stride = p.Stride;
            for (int y = 0; y < p.Height; y++)
            {
                int i = y * stride, end = i + stride;
                while (i < end)
                {
                    int run = 1;
                    while (i + run < end && run < 128 && p.Data[i + run] == p.Data[i]) run++;
                    if (run > 1) { o.WriteByte((byte)(1 - run)); o.WriteByte(p.Data[i]); i += run; continue; }
                    int lit = 1;
                    while (i + lit < end && lit < 128 && !(i + lit + 1 < end && p.Data[i + lit] == p.Data[i + lit + 1])) lit++;
                    o.WriteByte((byte)(lit - 1)); o.Write(p.Data, i, lit); i += lit;
                }
            }
            return o.ToArray();
        }

        /// <summary>TIFF LZW (MSB first; the width grows once code 511, 1023, 2047 is taken, the table clears at 4094).</summary>
        private static byte[] EncodeLzw(byte[] data)
        {
            var o = new MemoryStream();
            int bitBuf = 0, bitCount = 0, width = 9;
            Action<int> put = code =>
            {
                bitBuf = (bitBuf << width) | code; bitCount += width;
                while (bitCount >= 8) { o.WriteByte((byte)(bitBuf >> (bitCount - 8))); bitCount -= 8; }
                bitBuf &= (1 << bitCount) - 1;
            };
            var table = new Dictionary<int, int>();
            int next = 258;
            put(256);
            int prefix = -1;
            foreach (byte b in data)
            {
                if (prefix < 0) { prefix = b; continue; }
                int key = prefix << 8 | b, code;
                if (table.TryGetValue(key, out code)) { prefix = code; continue; }
                put(prefix);
                table[key] = next++;
                if (next == 4094) { put(256); table.Clear(); next = 258; width = 9; }
                else if (next == 1 << width) width++;
                prefix = b;
            }
            if (prefix >= 0)
            {
                put(prefix);
                next++;
                if (next == 1 << width && width < 12) width++;
            }
            put(257);
            if (bitCount > 0) o.WriteByte((byte)(bitBuf << (8 - bitCount)));
            return o.ToArray();
        }
    }
}
