Imports AxDownloadXFreeLib

''' <summary>
''' DownloadX Free Edition Demo in Vb.net.
''' </summary>
Public Class Form1
  ''' <summary>
  ''' Collects one line per failed file during a run. Download and resume clear it, and the
  ''' completion handler shows it when the run fails.
  ''' </summary>
  Private g_Errors As String

  ''' <summary>
  ''' Class constructor.
  ''' </summary>
  Public Sub New()
    InitializeComponent()

    ' Each Id is the code written into DownloadX.Columns. The list order here sets the initial
    ' order, but it is not sent until the first column change calls RefreshColumns.
    lbCurrentColumns.Items.Add(New ListBoxItem(0, "File name"))
    lbCurrentColumns.Items.Add(New ListBoxItem(1, "File size (KB)"))
    lbCurrentColumns.Items.Add(New ListBoxItem(2, "Downloaded size (KB)"))
    lbCurrentColumns.Items.Add(New ListBoxItem(3, "Downloaded percent"))
    lbCurrentColumns.Items.Add(New ListBoxItem(4, "Downloaded time"))
    lbCurrentColumns.Items.Add(New ListBoxItem(5, "Remain size (KB)"))
    lbCurrentColumns.Items.Add(New ListBoxItem(6, "Remain percent"))
    lbCurrentColumns.Items.Add(New ListBoxItem(7, "Remain time"))
    lbCurrentColumns.Items.Add(New ListBoxItem(8, "Rate (KB/s)"))
    lbCurrentColumns.Items.Add(New ListBoxItem(9, "URL path only"))
    lbCurrentColumns.Items.Add(New ListBoxItem(10, "URL"))
    lbCurrentColumns.Items.Add(New ListBoxItem(11, "Number of file segments"))

    cmbProxyProtocol.Items.Add(New ListBoxItem(0, "HTTP"))
    ' A preselected entry keeps SelectedItem non-null for the cast in btnSetProxy_Click. The list
    ' style stops the user from clearing it.
    cmbProxyProtocol.SelectedIndex = 0

    cmbProxyMethod.Items.Add(New ListBoxItem(0, "Standard"))
    cmbProxyMethod.Items.Add(New ListBoxItem(1, "HTTP CONNECT (tunneling)"))
    cmbProxyMethod.SelectedIndex = 0

    ' The link starts after the leading "* " and covers 31 characters, exactly "Upgrade to
    ' Professional Edition". Changing the label text means recounting both numbers.
    lnlUpgradeToProEdition.LinkArea = New LinkArea(2, 31)
    lnlUpgradeToProEdition2.LinkArea = New LinkArea(2, 31)
  End Sub
  ''' <summary>
  ''' Handles ColumnSet button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnColumnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColumnSet.Click
    If lbAvailableColumns.SelectedItem IsNot Nothing Then
      ' Add runs before Remove because SelectedItem is Nothing once the item has left the list.
      lbCurrentColumns.Items.Add(lbAvailableColumns.SelectedItem)
      lbAvailableColumns.Items.Remove(lbAvailableColumns.SelectedItem)
      lbCurrentColumns.SelectedIndex = lbCurrentColumns.Items.Count - 1
      RefreshColumns()
    End If
  End Sub
  ''' <summary>
  ''' Handles ColumnRemove button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnColumnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColumnRemove.Click
    If lbCurrentColumns.SelectedItem IsNot Nothing Then
      lbAvailableColumns.Items.Add(lbCurrentColumns.SelectedItem)
      lbCurrentColumns.Items.Remove(lbCurrentColumns.SelectedItem)
      lbAvailableColumns.SelectedIndex = lbAvailableColumns.Items.Count - 1
      RefreshColumns()
    End If
  End Sub
  ''' <summary>
  ''' Handles ColumnUp button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnColumnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColumnUp.Click
    If lbCurrentColumns.SelectedItem IsNot Nothing And lbCurrentColumns.SelectedIndex > 0 Then
      ' The item and its index are saved first, because removing the item clears the selection.
      Dim oItem As ListBoxItem = lbCurrentColumns.SelectedItem
      Dim itemIndex As Integer = lbCurrentColumns.SelectedIndex
      lbCurrentColumns.Items.Remove(lbCurrentColumns.SelectedItem)
      lbCurrentColumns.Items.Insert(itemIndex - 1, oItem)
      lbCurrentColumns.SelectedIndex = itemIndex - 1
      RefreshColumns()
    End If
  End Sub
  ''' <summary>
  ''' Handles ColumnDown button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnColumnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColumnDown.Click
    ' And evaluates both sides. With no selection the index is -1, which passes the bound test, so
    ' the SelectedItem check is what blocks the move.
    If lbCurrentColumns.SelectedItem IsNot Nothing And lbCurrentColumns.SelectedIndex < lbCurrentColumns.Items.Count - 1 Then
      Dim oItem As ListBoxItem = lbCurrentColumns.SelectedItem
      Dim itemIndex As Integer = lbCurrentColumns.SelectedIndex
      lbCurrentColumns.Items.Remove(lbCurrentColumns.SelectedItem)
      lbCurrentColumns.Items.Insert(itemIndex + 1, oItem)
      lbCurrentColumns.SelectedIndex = itemIndex + 1
      RefreshColumns()
    End If
  End Sub
  ''' <summary>
  ''' Sets the DownloadX Columns property.
  ''' </summary>
  Private Sub RefreshColumns()
    Dim columns As [String] = ""

    For Each column As ListBoxItem In lbCurrentColumns.Items
      columns = columns & CStr(column.Id) & ";"
    Next

    If columns.Length > 0 Then
      ' Drops the trailing separator, e.g. ids 0, 3, 8 give "0;3;8;" and then "0;3;8". With no
      ' current columns the string stays empty, and the length check keeps Substring from getting
      ' a length of -1.
      columns = columns.Substring(0, columns.Length - 1)
    End If

    DownloadX.Columns = columns
  End Sub
  ''' <summary>
  ''' Handles ShowProgressBar checkbox "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub chbShowProgressBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbShowProgressBar.Click
    ' Checked already holds the new state when Click is raised, and a keyboard toggle raises Click
    ' too.
    DownloadX.SetProgressBar(chbShowProgressBar.Checked, -1, -1)
  End Sub
  ''' <summary>
  ''' Handles AddFile button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFile.Click
    Dim fileUrl As [String] = txtFileURL.Text
    Dim fileName As [String] = fileUrl.Substring(fileUrl.LastIndexOf("/") + 1)
    Dim fileId As Integer = DownloadX.AddFile(fileUrl, -1, "\" & fileName, 3, "", txtFileUserName.Text, txtFilePassword.Text, 0)

    ' The fields are cleared only on success, so a rejected entry can be corrected and added
    ' again.
    If fileId > -1 Then
      txtFileURL.Text = ""
      txtFileUserName.Text = ""
      txtFilePassword.Text = ""
    Else
      MessageBox.Show("The file cannot be added:" & vbCr & vbLf & vbCr & vbLf & DownloadX.GetLastErrorDesc(), "DownloadX")
    End If
  End Sub
  ''' <summary>
  ''' Handles ClearFiles button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnClearFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearFiles.Click
    DownloadX.ClearFiles()
  End Sub
  ''' <summary>
  ''' Handles LinkLabel "LinkClicked" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub lnlUpgradeToProEdition_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlUpgradeToProEdition2.LinkClicked, lnlUpgradeToProEdition.LinkClicked
    Process.Start("http://www.vendor-shop.example/Purchase.html")
  End Sub
  ''' <summary>
  ''' Handles SetProxy button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnSetProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetProxy.Click
    Dim proxy As [String]
    Dim host As [String] = txtProxyHost.Text
    Dim port As [String] = txtProxyPort.Text

    If port = "" Then
      proxy = host
    Else
      ' For example, host "proxy" and port "8080" give "proxy:8080". An empty port sends the host
      ' alone.
      proxy = host & ":" & port
    End If

    Dim res As Boolean = DownloadX.SetProxy(CShort(DirectCast(cmbProxyProtocol.SelectedItem, ListBoxItem).Id), proxy, txtProxyUserName.Text, txtProxyPassword.Text, CShort(DirectCast(cmbProxyMethod.SelectedItem, ListBoxItem).Id))

    If Not res Then
      MessageBox.Show("The proxy cannot be set:" & vbCr & vbLf & vbCr & vbLf & DownloadX.GetLastErrorDesc(), "DownloadX")
    End If
  End Sub
  ''' <summary>
  ''' Handles Download button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
    ' Cleared so failures from an earlier run are not reported again.
    g_Errors = ""
    ' Set DownloadSessionTempSubfolder property to store only downloaded file segments in the temporary folder. 
    ' This way, in case of download session interruption it is possible to resume the download without specifying
    ' file download index lists and temporary subfolder explicitly in ResumeDownload() method (since this information is cached).
    DownloadX.DownloadSessionTempSubfolder = "session-9F0345E1-BE85-4734-8B09-B018469BFA11"
    Dim res As Boolean = DownloadX.Download()

    If Not res Then
      MessageBox.Show("Download cannot be started:" & vbCr & vbLf & vbCr & vbLf & DownloadX.GetLastErrorDesc(), "DownloadX")
    End If
  End Sub
  ''' <summary>
  ''' Handles StopDownload button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnStopDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopDownload.Click
    DownloadX.StopDownload()
  End Sub
  ''' <summary>
  ''' Handles ResumeDownload button "Click" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub btnResumeDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResumeDownload.Click
    g_Errors = ""
    ' The same DownloadSessionTempSubfolder is set again, so ResumeDownload() can be called without parameters
    ' and use the cached download session information.
    DownloadX.DownloadSessionTempSubfolder = "session-9F0345E1-BE85-4734-8B09-B018469BFA11"
    Dim res As Boolean = DownloadX.ResumeDownload()

    If Not res Then
      MessageBox.Show("Download cannot be resumed:" & vbCr & vbLf & vbCr & vbLf & DownloadX.GetLastErrorDesc(), "DownloadX")
    End If
  End Sub
  ''' <summary>
  ''' Handles DownloadX "OnFileDownloadComplete" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub DownloadX_OnFileDownloadComplete(ByVal sender As System.Object, ByVal e As AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadCompleteEvent) Handles DownloadX.OnFileDownloadComplete
    If Not e.result Then
      g_Errors &= vbCrLf & DownloadX.GetFileInfo(e.fileId, 0) & " --> " & DownloadX.GetLastErrorDesc()
    End If
  End Sub
  ''' <summary>
  ''' Handles DownloadX "OnDownloadComplete" event.
  ''' </summary>
  ''' <param name="sender">The event sender.</param>
  ''' <param name="e">Event arguments.</param>
  Private Sub DownloadX_OnDownloadComplete(ByVal sender As System.Object, ByVal e As AxDownloadXFreeLib._IDownloadXEvents_OnDownloadCompleteEvent) Handles DownloadX.OnDownloadComplete
    If e.result Then
      MessageBox.Show("Download completed successfully!", "DownloadX")
      ' The segment folder is cleared only on success, so a failed or stopped run keeps its
      ' segments for ResumeDownload.
      DownloadX.ClearDownloadSessionTempSubfolder()
    Else
      MessageBox.Show("Download failed with the following errors:" & vbCr & vbLf & vbCr & vbLf & g_Errors, "DownloadX")
    End If
  End Sub
End Class
