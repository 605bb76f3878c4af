// Stand-in for the download ActiveX control (class id d0692779-6398-4409-a219-89318ad8f254),
// which this machine cannot create without COM. The stand-in AxHost beside it creates it. It is
// the Free Edition: a progress bar over a list with one row per queued file, downloads over HTTP
// in segments with the framework's HttpWebRequest, HTTP only, 100 MB a file, 10 files. Events
// reach the sinks advised on its connection point, on the thread that owns the control.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
using System.Windows.Forms;
using AxDownloadXFreeLib;

namespace DownloadXFreeLib
{
    [Guid("d0692779-6398-4409-a219-89318ad8f254")]
    public class DownloadXControl : UserControl, IDownloadX, IConnectionPointContainer, IConnectionPoint
    {
        private const long MaxFileSize = 100 * 1024 * 1024;
        private const int MaxFiles = 10;
        private const string Stopped = "The download was stopped.";
        private const string TooLarge = "The Free Edition downloads files of 100 MB at most.";

        private readonly ProgressBar progressBar = new ProgressBar();
        private readonly ListView list = new ListView { View = View.Details, FullRowSelect = true };
        private readonly string[] headers = { "File name", "File size (KB)", "Downloaded size (KB)", "Downloaded percent", "Downloaded time", "Remain size (KB)", "Remain percent", "Remain time", "Rate (KB/s)", "URL path only", "URL", "Number of file segments" };
        private readonly int[] widths = Enumerable.Repeat(100, 12).ToArray();
        private List<int> columns = Enumerable.Range(0, 12).ToList();
        private bool barVisible = true;
        private int barTop, barHeight = 20;

        private readonly List<FileItem> files = new List<FileItem>();
        private int nextFileId, lastError;
        private string lastErrorDesc = "";
        private readonly Dictionary<int, _IDownloadXEvents> sinks = new Dictionary<int, _IDownloadXEvents>();
        private int nextCookie = 1;

        private bool running;
        private volatile bool stopping;
        private List<FileItem> run = new List<FileItem>();
        private string sessionFolder;
        private readonly List<WebRequest> requests = new List<WebRequest>();
        private string[] proxySettings = { "", "", "", "0" };
        private WebProxy proxy;

        public DownloadXControl()
        {
            // Its own font and colour, as an ActiveX control has: the host reads them from here.
            Font = new Font(DefaultFont, DefaultFont.Style);
            BackColor = SystemColors.Control;
            Controls.Add(list);
            Controls.Add(progressBar);
            RefreshColumns();
        }

        private class FileItem
        {
            public int Id, SegmentCount;
            public Uri Uri;
            public string Url, SavePath, Referer, UserName, Password, Error;
            public long Size;
            public bool Ranges, Done;
            public long[] Starts, Lengths, Received;
            public long ReceivedBefore;
            public double Seconds, Rate;
            public DateTime Started, Reported;
            public ListViewItem Row;

            public long Downloaded
            {
                get { return Received == null ? 0 : Received.Sum(); }
            }
        }

        //
        // The window: the progress bar, and under it the list with its columns.
        //

        protected override void OnLayout(LayoutEventArgs e)
        {
            progressBar.Visible = barVisible;
            progressBar.SetBounds(0, barTop, ClientSize.Width, barHeight);
            int top = barVisible ? barTop + barHeight : 0;
            list.SetBounds(0, top, ClientSize.Width, Math.Max(0, ClientSize.Height - top));
        }

        uint IDownloadX.BackColor
        {
            get { return (uint)ColorTranslator.ToOle(BackColor); }
            set { BackColor = ColorTranslator.FromOle((int)value); }
        }

        stdole.IFontDisp IDownloadX.Font
        {
            get { return new FontDisp(Font); }
            set { let_Font(value); }
        }

        public void let_Font(stdole.IFontDisp ppFont)
        {
            Font = ((FontDisp)ppFont).Font;
        }

        int IDownloadX.Window
        {
            get { return Handle.ToInt32(); }
        }

        public string Columns
        {
            get { return string.Join(";", columns); }
            set
            {
                columns = value.Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries).Select(int.Parse).ToList();
                RefreshColumns();
            }
        }

        public uint ColumnsForeColor
        {
            get { return (uint)ColorTranslator.ToOle(list.ForeColor); }
            set { list.ForeColor = ColorTranslator.FromOle((int)value); }
        }

        public uint ColumnsBackColor
        {
            get { return (uint)ColorTranslator.ToOle(list.BackColor); }
            set { list.BackColor = ColorTranslator.FromOle((int)value); }
        }

