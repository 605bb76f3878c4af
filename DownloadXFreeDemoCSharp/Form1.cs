/*
 * Drives a download control from a Windows form. The constructor fills the column list and the
 * proxy choices. The column buttons rearrange two list boxes and push the resulting id order into
 * the control. The file, proxy and download buttons pass text-box values to the control and show
 * its last error description when a call reports failure. Per-file failures gather in g_Errors
 * through the per-file completion event, and the overall completion event either shows them or, on
 * success, clears the session temp subfolder.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;


namespace DownloadXFreeDemo_CSharp
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Holds one line per failed file for the current run. Download and Resume reset it, and it
        /// is shown only when the whole download reports failure.
        /// </summary>
        private String g_Errors;
        
        /// <summary>
        /// All twelve columns start in the current list, so the available list starts empty.
        /// RefreshColumns is not called here, so the control's Columns value stays at its initial
        /// state until a column button is pressed.
        /// </summary>
        public Form1()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            //
            // Columns
            // 

            lbCurrentColumns.Items.Add(new ListBoxItem(0, 
                "File name"));
            lbCurrentColumns.Items.Add(new ListBoxItem(1, 
                "File size (KB)"));
            lbCurrentColumns.Items.Add(new ListBoxItem(2, 
                "Downloaded size (KB)"));
            lbCurrentColumns.Items.Add(new ListBoxItem(3, 
                "Downloaded percent"));
            lbCurrentColumns.Items.Add(new ListBoxItem(4, 
                "Downloaded time"));
            lbCurrentColumns.Items.Add(new ListBoxItem(5, 
                "Remain size (KB)"));
            lbCurrentColumns.Items.Add(new ListBoxItem(6, 
                "Remain percent"));
            lbCurrentColumns.Items.Add(new ListBoxItem(7, 
                "Remain time"));
            lbCurrentColumns.Items.Add(new ListBoxItem(8, 
                "Rate (KB/s)"));
            lbCurrentColumns.Items.Add(new ListBoxItem(9, 
                "URL path only"));
            lbCurrentColumns.Items.Add(new ListBoxItem(10, 
                "URL"));
            lbCurrentColumns.Items.Add(new ListBoxItem(11, 
                "Number of file segments"));

            //
            // Proxy settings
            //

            cmbProxyProtocol.Items.Add(new ListBoxItem(0, 
                "HTTP"));
            // The proxy handler casts SelectedItem without a null check, so a selection is needed
            // here; DropDownList style keeps the user from clearing it.
            cmbProxyProtocol.SelectedIndex = 0;           
            cmbProxyMethod.Items.Add(new ListBoxItem(0, 
                "Standard"));
            cmbProxyMethod.Items.Add(new ListBoxItem(1, 
                "HTTP CONNECT (tunneling)"));
            // The selected item's Id (0 or 1) becomes the last SetProxy argument.
            cmbProxyMethod.SelectedIndex = 0;

            // Starts the link at index 2, skipping the leading "* ", and covers the next 31
            // characters, "Upgrade to Professional Edition".
            lnlUpgradeToProEdition.LinkArea = new LinkArea(2, 31);
            lnlUpgradeToProEdition2.LinkArea = new LinkArea(2, 31);
        }

        /// <summary>
        /// Moves the selected available column to the end of the current list, selects it there and
        /// sends the new order; with nothing selected it does nothing.
        /// </summary>
        private void btnColumnSet_Click(object sender, System.EventArgs e)
        {
            if (lbAvailableColumns.SelectedItem != null)
            {
                lbCurrentColumns.Items.Add(lbAvailableColumns.SelectedItem);
                // Add runs before Remove because SelectedItem stops pointing at the item once it
                // leaves this list.
                lbAvailableColumns.Items.Remove(lbAvailableColumns.SelectedItem);
                lbCurrentColumns.SelectedIndex = lbCurrentColumns.Items.Count-1;
                RefreshColumns();
            }
        }

        /// <summary>
        /// Mirror of btnColumnSet_Click: the selected current column goes to the end of the
        /// available list.
        /// </summary>
        private void btnColumnRemove_Click(object sender, System.EventArgs e)
        {
            if (lbCurrentColumns.SelectedItem != null)
            {
                lbAvailableColumns.Items.Add(lbCurrentColumns.SelectedItem);
                lbCurrentColumns.Items.Remove(lbCurrentColumns.SelectedItem);
                lbAvailableColumns.SelectedIndex = lbAvailableColumns.Items.Count-1;
                RefreshColumns();
            }
        }

        /// <summary>
        /// Moves the selected column up one place; the first row is left alone. Example: the item
        /// at index 3 is removed, reinserted at 2, and index 2 is selected.
        /// </summary>
        private void btnColumnUp_Click(object sender, System.EventArgs e)
        {
            if (lbCurrentColumns.SelectedItem != null)
            {
                if (lbCurrentColumns.SelectedIndex > 0)
                {
                    ListBoxItem li = (ListBoxItem)lbCurrentColumns.SelectedItem;
                    // The index is saved before Remove, because removing the item clears the
                    // selection.
                    int i = lbCurrentColumns.SelectedIndex;
                    lbCurrentColumns.Items.Remove(lbCurrentColumns.SelectedItem);
                    lbCurrentColumns.Items.Insert(i-1, li);
                    lbCurrentColumns.SelectedIndex = i-1;
                    RefreshColumns();
                }
            }
        }

        private void btnColumnDown_Click(object sender, System.EventArgs e)
        {
            if (lbCurrentColumns.SelectedItem != null)
            {
                // The last row is skipped. Example with 5 items: index 2 is removed, leaving 4,
                // then reinserted at 3.
                if (lbCurrentColumns.SelectedIndex < lbCurrentColumns.Items.Count - 1)
                {
                    ListBoxItem li = (ListBoxItem)lbCurrentColumns.SelectedItem;
                    int i = lbCurrentColumns.SelectedIndex;
                    lbCurrentColumns.Items.Remove(lbCurrentColumns.SelectedItem);
                    lbCurrentColumns.Items.Insert(i+1, li);
                    lbCurrentColumns.SelectedIndex = i+1;
                    RefreshColumns();
                }
            }
        }

        /// <summary>
        /// Joins the Ids in list order with semicolons, e.g. ids 0, 2, 8 give "0;2;8". The trailing
        /// separator is trimmed, and an empty list gives "".
        /// </summary>
        private void RefreshColumns()
        {
            String strColumns = "";
            foreach(ListBoxItem li in lbCurrentColumns.Items)
            {
                strColumns += li.Id.ToString() + ";";
            }
            if (strColumns.Length > 0)
                strColumns = strColumns.Substring(0, strColumns.Length - 1);

            DownloadX.Columns = strColumns;
        }

        private void chbShowProgressBar_Click(object sender, System.EventArgs e)
        {
            // Click is raised after the box toggles, so the new Checked state is the one sent.
            DownloadX.SetProgressBar(this.chbShowProgressBar.Checked, -1, -1);
        }

        private void btnAddFile_Click(object sender, System.EventArgs e)
        {
            String strURL = txtFileURL.Text;
            // Takes the text after the last '/', e.g. "dir/sub/a.zip" gives "a.zip", passed on as
            // "\a.zip". With no '/', LastIndexOf returns -1, so the whole string is used.
            String strFirstPart = strURL.Substring(strURL.LastIndexOf('/')+1);

            int result = DownloadX.AddFile(strURL, -1, "\\" + strFirstPart, 
                3, 
                "", txtFileUserName.Text, txtFilePassword.Text, 0 /*NULL*/);

            // The inputs are cleared only on success, so a rejected entry stays in place for
            // editing.
            if (result > -1)
            {
                txtFileURL.Text = "";
                txtFileUserName.Text = "";
                txtFilePassword.Text = "";
            }
            else
                MessageBox.Show("The file cannot be added:\r\n\r\n" + DownloadX.GetLastErrorDesc(), "DownloadX");
        }

        private void btnClearFiles_Click(object sender, System.EventArgs e)
        {
            DownloadX.ClearFiles();
        }

        private void lnlUpgradeToProEdition_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start("http://www.component-vendor.example/Purchase.html");
        }

        private void btnSetProxy_Click(object sender, System.EventArgs e)
        {
            // With an empty port only the host is sent; host "proxy" with port "8080" gives
            // "proxy:8080".
            String strProxyHost = txtProxyPort.Text == "" ? txtProxyHost.Text : txtProxyHost.Text + ":" + txtProxyPort.Text;

            // Both combo Ids are narrowed to Int16 for the call.
            bool result = DownloadX.SetProxy((Int16)((ListBoxItem)cmbProxyProtocol.SelectedItem).Id, strProxyHost, 
                txtProxyUserName.Text, txtProxyPassword.Text, (Int16)((ListBoxItem)cmbProxyMethod.SelectedItem).Id);

            if (result == false)
                MessageBox.Show("The proxy cannot be set:\r\n\r\n" + DownloadX.GetLastErrorDesc(), "DownloadX");
        }

        private void btnDownload_Click(object sender, System.EventArgs e)
        {
            g_Errors = "";
            // ResumeDownload sets the same subfolder name before its call.
            DownloadX.DownloadSessionTempSubfolder = "session-9F0345E1-BE85-4734-8B09-B018469BFA11";
            
            bool result = DownloadX.Download();

            if (result == false)
                MessageBox.Show("Download cannot be started:\r\n\r\n" + DownloadX.GetLastErrorDesc(), "DownloadX");
        }

        private void btnStopDownload_Click(object sender, System.EventArgs e)
        {
            DownloadX.StopDownload();
        }

        private void btnResumeDownload_Click(object sender, System.EventArgs e)
        {
            g_Errors = "";
            DownloadX.DownloadSessionTempSubfolder = "session-9F0345E1-BE85-4734-8B09-B018469BFA11";
            
            bool result = DownloadX.ResumeDownload();

            if (result == false)
                MessageBox.Show("Download cannot be resumed:\r\n\r\n" + DownloadX.GetLastErrorDesc(), "DownloadX");
        }

        //
        // Events
        //

        private void DownloadX_OnFileDownloadComplete(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadCompleteEvent e)
        {
            // Adds one line per failed file: the GetFileInfo value, an arrow, then the error
            // description read while the event runs.
            if (e.result != true)
                g_Errors += "\r\n" + DownloadX.GetFileInfo(e.fileId, 0) + " --> " + DownloadX.GetLastErrorDesc();
        }

        private void DownloadX_OnDownloadComplete(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnDownloadCompleteEvent e)
        {
            // On failure g_Errors is shown as collected, and it is empty if no per-file event
            // reported a failure.
            if (e.result == true)
            {
                MessageBox.Show("Download completed successfully!", "DownloadX");

                //
                // Cleanup temp subfolder for this session when all files are downloaded, so there will be 
                // no problems when you resume download (download already downloaded files because temp subfolder 
                // still exists), for instance in case that the user wants to download the same file twice 
                // simultaneously in a row (one after another).
                //

                DownloadX.ClearDownloadSessionTempSubfolder();
            }
            else
                MessageBox.Show("Download failed with the following errors:\r\n\r\n" + g_Errors, "DownloadX");
        }
    }
}
