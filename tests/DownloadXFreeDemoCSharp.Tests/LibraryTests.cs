/*
 * Checks the AxDownloadX wrapper from the outside: two event multicasters must raise every event
 * on the control with its arguments intact, appearance and column settings must land on the inner
 * list and progress bar, and an uncreated control must refuse calls. The first two tests host the
 * control through DemoWindow, which shows the form and finds the control by the name DownloadX.
 */
using System.Collections.Generic;
using System.Linq;
using System.Drawing;
using System.Windows.Forms;
using AxDownloadXFreeLib;
using DownloadXFreeDemo_CSharp;
using TestHelpers;
using Xunit;

namespace DownloadXFreeDemoCSharp.Tests
{
    public class LibraryTests
    {
        [Fact]
        public void BothMulticastersForwardEveryEventToAxDownloadX()
        {
            // A bare form is enough here; the control only needs the name DownloadX so that
            // DemoWindow.DownloadX can find it.
            using (DemoWindow w = new DemoWindow(new Form { Controls = { new AxDownloadX { Name = "DownloadX" } } }))
            {
                AxDownloadX ax = w.DownloadX;
                List<string> seen = new List<string>();
                // A wrong sender is recorded as the word sender, so the final comparison also
                // proves each event comes from ax itself.
                ax.OnGetFileSizeLastModified += (s, e) => seen.Add(s == ax ? "size " + e.url + " " + e.fileSize + " " + e.lastModified : "sender");
                ax.OnDownloadComplete += (s, e) => seen.Add("done " + e.result);
                ax.OnFileDownloadComplete += (s, e) => seen.Add("file done " + e.fileId + " " + e.result);
                ax.OnFileDownloadProgress += (s, e) => seen.Add("progress " + e.fileId + " " + e.fileSize + " " + e.downloadedSize + " " + e.downloadedTime + " " + e.remainSize + " " + e.remainTime + " " + e.rate);
                ax.OnFileSegmentDownloadProgress += (s, e) => seen.Add("segment " + e.fileId + " " + e.segmentIndex + " " + e.segmentSize + " " + e.segmentDownloadedSize + " " + e.segmentRemainSize);
                ax.OnFileDownloadStart += (s, e) => seen.Add("start " + e.fileId + " " + e.fileSize + " " + e.segmentCount);
                ax.OnFileDownloadResume += (s, e) => seen.Add("resume " + e.url + " " + e.fileId + " " + e.tempDownloadFile);
                // Both multicasters, one from each library namespace, are driven through the same
                // event interface so the same calls check both.
                DownloadXFreeLib._IDownloadXEvents[] multicasters = { new AxDownloadXFreeLib.AxDownloadXEventMulticaster(ax), new AxDownloadXProLib.AxDownloadXEventMulticaster(ax) };
                foreach (DownloadXFreeLib._IDownloadXEvents m in multicasters)
                {
                    m.OnGetFileSizeLastModified("u", 9, "t");
                    m.OnDownloadComplete(true);
                    m.OnFileDownloadComplete(1, false);
                    // Arguments map in order to fileId, fileSize, downloadedSize, downloadedTime,
                    // remainSize, remainTime and rate, which is why the expected line reads
                    // progress 1 9 4 2 5 3 1.5.
                    m.OnFileDownloadProgress(1, 9, 4, 2, 5, 3, 1.5);
                    m.OnFileSegmentDownloadProgress(1, 2, 3, 1, 2);
                    m.OnFileDownloadStart(1, 9, 3);
                    m.OnFileDownloadResume("u", 1, "p");
                }
                string[] once = { "size u 9 t", "done True", "file done 1 False", "progress 1 9 4 2 5 3 1.5", "segment 1 2 3 1 2", "start 1 9 3", "resume u 1 p" };
                // Each multicaster adds seven lines in call order, so the expected list is those
                // seven lines twice; a missed, doubled or reordered event fails here.
                Assert.Equal(new List<string>(once).Concat(once), seen);
            }
        }

        [Fact]
        public void PropertiesAndColumnsReachTheControl()
        {
            using (DemoWindow w = new DemoWindow(new Form1()))
            {
                AxDownloadX ax = w.DownloadX;
                ax.BackColor = Color.FromArgb(10, 20, 30);
                // Colours and fonts set on the wrapper must reach its first child control, which
                // holds the list and bar.
                Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), ax.Controls[0].BackColor.ToArgb());
                ax.Font = new Font(FontFamily.GenericSansSerif, 14);
                Assert.Equal(14, ax.Controls[0].Font.Size);
                Assert.Equal(14, ax.Font.Size);
                ax.ColumnsBackColor = Color.FromArgb(1, 2, 3);
                Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb(), w.List.BackColor.ToArgb());

                ax.SetColumn(3, "Done", 80);
                Assert.Equal("Done", ax.GetColumn(3, 0));
                // GetColumn gives field 0 as the header text and field 1 as the width, as a
                // string.
                Assert.Equal("80", ax.GetColumn(3, 1));
                Assert.Equal("Done", w.Headers[3]);
                ax.SetProgressBar(true, 5, 30);
                // The flag comes back as 1 for true, followed by the top and height given.
                Assert.Equal(new[] { 1, 5, 30 }, new[] { ax.GetProgressBar(0), ax.GetProgressBar(1), ax.GetProgressBar(2) });
                // Top 5 and height 30 come from the call, with the width stretched to the inner
                // control's client width.
                Assert.Equal(new Rectangle(0, 5, ax.Controls[0].ClientSize.Width, 30), w.Bar.Bounds);
            }
        }

        [Fact]
        public void AxDownloadXThrowsUntilItsControlIsCreated()
        {
            using (AxDownloadX ax = new AxDownloadX())
            {
                // Never added to a form, the control is not created, so both a property read and a
                // method call throw.
                Assert.Throws<AxDownloadX.InvalidActiveXStateException>(() => ax.Columns);
                Assert.Throws<AxDownloadX.InvalidActiveXStateException>(() => ax.Download());
            }
        }
    }
}
