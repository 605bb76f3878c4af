/*
 * Runs the demo form against a test HTTP server: adding files, refusals, and full downloads, whose
 * saved bytes, list cells, bar value and server request log are checked. Each test adds its own
 * files to the server through the fixture, and the control's file ids start at 0 in every test. A
 * test reads the form's message boxes in the order they appeared, so a refusal shown during a
 * running download comes before the completion message.
 */
using System.Collections.Generic;
using System.IO;
using DownloadXFreeDemo_CSharp;
using TestHelpers;
using Xunit;

namespace DownloadXFreeDemoCSharp.Tests
{
    public class DownloadTests : DownloadFixture
    {
        public DownloadTests()
            : base(new Form1())
        {
        }

        [Fact]
        public void AddFileListsTheFileAndClearsTheBoxes()
        {
            server.Add("a.bin", 1000);
            w.Type("txtFileUserName", "user");
            w.AddFile(server.Url("a.bin"));
            Assert.Equal("", w.Find<System.Windows.Forms.TextBox>("txtFileURL").Text);
            Assert.Equal("", w.Find<System.Windows.Forms.TextBox>("txtFileUserName").Text);
            Assert.Equal("a.bin", w.List.Items[0].Text);
            // Field 10 of GetFileInfo is the full URL; id 0 is the first file added.
            Assert.Equal(server.Url("a.bin"), w.DownloadX.GetFileInfo(0, 10));
        }

        [Fact]
        public void AddFileRefusesAnEmptyUrlAnotherSchemeAndAnEleventhFile()
        {
            w.AddFile("");
            Assert.Contains("The file cannot be added", w.NextMessage());
            w.AddFile("ftp://127.0.0.1/a.bin");
            Assert.Contains("HTTP protocol only", w.NextMessage());
            // After a refusal the URL box keeps its text, unlike the success case above.
            Assert.Equal("ftp://127.0.0.1/a.bin", w.Find<System.Windows.Forms.TextBox>("txtFileURL").Text);
            // Ten files are accepted with no message; the eleventh reaches the control's limit of
            // ten.
            for (int i = 0; i < 10; i++)
                w.AddFile(server.Url(i + ".bin"));
            Assert.Empty(w.Messages);
            w.AddFile(server.Url("10.bin"));
            Assert.Contains("10 files at most", w.NextMessage());
            Assert.Equal(server.Url("10.bin"), w.Find<System.Windows.Forms.TextBox>("txtFileURL").Text);
            Assert.Equal(10, w.List.Items.Count);
        }

        [Fact]
        public void ClearFilesEmptiesTheList()
        {
            w.AddFile(server.Url("a.bin"));
            w.AddFile(server.Url("b.bin"));
            w.Click("btnClearFiles");
            Assert.Empty(w.List.Items);
        }

        [Fact]
        public void DownloadSavesTheFileFromItsSegmentsAndClearsTheSession()
        {
            byte[] data = server.Add("c.bin", 300000);
            w.AddFile(server.Url("c.bin"));
            w.Click("btnDownload");
            Assert.Equal("Download completed successfully!", w.NextMessage());
            Assert.Equal(data, File.ReadAllBytes("c.bin"));
            Assert.False(Directory.Exists(Session));
            // With the default column order, sub-item 3 is the "Downloaded percent" cell.
            Assert.Equal("100%", w.List.Items[0].SubItems[3].Text);
            Assert.Equal(100, w.Bar.Value);
            // The probe for the size, then three segments.
            Assert.Equal(new[] { "c.bin bytes=0-0 ", "c.bin bytes=0-99999 ", "c.bin bytes=100000-199999 ", "c.bin bytes=200000-299999 " }, Sorted(server.RequestsFor("c.bin")));
        }

        [Fact]
        public void AFailedFileIsReportedWithItsReason()
        {
            byte[] data = server.Add("d.bin", 5000);
            w.AddFile(server.Url("d.bin"));
            w.AddFile(server.Url("missing.bin"));
            w.Click("btnDownload");
            string message = w.NextMessage();
            Assert.StartsWith("Download failed with the following errors:", message);
            Assert.Contains("missing.bin --> ", message);
            // A 404 is a protocol error, so the segment is not retried and the server's status
            // text reaches the message.
            Assert.Contains("404", message);
            Assert.DoesNotContain("d.bin", message);
            Assert.Equal(data, File.ReadAllBytes("d.bin"));
            // After a failure the session folder is kept, unlike after the success above.
            Assert.True(Directory.Exists(Session));
        }

        [Fact]
        public void AServerThatIgnoresRangeGivesTheFileInOneSegment()
        {
            byte[] data = server.Add("e.bin", 300000);
            // A plain 200 answer to the probe means no range support, so the whole file comes in
            // one segment.
            server.IgnoreRange = true;
            int segments = 0;
            w.DownloadX.OnFileDownloadStart += (s, e) => segments = e.segmentCount;
            w.AddFile(server.Url("e.bin"));
            w.Click("btnDownload");
            Assert.Equal("Download completed successfully!", w.NextMessage());
            Assert.Equal(1, segments);
            Assert.Equal(data, File.ReadAllBytes("e.bin"));
        }

        [Fact]
        public void AFileOver100MBIsRefused()
        {
            // A size given to AddFile above 100 MB is refused at once with -1.
            Assert.Equal(-1, w.DownloadX.AddFile(server.Url("f.bin"), 100 * 1024 * 1024 + 1, "\\f.bin", 3, "", "", "", 0));
            Assert.Contains("100 MB", w.DownloadX.GetLastErrorDesc());

            server.Add("f.bin", 100 * 1024 * 1024 + 1);
            // Added through the form, the file is accepted, so the limit shows up only once the
            // probe reports the size. No file is written at the save path.
            w.AddFile(server.Url("f.bin"));
            w.Click("btnDownload");
            Assert.Contains("f.bin --> The Free Edition downloads files of 100 MB at most.", w.NextMessage());
            Assert.False(File.Exists("f.bin"));
        }

        [Fact]
        public void DownloadWithNoFileOrWhileOneRunsIsRefused()
        {
            w.Click("btnDownload");
            Assert.Contains("No file is queued.", w.NextMessage());
            server.Add("g.bin", 300000);
            // Slows the server so that the second click lands while the first download still runs.
            server.DelayPerKilobyte = 5;
            w.AddFile(server.Url("g.bin"));
            w.Click("btnDownload");
            w.Click("btnDownload");
            Assert.Contains("A download is running.", w.NextMessage());
            Assert.Equal("Download completed successfully!", w.NextMessage());
        }

        private static string[] Sorted(List<string> requests)
        {
            // The segment requests run concurrently and are logged in any order; an ordinal sort
            // makes the comparison stable.
            requests.Sort(string.CompareOrdinal);
            return requests.ToArray();
        }
    }
}
