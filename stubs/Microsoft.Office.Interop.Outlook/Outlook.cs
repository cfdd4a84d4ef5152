// Stand-in for the Outlook host program (Microsoft.Office.Interop.Outlook), written from the
// project's one caller, the drag & drop import in UcoThumbnailBrowser. Outlook itself is not
// rebuilt: there is one explorer window, shared by every Application object, whose selection
// holds the mails a test puts there; an attachment keeps a copy of the file it was made from, and
// SaveAsFile writes that copy.
using System.Collections;
using System.Collections.Generic;
using System.IO;

namespace Microsoft.Office.Interop.Outlook
{
    public class Application
    {
        static readonly Explorer explorer = new Explorer();

        public Explorer ActiveExplorer()
        {
            return explorer;
        }
    }

    public class Explorer
    {
        public Selection Selection { get; } = new Selection();
    }

    // The selected items, counted from 1 as Outlook counts them.
    public class Selection
    {
        readonly List<object> items = new List<object>();

        public object this[int index] => items[index - 1];

        public void Add(object item)
        {
            items.Add(item);
        }
    }

    public class MailItem
    {
        public string SenderEmailAddress { get; set; }

        public string SenderName { get; set; }

        public string Subject { get; set; }

        public string Body { get; set; }

        public Attachments Attachments { get; } = new Attachments();
    }

    public class Attachments : IEnumerable
    {
        readonly List<Attachment> items = new List<Attachment>();

        // Attaches a copy of the file at source.
        public Attachment Add(string source)
        {
            var attachment = new Attachment(Path.GetFileName(source), File.ReadAllBytes(source));
            items.Add(attachment);
            return attachment;
        }

        public IEnumerator GetEnumerator()
        {
            return items.GetEnumerator();
        }
    }

    public class Attachment
    {
        readonly byte[] content;

        internal Attachment(string fileName, byte[] content)
        {
            FileName = fileName;
            this.content = content;
        }

        public string FileName { get; }

        public void SaveAsFile(string path)
        {
            File.WriteAllBytes(path, content);
        }
    }
}