        public void SetColumn(short columnId, string headerText, int width)
        {
            headers[columnId] = headerText;
            widths[columnId] = width;
            RefreshColumns();
        }

        public string GetColumn(short columnId, short field)
        {
            return field == 0 ? headers[columnId] : widths[columnId].ToString();
        }

        private void RefreshColumns()
        {
            list.Columns.Clear();
            foreach (int id in columns)
                list.Columns.Add(headers[id], widths[id]);
            files.ForEach(UpdateRow);
        }

        public void SetProgressBar(bool visible, int topMargin, int height)
        {
            barVisible = visible;
            if (topMargin != -1)
                barTop = topMargin;
            if (height != -1)
                barHeight = height;
            PerformLayout();
        }

        public int GetProgressBar(short field)
        {
            return new[] { barVisible ? 1 : 0, barTop, barHeight }[field];
        }

        private void UpdateRow(FileItem f)
        {
            string[] cells = columns.Select(id => GetFileInfo(f.Id, (short)id)).ToArray();
            f.Row.SubItems.Clear();
            f.Row.Text = cells.FirstOrDefault() ?? "";
            for (int i = 1; i < cells.Length; i++)
                f.Row.SubItems.Add(cells[i]);
        }

        private void UpdateBar()
        {
            long size = run.Sum(f => Math.Max(f.Size, 0));
            progressBar.Value = size == 0 ? 0 : (int)(run.Sum(f => f.Downloaded) * 100 / size);
        }

        //
        // The settings that govern a transfer.
        //

        public bool CommonSaveFolder { get; set; }

        public string DownloadSessionTempSubfolder { get; set; } = "downloads-session";

        public int ReceiveBufferSize { get; set; } = 65536;

        public int MinFileSegmentSize { get; set; } = 16384;

        public int ConcurrentDownloadFileCount { get; set; } = 3;

        public bool AutoRemoveCompletedFiles { get; set; }

        /// <summary>
        /// Seconds, as RetryWait.
        /// </summary>
        public int ConnectionTimeout { get; set; } = 30;

        public int RetryWait { get; set; } = 1;

        public int RetryCount { get; set; } = 2;

        public int GetLastError()
        {
            return lastError;
        }

        public string GetLastErrorDesc()
        {
            return lastErrorDesc;
        }

        private bool Error(int code, string desc)
        {
            lastError = code;
            lastErrorDesc = desc;
            return false;
        }

        //
        // The file list.
        //

        public int AddFile(string url, int fileSize, string savePath, int segmentCount, string referer, string userName, string password, short options)
        {
            Uri uri;
            if (!Uri.TryCreate(url, UriKind.Absolute, out uri))
                Error(1, "The URL is empty or malformed.");
            else if (uri.Scheme != Uri.UriSchemeHttp)
                Error(2, "The Free Edition supports the HTTP protocol only.");
            else if (fileSize > MaxFileSize)
                Error(3, TooLarge);
            else if (files.Count >= MaxFiles)
                Error(4, "The Free Edition downloads 10 files at most.");
            else
            {
                // A save path that starts with a backslash, or a relative one, is under the working
                // directory.
                FileItem f = new FileItem { Id = nextFileId++, Uri = uri, Url = url, Size = fileSize, SegmentCount = segmentCount, Referer = referer, UserName = userName, Password = password };
                f.SavePath = Path.Combine(Environment.CurrentDirectory, savePath.TrimStart('\\'));
                f.Row = list.Items.Add("");
                files.Add(f);
                UpdateRow(f);
                return f.Id;
            }
            return -1;
        }

        public bool RemoveFile(int fileId)
        {
            FileItem f = files.Find(x => x.Id == fileId);
            if (f == null)
                return Error(8, "No file has the id " + fileId + ".");
            files.Remove(f);
            list.Items.Remove(f.Row);
            return true;
        }

        public bool ClearFiles()
        {
            files.Clear();
            list.Items.Clear();
            return true;
        }

