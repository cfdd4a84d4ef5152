// Stand-in for the imaging toolkit's thumbnail browser control
// (Leadtools.WinForms.RasterThumbnailBrowser), written from the project's callers. It is an image
// list that loads the files of a folder matching a filter through its Codecs, one item per file,
// either at once (Block) or on a background thread, reporting each file through LoadThumbnail
// (which may cancel) and the end through FinishedLoadingThumbnails.
using System;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Threading;
using Leadtools.Codecs;

namespace Leadtools.WinForms
{
    [Flags]
    public enum RasterThumbnailBrowserLoadFlags
    {
        None = 0,
        Block = 1,
    }

    public class RasterThumbnailBrowserLoadThumbnailEventArgs : CancelEventArgs
    {
        internal RasterThumbnailBrowserLoadThumbnailEventArgs(int index, int total)
        {
            Index = index;
            Total = total;
        }

        public int Index { get; private set; }
        public int Total { get; private set; }
    }

    public class RasterThumbnailBrowser : RasterImageList
    {
        private volatile bool _loading;
        private volatile bool _cancel;

        public event EventHandler<RasterThumbnailBrowserLoadThumbnailEventArgs> LoadThumbnail;
        public event EventHandler FinishedLoadingThumbnails;

        /// <summary>The codecs that load the thumbnails; the control brings its own.</summary>
        public RasterCodecs Codecs { get; set; } = new RasterCodecs();

        public bool IsLoadingThumbnails
        {
            get { return _loading; }
        }

        public void CancelLoadingThumbnails()
        {
            _cancel = true;
        }

        /// <summary>
        /// Adds an item for each file in folder that matches filter (a name or a wildcard pattern),
        /// in name order. With Block it returns when all are loaded; otherwise they load on a
        /// background thread and the events are raised on the control's thread.
        /// </summary>
        public void LoadThumbnails(string folder, string filter, RasterThumbnailBrowserLoadFlags flags)
        {
            // A file is named as the folder the caller gave plus its name, as Windows names it (Mono
            // adds a "/" after a folder that already ends in a backslash).
            var files = Directory.GetFiles(folder, filter).OrderBy(f => f, StringComparer.Ordinal)
                .Select(f => folder.EndsWith("\\") ? folder + Path.GetFileName(f) : f).ToArray();
            _cancel = false;
            if ((flags & RasterThumbnailBrowserLoadFlags.Block) != 0 || !IsHandleCreated)
            {
                LoadFiles(files, action => action());
                return;
            }
            _loading = true;
            var thread = new Thread(() =>
            {
                try
                {
                    LoadFiles(files, action => Invoke(action));
                }
                catch (ObjectDisposedException)
                {
                }
                catch (InvalidOperationException)
                {
                    // The control went away while loading.
                }
                finally
                {
                    _loading = false;
                }
            });
            thread.IsBackground = true;
            thread.Start();
        }

        private void LoadFiles(string[] files, Action<Action> onControlThread)
        {
            for (int i = 0; i < files.Length && !_cancel; i++)
            {
                RasterImageListItem item = null;
                try
                {
                    item = new RasterImageListItem(Codecs.Load(files[i]), 1, files[i]);
                }
                catch (Exception)
                {
                    // A file the codecs cannot read gets no item; it still counts for progress.
                }
                var args = new RasterThumbnailBrowserLoadThumbnailEventArgs(i, files.Length);
                onControlThread(() =>
                {
                    if (item != null) Items.Add(item);
                    var handler = LoadThumbnail;
                    if (handler != null) handler(this, args);
                });
                if (args.Cancel) break;
            }
            onControlThread(() =>
            {
                _loading = false;
                var handler = FinishedLoadingThumbnails;
                if (handler != null) handler(this, EventArgs.Empty);
            });
        }
    }
}
