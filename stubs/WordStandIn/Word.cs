// Stand-in for the Word host program, written from the project's one caller, the Word report in
// UcoSelectedImages, which reaches it late bound through CreateObject("Word.Application"). Word
// itself is not rebuilt: a document is an RTF file, read as it is. A bookmark is the RTF group pair
// {\*\bkmkstart NAME} ... {\*\bkmkend NAME}; setting its range's text, or adding a picture to it,
// replaces what stands between the two, and the picture is embedded as PNG. Save writes the
// document back. A file that is not RTF has no bookmarks and is saved unchanged.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;

namespace WordStandIn
{
    [ProgId("Word.Application")]
    public class Application
    {
        public bool Visible { get; set; }

        public Documents Documents { get; } = new Documents();
    }

    public class Documents
    {
        public Document Open(string FileName)
        {
            return new Document(FileName);
        }
    }

    public class Document
    {
        // Latin-1 maps every byte to one character, so any file is written back as it was read.
        static readonly Encoding Bytes = Encoding.GetEncoding(28591);
        string path;

        internal Document(string fileName)
        {
            path = fileName;
            Content = File.ReadAllText(fileName, Bytes);
            Bookmarks = new Bookmarks(this);
        }

        internal string Content { get; set; }

        public Bookmarks Bookmarks { get; }

        public void Activate()
        {
        }

        public void SaveAs(string FileName)
        {
            path = FileName;
            Save();
        }

        public void Save()
        {
            File.WriteAllText(path, Content, Bytes);
        }
    }

    public class Bookmarks
    {
        readonly Document document;

        internal Bookmarks(Document document)
        {
            this.document = document;
        }

        public Bookmark this[string name]
        {
            get
            {
                if (!Exists(name)) throw new ArgumentException("The requested member of the collection does not exist: " + name);
                return new Bookmark(new Range(document, name));
            }
        }

        public bool Exists(string Name)
        {
            return document.Content.IndexOf(Range.StartMark(Name), StringComparison.OrdinalIgnoreCase) >= 0;
        }
    }

    public class Bookmark
    {
        internal Bookmark(Range range)
        {
            Range = range;
        }

        public Range Range { get; }
    }

    public class Range
    {
        const int MaxPictureWidth = 9000; // twips, the width of a page less its margins
        readonly Document document;
        readonly string bookmark;

        internal Range(Document document, string bookmark)
        {
            this.document = document;
            this.bookmark = bookmark;
        }

        public string Text
        {
            set { Replace(Escape(value ?? "")); }
        }

        public InlineShapes InlineShapes => new InlineShapes(this);

        internal static string StartMark(string name) => @"{\*\bkmkstart " + name + "}";

        internal void AddPicture(string fileName)
        {
            byte[] png;
            Size size;
            using (var source = new MemoryStream(File.ReadAllBytes(fileName)))
            using (var image = Image.FromStream(source))
            using (var target = new MemoryStream())
            {
                image.Save(target, ImageFormat.Png);
                png = target.ToArray();
                size = image.Size;
            }
            // 15 twips to a pixel at 96 dots per inch; wider pictures are shrunk to the page.
            double scale = Math.Min(15.0, MaxPictureWidth / (double)size.Width);
            var rtf = new StringBuilder();
            rtf.Append(@"{\pict\pngblip\picw").Append(size.Width).Append(@"\pich").Append(size.Height)
               .Append(@"\picwgoal").Append((int)(size.Width * scale)).Append(@"\pichgoal").Append((int)(size.Height * scale)).Append("\r\n");
            for (int i = 0; i < png.Length; i++)
            {
                rtf.Append(png[i].ToString("x2"));
                if (i % 64 == 63) rtf.Append("\r\n");
            }
            Replace(rtf.Append('}').ToString());
        }

        // Puts rtf in place of what stands between the bookmark's start and end marks.
        void Replace(string rtf)
        {
            string content = document.Content;
            string startMark = StartMark(bookmark);
            int start = content.IndexOf(startMark, StringComparison.OrdinalIgnoreCase) + startMark.Length;
            int end = content.IndexOf(@"{\*\bkmkend " + bookmark + "}", start, StringComparison.OrdinalIgnoreCase);
            if (end < 0) end = start;
            document.Content = content.Substring(0, start) + rtf + content.Substring(end);
        }

        static string Escape(string text)
        {
            var rtf = new StringBuilder();
            foreach (char c in text)
            {
                if (c == '\\' || c == '{' || c == '}') rtf.Append('\\').Append(c);
                else if (c == '\n') rtf.Append(@"\line ");
                else if (c == '\r') continue;
                else if (c > 127) rtf.Append(@"\u").Append((short)c).Append('?');
                else rtf.Append(c);
            }
            return rtf.ToString();
        }
    }

    public class InlineShapes
    {
        readonly Range range;

        internal InlineShapes(Range range)
        {
            this.range = range;
        }

        // The picture is always embedded: the caller asks for no link and saving with the document.
        public void AddPicture(string FileName, bool LinkToFile, bool SaveWithDocument)
        {
            range.AddPicture(FileName);
        }
    }
}