        public string GetFileInfo(int fileId, short field)
        {
            FileItem f = files.First(x => x.Id == fileId);
            long downloaded = f.Downloaded, remain = f.Size - downloaded;
            bool known = f.Size > 0;
            switch (field)
            {
                case 0: return Path.GetFileName(f.SavePath);
                case 1: return known ? (f.Size / 1024).ToString() : "";
                case 2: return (downloaded / 1024).ToString();
                case 3: return known ? downloaded * 100 / f.Size + "%" : "";
                case 4: return TimeSpan.FromSeconds((int)f.Seconds).ToString();
                case 5: return known ? (remain / 1024).ToString() : "";
                case 6: return known ? remain * 100 / f.Size + "%" : "";
                case 7: return f.Rate > 0 ? TimeSpan.FromSeconds((int)(remain / 1024 / f.Rate)).ToString() : "";
                case 8: return f.Rate.ToString("0.0");
                case 9: return f.Uri.AbsolutePath;
                case 10: return f.Url;
                default: return (f.Starts == null ? f.SegmentCount : f.Starts.Length).ToString();
            }
        }

        public string GetFileSegmentInfo(int fileId, int segmentIndex, short field)
        {
            FileItem f = files.First(x => x.Id == fileId);
            long size = f.Lengths[segmentIndex], received = f.Received[segmentIndex];
            return new[] { size, received, size - received }[field].ToString();
        }

        //
        // Downloads.
        //

        public bool Download()
        {
            return Start(false);
        }

        public bool ResumeDownload()
        {
            return Start(true);
        }

        public void StopDownload()
        {
            if (!running)
                return;
            stopping = true;
            lock (requests)
                requests.ForEach(r => r.Abort());
        }

        public bool ClearDownloadSessionTempSubfolder()
        {
            if (DownloadSessionTempSubfolder == "")
                return Error(10, "No session subfolder is set.");
            string folder = Path.Combine(Path.GetTempPath(), DownloadSessionTempSubfolder);
            if (Directory.Exists(folder))
                Directory.Delete(folder, true);
            return true;
        }

        private string PartPath(FileItem f, int segmentIndex)
        {
            return Path.Combine(sessionFolder, f.Id + "." + segmentIndex + ".part");
        }

        private bool HasParts(FileItem f)
        {
            return f.Starts != null && File.Exists(PartPath(f, 0));
        }

        private bool Start(bool resume)
        {
            if (running)
                return Error(6, "A download is running.");
            List<FileItem> pending = files.Where(f => !f.Done).ToList();
            sessionFolder = Path.Combine(Path.GetTempPath(), DownloadSessionTempSubfolder);
            if (pending.Count == 0 || resume && !pending.Any(HasParts))
                return Error(5, resume ? "Nothing is left to resume." : "No file is queued.");
            run = pending;
            running = true;
            stopping = false;
            new Thread(() => Run(pending, resume)) { IsBackground = true }.Start();
            return true;
        }

        /// <summary>
        /// Downloads the files, ConcurrentDownloadFileCount at a time, then reports the whole run.
        /// </summary>
        private void Run(List<FileItem> pending, bool resume)
        {
            Queue<FileItem> queue = new Queue<FileItem>(pending);
            bool result = true;
            List<Thread> workers = Enumerable.Range(0, Math.Max(1, Math.Min(ConcurrentDownloadFileCount, pending.Count))).Select(n => new Thread(() =>
            {
                FileItem f;
                while (true)
                {
                    lock (queue)
                    {
                        if (queue.Count == 0)
                            return;
                        f = queue.Dequeue();
                    }
                    string error = Fetch(f, resume);
                    if (error != null)
                        result = false;
                    FileItem done = f;
                    Post(() =>
                    {
                        done.Done = error == null;
                        if (error != null)
                            Error(9, error);
                        Raise(s => s.OnFileDownloadComplete(done.Id, error == null));
                        if (done.Done && AutoRemoveCompletedFiles)
                            RemoveFile(done.Id);
                    });
                }
            })).ToList();
            workers.ForEach(t => t.Start());
            workers.ForEach(t => t.Join());
            Post(() =>
            {
                running = false;
                Raise(s => s.OnDownloadComplete(result));
            });
        }

