''' <summary>
''' Drives the demo form through downloads from a local test file server: adding and clearing files,
''' downloading, stopping, resuming and routing through a proxy. Each test checks the outcome
''' through the message the form shows, the saved file bytes, the Session folder and the requests
''' the server logged. The resume test builds on the part files that DownloadAndStop leaves behind,
''' and it reads the stop message before clicking resume.
''' </summary>
Public Class DownloadTests
  Inherits DownloadFixture

  Public Sub New()
    MyBase.New(New Form1())
  End Sub

  <Fact>
  Public Sub AddFileListsTheFileOrSaysWhyNot()
    w.Type("txtFilePassword", "secret")
    w.AddFile(server.Url("a.bin"))
    ' A successful add clears the password box.
    Assert.Equal("", w.Find(Of System.Windows.Forms.TextBox)("txtFilePassword").Text)
    Assert.Equal("a.bin", w.List.Items(0).Text)

    ' The Free Edition refuses schemes other than HTTP, and the rejected URL stays in the URL box.
    w.AddFile("ftp://127.0.0.1/a.bin")
    Assert.Equal("The file cannot be added:" & vbCrLf & vbCrLf & "The Free Edition supports the HTTP protocol only.", w.NextMessage())
    Assert.Equal("ftp://127.0.0.1/a.bin", w.Find(Of System.Windows.Forms.TextBox)("txtFileURL").Text)
  End Sub

  <Fact>
  Public Sub ClearFilesEmptiesTheList()
    w.AddFile(server.Url("a.bin"))
    w.Click("btnClearFiles")
    Assert.Empty(w.List.Items)
  End Sub

  <Fact>
  Public Sub DownloadSavesTheFilesAndReportsFailures()
    Dim data As Byte() = server.Add("c.bin", 300000)
    w.AddFile(server.Url("c.bin"))
    w.Click("btnDownload")
    Assert.Equal("Download completed successfully!", w.NextMessage())
    Assert.Equal(data, File.ReadAllBytes("c.bin"))
    ' After a successful download the Session folder is gone, unlike after a stop.
    Assert.False(Directory.Exists(Session))

    w.AddFile(server.Url("missing.bin"))
    w.Click("btnDownload")
    Dim message As String = w.NextMessage()
    Assert.StartsWith("Download failed with the following errors:", message)
    Assert.Contains("missing.bin --> ", message)
  End Sub

  <Fact>
  Public Sub StopDownloadStopsAndKeepsThePartFiles()
    DownloadAndStop()
    Assert.Contains("s.bin --> The download was stopped.", w.NextMessage())
    ' Stopping keeps three part files in Session, and the resume test continues from them.
    Assert.Equal(3, Directory.GetFiles(Session).Length)
  End Sub

  <Fact>
  Public Sub ResumeDownloadGoesOnFromThePartFiles()
    Dim data As Byte() = DownloadAndStop()
    w.NextMessage()
    server.DelayPerKilobyte = 0
    Dim before As Integer = server.Requests.Count
    w.Click("btnResumeDownload")
    Assert.Equal("Download completed successfully!", w.NextMessage())
    Assert.Equal(data, File.ReadAllBytes("s.bin"))
    Assert.False(Directory.Exists(Session))
    Assert.Equal(3, server.Requests.Count - before)
    ' Resuming takes exactly three new requests, and none of them restarts a segment at 0, 100000
    ' or 200000, so each segment goes on past the bytes it already had.
    Assert.DoesNotContain(server.Requests.Skip(before), Function(r) r.StartsWith("s.bin bytes=0-") OrElse r.Contains("=100000-") OrElse r.Contains("=200000-"))
  End Sub

  <Fact>
  Public Sub SetProxySendsTheDownloadThroughIt()
    Using proxy As New FileServer() With {.ProxyAuthorization = "Basic " & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("user:secret"))}
      proxy.Files("p.bin") = server.Add("p.bin", 50000)
      w.Type("txtProxyHost", "127.0.0.1")
      w.Type("txtProxyPort", proxy.Port.ToString())
      w.Type("txtProxyUserName", "user")
      w.Type("txtProxyPassword", "secret")
      w.Click("btnSetProxy")
      Assert.Equal("127.0.0.1:" & proxy.Port, w.DownloadX.GetProxy(0, 0))
      ' A host that only the proxy serves: the framework sends 127.0.0.1 past any proxy.
      w.AddFile("http://files.example/p.bin")
      w.Click("btnDownload")
      Assert.Equal("Download completed successfully!", w.NextMessage())
      ' The proxy's logged request for p.bin ends with the expected Basic credentials, which shows
      ' the user name and password were sent to it.
      Assert.Contains(proxy.RequestsFor("p.bin"), Function(r) r.EndsWith(proxy.ProxyAuthorization))
    End Using
  End Sub
End Class
