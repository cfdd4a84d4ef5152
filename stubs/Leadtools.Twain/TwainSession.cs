// Stand-in for the imaging toolkit's scanner session: a device with one stand-in source whose Acquire delivers a generated page.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Leadtools.Twain
{
    [Flags]
    public enum TwainStartupFlags { None = 0 }

    [Flags]
    public enum TwainUserInterfaceFlags { None = 0, Show = 1 }

    public enum TwainExceptionCode { InvalidDll, NotStarted }

    public class TwainException : Exception
    {
        internal TwainException(TwainExceptionCode code, string message) : base(message) { Code = code; }

        public TwainExceptionCode Code { get; private set; }
    }

    public class TwainAcquirePageEventArgs : EventArgs
    {
        internal TwainAcquirePageEventArgs(RasterImage image) { Image = image; }

        /// <summary>The scanned page.</summary>
        public RasterImage Image { get; private set; }
    }

    public class TwainSession
    {
        private const string SourceName = "Stand-in scanner";
        private bool _started;
        private int _pagesScanned;

        public event EventHandler<TwainAcquirePageEventArgs> AcquirePage;

        /// <summary>The stand-in source is always there.</summary>
        public static bool IsAvailable(IWin32Window owner) { return true; }

        public void Startup(IWin32Window owner, string manufacturer, string productFamily, string version, string application, TwainStartupFlags flags)
        {
            // Every argument is ignored, and nothing here can fail. In the toolkit, Startup opens
            // the TWAIN source manager and throws a TwainException when that fails.
            _started = true;
        }

        public void Shutdown()
        {
            _started = false;
        }

        /// <summary>There is only one source; selecting (by name, or with an empty name as a choice) picks it.</summary>
        public void SelectSource(string sourceName)
        {
            if (!_started) throw new TwainException(TwainExceptionCode.NotStarted, "The scanner session has not been started");
        }

        public string SelectedSourceName { get { return SourceName; } }

        /// <summary>Scans one page (an A4 sheet at 100 dpi, 24 bits) and hands it to AcquirePage.</summary>
        public void Acquire(TwainUserInterfaceFlags flags)
        {
            // The flags are ignored, so no scanner window appears even with Show. In the toolkit,
            // Show brings up the source's own user interface before the scan.
            if (!_started) throw new TwainException(TwainExceptionCode.NotStarted, "The scanner session has not been started");
            _pagesScanned++;
            using (var page = new Bitmap(827, 1169, System.Drawing.Imaging.PixelFormat.Format24bppRgb))
            {
                page.SetResolution(100, 100);
                using (var g = Graphics.FromImage(page))
                using (var font = new Font(FontFamily.GenericSansSerif, 24f, GraphicsUnit.Pixel))
                {
                    g.Clear(Color.White);
                    g.DrawRectangle(Pens.Black, 40, 40, 746, 1088);
                    g.DrawString(SourceName + " - page " + _pagesScanned, font, Brushes.Black, 60, 60);
                    g.DrawString(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), font, Brushes.Black, 60, 100);
                    for (int y = 180; y < 1080; y += 40) g.DrawLine(Pens.Gray, 60, y, 60 + (y * 37 % 600) + 100, y);
                    g.FillEllipse(Brushes.SteelBlue, 560, 900, 180, 180);
                }
                var handler = AcquirePage;
                if (handler != null) handler(this, new TwainAcquirePageEventArgs(new RasterImage(page)));
            }
        }
    }
}
