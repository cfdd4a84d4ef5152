// Stand-in for the imaging toolkit's save dialog and its helpers
// (Leadtools.WinForms.CommonDialogs.File), written from the project's callers. The dialog is a
// WinForms SaveFileDialog whose filter lists the formats the stand-in codecs write; it returns the
// chosen FileName, the Format of the chosen filter and that format's BitsPerPixel. It has no
// option pages, so the ShowFileOptions..., ShowOptions, ShowQualityFactor, AutoProcess and
// EnableSizing settings are kept and change nothing.
using System.Drawing.Printing;
using System.Windows.Forms;
using Leadtools.Codecs;

namespace Leadtools.WinForms.CommonDialogs.File
{
    public enum RasterDialogFileFormatDataContent
    {
        Default,
    }

    public class RasterSaveDialogFileFormatsList
    {
        // Name, extension, format and bits per pixel of each entry.
        internal readonly (string Name, string Extension, RasterImageFormat Format, int BitsPerPixel)[] Formats =
        {
            ("JPEG", "jpg", RasterImageFormat.Jpeg, 24),
            ("TIFF", "tif", RasterImageFormat.Tif, 24),
            ("PNG", "png", RasterImageFormat.Png, 24),
            ("BMP", "bmp", RasterImageFormat.Bmp, 24),
            ("GIF", "gif", RasterImageFormat.Gif, 8),
        };

        public RasterSaveDialogFileFormatsList(RasterDialogFileFormatDataContent content)
        {
        }
    }

    public static class DialogUtilities
    {
        /// <summary>True when a printer is installed, so a print preview can be laid out.</summary>
        public static bool CanRunPrintPreview
        {
            get
            {
                try
                {
                    return PrinterSettings.InstalledPrinters.Count > 0;
                }
                catch (System.Exception)
                {
                    return false;
                }
            }
        }
    }

    public class RasterSaveDialog
    {
        public RasterSaveDialog(RasterCodecs codecs)
        {
            FileFormatsList = new RasterSaveDialogFileFormatsList(RasterDialogFileFormatDataContent.Default);
        }

        public string Title { get; set; }
        public bool ShowHelp { get; set; }
        public RasterSaveDialogFileFormatsList FileFormatsList { get; set; }
        public bool AutoProcess { get; set; }
        public bool EnableSizing { get; set; }
        public bool ShowFileOptionsBasicJ2kOptions { get; set; }
        public bool ShowFileOptionsJ2kOptions { get; set; }
        public bool ShowFileOptionsMultipage { get; set; }
        public bool ShowFileOptionsProgressive { get; set; }
        public bool ShowFileOptionsQualityFactor { get; set; }
        public bool ShowFileOptionsStamp { get; set; }
        public bool ShowOptions { get; set; }
        public bool ShowQualityFactor { get; set; }

        public string FileName { get; private set; }
        public RasterImageFormat Format { get; private set; }
        public int BitsPerPixel { get; private set; }

        public DialogResult ShowDialog(IWin32Window owner)
        {
            var formats = FileFormatsList.Formats;
            using (var dialog = new SaveFileDialog())
            {
                dialog.Title = Title;
                dialog.ShowHelp = ShowHelp;
                dialog.AddExtension = true;
                var filter = new System.Text.StringBuilder();
                foreach (var format in formats)
                    filter.Append(filter.Length == 0 ? "" : "|").Append(format.Name).Append(" (*.").Append(format.Extension)
                        .Append(")|*.").Append(format.Extension);
                dialog.Filter = filter.ToString();
                dialog.DefaultExt = formats[0].Extension;
                var result = dialog.ShowDialog(owner);
                if (result == DialogResult.OK)
                {
                    var chosen = formats[System.Math.Max(0, dialog.FilterIndex - 1)];
                    FileName = dialog.FileName;
                    Format = chosen.Format;
                    BitsPerPixel = chosen.BitsPerPixel;
                }
                return result;
            }
        }
    }
}