        /// <summary>
        /// Downloads one file: its size, its segments into part files in the session folder, then
        /// the parts joined at its save path. Returns why it failed, or null.
        /// </summary>
        private string Fetch(FileItem f, bool resume)
        {
            try
            {
                if (stopping)
                    return Stopped;
                if (resume && HasParts(f))
                {
                    string part = PartPath(f, 0);
                    Post(() => Raise(s => s.OnFileDownloadResume(f.Url, f.Id, part)));
                }
                else
                {
                    Probe(f);
                    if (f.Size > MaxFileSize)
                        return TooLarge;
                    int count = f.Ranges ? Math.Max(1, Math.Min(f.SegmentCount, (int)(f.Size / Math.Max(1, MinFileSegmentSize)))) : 1;
                    f.Starts = new long[count];
                    f.Lengths = new long[count];
                    f.Received = new long[count];
                    for (int i = 0; i < count; i++)
                    {
                        f.Starts[i] = f.Size / count * i;
                        f.Lengths[i] = i == count - 1 ? f.Size - f.Starts[i] : f.Size / count;
                        File.Delete(PartPath(f, i));
                    }
                    Post(() => Raise(s => s.OnFileDownloadStart(f.Id, (int)f.Size, count)));
                }
                Directory.CreateDirectory(sessionFolder);
                f.Error = null;
                f.Started = DateTime.Now;
                f.ReceivedBefore = Enumerable.Range(0, f.Starts.Length).Sum(i => File.Exists(PartPath(f, i)) ? new FileInfo(PartPath(f, i)).Length : 0);
                List<Thread> segments = Enumerable.Range(0, f.Starts.Length).Select(i => new Thread(() => FetchSegment(f, i))).ToList();
                segments.ForEach(t => t.Start());
                segments.ForEach(t => t.Join());
                if (f.Error != null)
                    return f.Error;
                Directory.CreateDirectory(Path.GetDirectoryName(f.SavePath));
                using (FileStream output = File.Create(f.SavePath))
                    for (int i = 0; i < f.Starts.Length; i++)
                        using (FileStream input = File.OpenRead(PartPath(f, i)))
                            input.CopyTo(output);
                for (int i = 0; i < f.Starts.Length; i++)
                    File.Delete(PartPath(f, i));
                return null;
            }
            catch (Exception e)
            {
                return stopping ? Stopped : e.Message;
            }
        }

        /// <summary>
        /// Asks for the first byte: the answer tells the size, the last-modified time and whether
        /// the server serves ranges.
        /// </summary>
        private void Probe(FileItem f)
        {
            HttpWebRequest request = Request(f);
            request.AddRange(0, 0);
            using (HttpWebResponse response = (HttpWebResponse)request.GetResponse())
            {
                f.Ranges = response.StatusCode == HttpStatusCode.PartialContent;
                long size = f.Ranges ? long.Parse(response.Headers["Content-Range"].Split('/')[1]) : response.ContentLength;
                if (f.Size < 0)
                {
                    f.Size = size;
                    string lastModified = response.Headers["Last-Modified"] ?? "";
                    Post(() => Raise(s => s.OnGetFileSizeLastModified(f.Url, (int)size, lastModified)));
                }
            }
        }

        private void FetchSegment(FileItem f, int i)
        {
            for (int attempt = 0; ; attempt++)
            {
                try
                {
                    FetchRange(f, i);
                    return;
                }
                catch (Exception e)
                {
                    WebException web = e as WebException;
                    bool final = stopping || attempt >= RetryCount || web != null && web.Status == WebExceptionStatus.ProtocolError;
                    if (final)
                    {
                        Report(f, i, true);
                        lock (f)
                            f.Error = f.Error ?? (stopping ? Stopped : e.Message);
                        return;
                    }
                    Thread.Sleep(RetryWait * 1000);
                }
            }
        }

        /// <summary>
        /// Fetches what the segment's part file lacks and appends it there.
        /// </summary>
        private void FetchRange(FileItem f, int i)
        {
            string part = PartPath(f, i);
            f.Received[i] = f.Ranges && File.Exists(part) ? new FileInfo(part).Length : 0;
            if (f.Received[i] < f.Lengths[i])
            {
                HttpWebRequest request = Request(f);
                if (f.Ranges)
                    request.AddRange(f.Starts[i] + f.Received[i], f.Starts[i] + f.Lengths[i] - 1);
                lock (requests)
                    requests.Add(request);
                try
                {
                    using (WebResponse response = request.GetResponse())
                    using (Stream input = response.GetResponseStream())
                    using (FileStream output = new FileStream(part, f.Received[i] > 0 ? FileMode.Append : FileMode.Create))
                    {
                        byte[] buffer = new byte[ReceiveBufferSize];
                        int read;
                        while (!stopping && (read = input.Read(buffer, 0, buffer.Length)) > 0)
                        {
                            output.Write(buffer, 0, read);
                            f.Received[i] += read;
                            Report(f, i, false);
                        }
                    }
                }
                finally
                {
                    lock (requests)
                        requests.Remove(request);
                }
                if (f.Received[i] < f.Lengths[i])
                    throw new IOException("The connection closed before the segment was complete.");
            }
            Report(f, i, true);
        }

