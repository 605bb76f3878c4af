/*
 * Checks that the demo form's column and progress-bar buttons drive the control: each move in the
 * form's two list boxes must show up in the control's semicolon-separated Columns string and in
 * the list view's headers. Every test builds a fresh Form1, so each one starts from the full
 * default column order.
 */
using System.Linq;
using DownloadXFreeDemo_CSharp;
using TestHelpers;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DownloadXFreeDemoCSharp.Tests
{
    public class ColumnsTests
    {
        /// <summary>
        /// The names are listed in column-id order, so a name's index here is the id it takes in
        /// the Columns string, for example "URL" is 10.
        /// </summary>
        private static readonly string[] AllColumns = { "File name", "File size (KB)", "Downloaded size (KB)", "Downloaded percent", "Downloaded time", "Remain size (KB)", "Remain percent", "Remain time", "Rate (KB/s)", "URL path only", "URL", "Number of file segments" };

        [Fact]
        public void StartOpensTheWindowWithTheControlsListAndProgressBar()
        {
            using (DemoWindow w = new DemoWindow(new Form1()))
            {
                Assert.True(w.List.Visible);
                Assert.True(w.Bar.Visible);
                Assert.Equal(AllColumns, w.Headers);
                Assert.Equal(AllColumns, w.Items("lbCurrentColumns"));
                Assert.Empty(w.Items("lbAvailableColumns"));
                Assert.Equal("HTTP", w.Find<System.Windows.Forms.ComboBox>("cmbProxyProtocol").Text);
            }
        }

        [Fact]
        public void ColumnButtonsMoveAndReorderTheControlsColumns()
        {
            using (DemoWindow w = new DemoWindow(new Form1()))
            {
                w.Select("lbCurrentColumns", "URL");
                w.Click("btnColumnRemove");
                Assert.Equal(new[] { "URL" }, w.Items("lbAvailableColumns"));
                // Removing URL drops only id 10; the other ids keep their order.
                Assert.Equal("0;1;2;3;4;5;6;7;8;9;11", w.DownloadX.Columns);
                Assert.DoesNotContain("URL", w.Headers);

                // No new Select comes first, so this step expects URL to still be selected in the
                // available list after its removal. It goes back at the end, after 11.
                w.Click("btnColumnSet");
                Assert.Equal("0;1;2;3;4;5;6;7;8;9;11;10", w.DownloadX.Columns);
                Assert.Equal("URL", w.Headers.Last());

                w.Select("lbCurrentColumns", "File size (KB)");
                w.Click("btnColumnUp");
                // Up swaps "File size (KB)" (id 1) with id 0. The first Down restores 0;1, and the
                // second gives 0;2;1, which puts the header at index 2.
                Assert.Equal("1;0;2;3;4;5;6;7;8;9;11;10", w.DownloadX.Columns);
                w.Click("btnColumnDown");
                w.Click("btnColumnDown");
                Assert.Equal("0;2;1;3;4;5;6;7;8;9;11;10", w.DownloadX.Columns);
                Assert.Equal("File size (KB)", w.Headers[2]);
            }
        }

        [Fact]
        public void MovesStopAtBothEndsOfTheList()
        {
            using (DemoWindow w = new DemoWindow(new Form1()))
            {
                w.Select("lbCurrentColumns", "File name");
                w.Click("btnColumnUp");
                w.Select("lbCurrentColumns", "Number of file segments");
                w.Click("btnColumnDown");
                Assert.Equal(AllColumns, w.Items("lbCurrentColumns"));
                // Up on the first item and Down on the last must leave the order and the Columns
                // string unchanged.
                Assert.Equal("0;1;2;3;4;5;6;7;8;9;10;11", w.DownloadX.Columns);

                // Nothing selected: >> moves nothing.
                w.Click("btnColumnSet");
                Assert.Equal(12, w.Items("lbCurrentColumns").Length);
            }
        }

        [Fact]
        public void RemovingEveryColumnLeavesAnEmptyColumnsString()
        {
            using (DemoWindow w = new DemoWindow(new Form1()))
            {
                foreach (string column in AllColumns)
                {
                    w.Select("lbCurrentColumns", column);
                    w.Click("btnColumnRemove");
                }
                // With no columns left, the string is empty. Setting an empty string back gives an
                // empty list, because the split drops empty entries.
                Assert.Equal("", w.DownloadX.Columns);
                Assert.Empty(w.Headers);
                Assert.Equal(AllColumns, w.Items("lbAvailableColumns"));
            }
        }

        [Fact]
        public void ShowProgressBarHidesAndShowsTheBar()
        {
            using (DemoWindow w = new DemoWindow(new Form1()))
            {
                w.Click("chbShowProgressBar");
                Assert.False(w.Bar.Visible);
                // Field 0 of GetProgressBar is the visible flag as 1 or 0; fields 1 and 2 are the
                // top margin and height.
                Assert.Equal(0, w.DownloadX.GetProgressBar(0));
                w.Click("chbShowProgressBar");
                Assert.True(w.Bar.Visible);
                Assert.Equal(1, w.DownloadX.GetProgressBar(0));
            }
        }
    }
}
