/*
 * Drives the demo form's Stop, Resume and proxy buttons against a local FileServer and checks what
 * the user sees in message boxes, what lands on disk and which requests the server got. Several
 * tests start from DownloadAndStop in the fixture, which serves a 300000-byte s.bin slowly and
 * stops once all three segments hold bytes. The window w and the server come from that fixture,
 * and each test gets a fresh one with the session folder removed.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using DownloadXFreeDemo_CSharp;
using TestHelpers;
using Xunit;

namespace DownloadXFreeDemoCSharp.Tests
{
    public class StopResumeProxyTests : DownloadFixture
    {
        public StopResumeProxyTests()
            : base(new Form1())
        {
        }

        [Fact]
        public void StopDownloadStopsTheTransfersAndKeepsThePartFiles()
        {
            DownloadAndStop();
            string message = w.NextMessage();
            Assert.StartsWith("Download failed with the following errors:", message);
            Assert.Contains("s.bin --> The download was stopped.", message);
            // After the stop, the session folder holds three files and s.bin itself has not been
            // written.
            Assert.Equal(3, Directory.GetFiles(Session).Length);
            Assert.False(File.Exists("s.bin"));
        }

        [Fact]
        public void ResumeDownloadAsksOnlyForTheMissingRangesAndCompletes()
        {
            byte[] data = DownloadAndStop();
            w.NextMessage();
            // Field 1 of each segment's info is its received byte count; each of the three
            // 100000-byte segments must be partly done, neither empty nor full.
            long[] received = Enumerable.Range(0, 3).Select(i => long.Parse(w.DownloadX.GetFileSegmentInfo(0, i, 1))).ToArray();
            Assert.All(received, r => Assert.InRange(r, 1, 99999));
            // The server is sped up and its request count noted so only the resume's requests are
            // checked.
            server.DelayPerKilobyte = 0;
            int before = server.Requests.Count;
            string part = null;
            w.DownloadX.OnFileDownloadResume += (s, e) => part = e.tempDownloadFile;

            w.Click("btnResumeDownload");
            Assert.Equal("Download completed successfully!", w.NextMessage());
            Assert.Equal(data, File.ReadAllBytes("s.bin"));
            // Completing removes the session folder, and the resume event named a temporary file
            // inside it.
            Assert.False(Directory.Exists(Session));
            Assert.StartsWith(Session, part);
            // Segments run in parallel, so the requests arrive in no fixed order and are sorted
            // the same way on both sides before comparing.
            string[] ranges = server.Requests.Skip(before).OrderBy(r => r.Length).ThenBy(r => r, StringComparer.Ordinal).ToArray();
            // Each segment i must resume at i*100000 plus its received count and end at its own
            // last byte; with 4096 received in segment 1 the line is s.bin bytes=104096-199999
            // followed by a space, the empty proxy-authorization field.
            Assert.Equal(new[] { 0, 1, 2 }.Select(i => "s.bin bytes=" + (i * 100000 + received[i]) + "-" + (i * 100000 + 99999) + " ").OrderBy(r => r.Length).ThenBy(r => r, StringComparer.Ordinal), ranges);
        }

        [Fact]
        public void ResumeWithNothingToResumeOrWhileADownloadRunsIsRefused()
        {
            // Before any download there is no partial data to resume.
            w.Click("btnResumeDownload");
            Assert.Equal("Download cannot be resumed:\r\n\r\nNothing is left to resume.", w.NextMessage());
            DownloadAndStop();
            w.NextMessage();
            // The server is slowed so the first resume is still running when the second click
            // arrives.
            server.DelayPerKilobyte = 20;
            w.Click("btnResumeDownload");
            w.Click("btnResumeDownload");
            Assert.Equal("Download cannot be resumed:\r\n\r\nA download is running.", w.NextMessage());
            // Stopping the running resume ends in a failure message, which is read so no box is
            // left waiting.
            w.Click("btnStopDownload");
            Assert.StartsWith("Download failed", w.NextMessage());
        }

        [Fact]
        public void SetProxySendsTheDownloadsThroughItWithItsCredentials()
        {
            // The proxy is a second FileServer that answers 407 unless Basic credentials for user
            // and secret come with the request.
            using (FileServer proxy = new FileServer { ProxyAuthorization = "Basic " + Convert.ToBase64String(Encoding.ASCII.GetBytes("user:secret")) })
            {
                // Add returns the byte array it stores, so the proxy and the server hold the same
                // p.bin.
                proxy.Files["p.bin"] = server.Add("p.bin", 50000);
                w.Type("txtProxyHost", "127.0.0.1");
                w.Type("txtProxyPort", proxy.Port.ToString());
                w.Type("txtProxyUserName", "user");
                w.Type("txtProxyPassword", "secret");
                w.Click("btnSetProxy");
                // A host that only the proxy serves: the framework sends 127.0.0.1 past any proxy.
                w.AddFile("http://files.example/p.bin");
                w.Click("btnDownload");
                Assert.Equal("Download completed successfully!", w.NextMessage());
                // At least one request reaching the proxy carried the expected credentials as its
                // last field.
                Assert.Contains(proxy.RequestsFor("p.bin"), r => r.EndsWith(proxy.ProxyAuthorization));

                // An empty host goes back to the system's proxy settings.
                w.Type("txtProxyHost", "");
                w.Type("txtProxyPort", "");
                w.Click("btnSetProxy");
                w.Click("btnClearFiles");
                w.AddFile(server.Url("p.bin"));
                w.Click("btnDownload");
                Assert.Equal("Download completed successfully!", w.NextMessage());
                // With the proxy cleared, the download goes straight to the server.
                Assert.NotEmpty(server.RequestsFor("p.bin"));
            }
        }

        [Fact]
        public void GetProxyGivesBackWhatSetProxySetAndOtherProtocolsAreRefused()
        {
            // The first argument selects the protocol; 0 is accepted.
            Assert.True(w.DownloadX.SetProxy(0, "127.0.0.1:3128", "user", "secret", 1));
            // Fields 0 to 3 give back the host and port, user name, password and the last argument
            // as text.
            Assert.Equal(new[] { "127.0.0.1:3128", "user", "secret", "1" }, Enumerable.Range(0, 4).Select(f => w.DownloadX.GetProxy(0, (short)f)));
            Assert.False(w.DownloadX.SetProxy(1, "127.0.0.1:3128", "", "", 0));
            Assert.Equal("The Free Edition supports HTTP proxies only.", w.DownloadX.GetLastErrorDesc());
            // The refused call leaves the earlier setting in place.
            Assert.Equal("127.0.0.1:3128", w.DownloadX.GetProxy(0, 0));
        }
    }
}