        private HttpWebRequest Request(FileItem f)
        {
            HttpWebRequest request = (HttpWebRequest)WebRequest.Create(f.Uri);
            request.Timeout = request.ReadWriteTimeout = ConnectionTimeout * 1000;
            // The segments of all files go at once, past the default of two connections a server.
            request.ServicePoint.ConnectionLimit = int.MaxValue;
            if (!string.IsNullOrEmpty(f.Referer))
                request.Referer = f.Referer;
            if (!string.IsNullOrEmpty(f.UserName))
                request.Credentials = new NetworkCredential(f.UserName, f.Password);
            if (proxy != null)
                request.Proxy = proxy;
            return request;
        }

        /// <summary>
        /// Raises the progress of a segment and its file, at most five times a second a file but
        /// always when the segment ends.
        /// </summary>
        private void Report(FileItem f, int i, bool always)
        {
            DateTime now = DateTime.Now;
            lock (f)
            {
                if (!always && (now - f.Reported).TotalMilliseconds < 200)
                    return;
                f.Reported = now;
            }
            int segmentSize = (int)f.Lengths[i], segmentReceived = (int)f.Received[i];
            long downloaded = f.Downloaded, remain = f.Size - downloaded;
            f.Seconds = (now - f.Started).TotalSeconds;
            f.Rate = f.Seconds > 0 ? (downloaded - f.ReceivedBefore) / 1024.0 / f.Seconds : 0;
            int remainTime = f.Rate > 0 ? (int)(remain / 1024 / f.Rate) : 0;
            double rate = f.Rate;
            Post(() =>
            {
                Raise(s => s.OnFileSegmentDownloadProgress(f.Id, i, segmentSize, segmentReceived, segmentSize - segmentReceived));
                Raise(s => s.OnFileDownloadProgress(f.Id, (int)f.Size, (int)downloaded, (int)f.Seconds, (int)remain, remainTime, rate));
                if (files.Contains(f))
                    UpdateRow(f);
                UpdateBar();
            });
        }

        //
        // The proxy.
        //

        public bool SetProxy(short protocolId, string proxyServer, string proxyUserName, string proxyPassword, short method)
        {
            if (protocolId != 0)
                return Error(7, "The Free Edition supports HTTP proxies only.");
            proxySettings = new[] { proxyServer, proxyUserName, proxyPassword, method.ToString() };
            // An empty server goes back to the system's proxy settings.
            proxy = string.IsNullOrEmpty(proxyServer) ? null : new WebProxy("http://" + proxyServer);
            if (proxy != null && !string.IsNullOrEmpty(proxyUserName))
                proxy.Credentials = new NetworkCredential(proxyUserName, proxyPassword);
            return true;
        }

        public string GetProxy(short protocolId, short field)
        {
            return proxySettings[field];
        }

        //
        // Events: the connection point for _IDownloadXEvents, and raising on the control's thread.
        //

        private void Post(Action action)
        {
            if (IsHandleCreated)
                BeginInvoke(action);
        }

        private void Raise(Action<_IDownloadXEvents> call)
        {
            foreach (_IDownloadXEvents sink in sinks.Values.ToList())
                call(sink);
        }

        /// <summary>
        /// Enumerating the connection points throws NotImplementedException in this stub, whereas a
        /// COM IConnectionPointContainer returns an enumerator over its connection points; here the
        /// single point for _IDownloadXEvents can be reached only through FindConnectionPoint.
        /// </summary>
        void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(_IDownloadXEvents).GUID)
                throw new COMException("No connection point for this interface.", unchecked((int)0x80040200));
            ppCP = this;
        }

        void IConnectionPoint.GetConnectionInterface(out Guid pIID)
        {
            pIID = typeof(_IDownloadXEvents).GUID;
        }

        void IConnectionPoint.GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
        {
            ppCPC = this;
        }

        void IConnectionPoint.Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = nextCookie++;
            sinks.Add(pdwCookie, (_IDownloadXEvents)pUnkSink);
        }

        /// <summary>
        /// A cookie that was never advised, or was already unadvised, is ignored here without any
        /// error, whereas a COM IConnectionPoint reports such a cookie as having no connection.
        /// </summary>
        void IConnectionPoint.Unadvise(int dwCookie)
        {
            sinks.Remove(dwCookie);
        }

        /// <summary>
        /// Enumerating the advised connections throws NotImplementedException in this stub, unlike
        /// a COM IConnectionPoint, which returns an enumerator of the current sinks and their
        /// cookies.
        /// </summary>
        void IConnectionPoint.EnumConnections(out IEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }
    }
}
