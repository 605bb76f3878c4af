<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ColumnsTests
  ''' <summary>
  ''' Headers in the control's default order, where position n holds the column with id n; that is
  ''' why the untouched columns string reads 0;1;…;11.
  ''' </summary>
  Private Shared ReadOnly AllColumns As String() = {"File name", "File size (KB)", "Downloaded size (KB)", "Downloaded percent", "Downloaded time", "Remain size (KB)", "Remain percent", "Remain time", "Rate (KB/s)", "URL path only", "URL", "Number of file segments"}

  <Fact>
  Public Sub StartOpensTheWindowWithTheControlsListAndProgressBar()
    Using w As New DemoWindow(New Form1())
      Assert.True(w.List.Visible)
      Assert.True(w.Bar.Visible)
      Assert.Equal(AllColumns, w.Headers)
      Assert.Equal(AllColumns, w.Items("lbCurrentColumns"))
      ' Every column starts out current, so the available list starts out empty.
      Assert.Empty(w.Items("lbAvailableColumns"))
      Assert.Equal("HTTP", w.Find(Of System.Windows.Forms.ComboBox)("cmbProxyProtocol").Text)
    End Using
  End Sub

  <Fact>
  Public Sub ColumnButtonsMoveAndReorderTheControlsColumns()
    Using w As New DemoWindow(New Form1())
      w.Select("lbCurrentColumns", "URL")
      w.Click("btnColumnRemove")
      Assert.Equal({"URL"}, w.Items("lbAvailableColumns"))
      ' URL has id 10, so removing it drops 10 from the semicolon-separated id string while 11
      ' keeps its place.
      Assert.Equal("0;1;2;3;4;5;6;7;8;9;11", w.DownloadX.Columns)
      Assert.DoesNotContain("URL", w.Headers)

      w.Click("btnColumnSet")
      ' >> appends the re-added column at the end rather than putting it back in its old slot.
      Assert.Equal("0;1;2;3;4;5;6;7;8;9;11;10", w.DownloadX.Columns)
      Assert.Equal("URL", w.Headers.Last())

      w.Select("lbCurrentColumns", "File size (KB)")
      w.Click("btnColumnUp")
      ' Moving id 1 up from position 1 swaps it with id 0, and the two downs then carry it from
      ' position 0 to position 2, past id 0 and then id 2.
      Assert.Equal("1;0;2;3;4;5;6;7;8;9;11;10", w.DownloadX.Columns)
      w.Click("btnColumnDown")
      w.Click("btnColumnDown")
      Assert.Equal("0;2;1;3;4;5;6;7;8;9;11;10", w.DownloadX.Columns)
      Assert.Equal("File size (KB)", w.Headers(2))
    End Using
  End Sub

  <Fact>
  Public Sub MovesStopAtBothEndsOfTheList()
    Using w As New DemoWindow(New Form1())
      w.Select("lbCurrentColumns", "File name")
      w.Click("btnColumnUp")
      w.Select("lbCurrentColumns", "Number of file segments")
      w.Click("btnColumnDown")
      Assert.Equal(AllColumns, w.Items("lbCurrentColumns"))
      ' Up on the first entry and Down on the last leave both the order and the id string
      ' unchanged.
      Assert.Equal("0;1;2;3;4;5;6;7;8;9;10;11", w.DownloadX.Columns)

      ' Nothing selected: >> moves nothing.
      w.Click("btnColumnSet")
      Assert.Equal(12, w.Items("lbCurrentColumns").Length)
    End Using
  End Sub

  <Fact>
  Public Sub RemovingEveryColumnLeavesAnEmptyColumnsString()
    Using w As New DemoWindow(New Form1())
      For Each column As String In AllColumns
        w.Select("lbCurrentColumns", column)
        w.Click("btnColumnRemove")
      Next
      ' With no columns left the control gets an empty string, and every header is back in the
      ' available list in its original order.
      Assert.Equal("", w.DownloadX.Columns)
      Assert.Empty(w.Headers)
      Assert.Equal(AllColumns, w.Items("lbAvailableColumns"))
    End Using
  End Sub

  <Fact>
  Public Sub ShowProgressBarHidesAndShowsTheBar()
    Using w As New DemoWindow(New Form1())
      w.Click("chbShowProgressBar")
      Assert.False(w.Bar.Visible)
      ' GetProgressBar(0) follows the checkbox: 0 when the bar is hidden and 1 when it is shown.
      Assert.Equal(0, w.DownloadX.GetProgressBar(0))
      w.Click("chbShowProgressBar")
      Assert.True(w.Bar.Visible)
      Assert.Equal(1, w.DownloadX.GetProgressBar(0))
    End Using
  End Sub
End Class
