using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace TestHelpers
{
    /// <summary>
    /// A demo's window with a file server beside it; the session folder that the demos name is
    /// cleared first, and the files saved under the working directory are deleted after.
    /// </summary>
    public abstract class DownloadFixture : IDisposable
    {
        public static readonly string Session = Path.Combine(Path.GetTempPath(), "session-9F0345E1-BE85-4734-8B09-B018469BFA11");
        protected readonly FileServer server = new FileServer();
        protected readonly DemoWindow w;

        protected DownloadFixture(Form form)
        {
            if (Directory.Exists(Session))
                Directory.Delete(Session, true);
            w = new DemoWindow(form);
        }

        public void Dispose()
        {
            w.Dispose();
            server.Dispose();
            foreach (string name in server.Files.Keys)
                File.Delete(name);
        }

        /// <summary>Starts a slow download of s.bin and stops it once every segment has bytes.</summary>
        protected byte[] DownloadAndStop()
        {
            byte[] data = server.Add("s.bin", 300000);
            server.DelayPerKilobyte = 20;
            bool started = false;
            w.DownloadX.OnFileDownloadStart += (s, e) => started = true;
            w.AddFile(server.Url("s.bin"));
            w.Click("btnDownload");
            Assert.True(w.WaitFor(() => started && Enumerable.Range(0, 3).All(i => w.DownloadX.GetFileSegmentInfo(0, i, 1) != "0")));
            w.Click("btnStopDownload");
            return data;
        }
    }
}
