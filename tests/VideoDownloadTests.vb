Imports System.IO

' The video download window, with the FTP stand-in serving stubs/ftp on 127.0.0.1.
<Collection("Program")>
Public Class VideoDownloadTests
    Implements IDisposable

    ''' <summary>
    ''' Resolves stubs/ftp four levels above the test assembly; the same folder is served over FTP
    ''' and read directly to compare bytes.
    ''' </summary>
    Private Shared ReadOnly Recordings As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(VideoDownloadTests).Assembly.Location), "../../../../stubs/ftp"))
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts its own server on fixed port
    ''' 21, and the shared collection keeps two from running at once.
    ''' </summary>
    Private ReadOnly ftpServer As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m pyftpdlib -i 127.0.0.1 -p 21 -d ""{Recordings}""") With {.UseShellExecute = False, .RedirectStandardError = True})
    ''' <summary>
    ''' A fresh randomly named temp folder per test keeps one test's downloads out of another's file
    ''' checks.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        ftpServer.Kill()
    End Sub

    Private Shared Function OpenVideoDownload() As VideoDownload
        ' Sleeps half a second so the server started in the constructor can begin listening, since
        ' nothing checks that it is ready.
        Thread.Sleep(500)
        Connect()
        UI(Sub() Window.ButtonFTPDownload.PerformClick())
        WaitUntil(Function() OpenForm(Of VideoDownload)() IsNot Nothing)
        Dim form As VideoDownload = OpenForm(Of VideoDownload)()
        ' Waits for exactly two listed names, matching the two recordings served; any other file
        ' count there keeps this condition from being met.
        WaitUntil(Function() Read(Function() form.ListBoxFiles.Items.Count) = 2)
        Return form
    End Function

    <Fact>
    Public Sub VideoDownload_ListsTheRecordings_AndDownloadsTheSelectedOneByteForByte()
        Dim form As VideoDownload = OpenVideoDownload()
        ' Sorting first means the order in which the list shows the names is not tested.
        Assert.Equal({"REC_0001.mp4", "REC_0002.mp4"}, Read(Function() form.ListBoxFiles.Items.Cast(Of String)().OrderBy(Function(n) n).ToArray()))
        UI(Sub()
               form.TextBoxFolder.Text = folder
               form.ListBoxFiles.SelectedItem = "REC_0002.mp4"
               form.ButtonDownload.PerformClick()
           End Sub)
        WaitUntil(Function() Read(Function() form.LabelDLStatus.Text).StartsWith("1 file(s) downloaded"))
        ' Byte-for-byte comparison with the served file, and Single then confirms only the
        ' selected recording was written.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Recordings, "REC_0002.mp4")), File.ReadAllBytes(Path.Combine(folder, "REC_0002.mp4")))
        Assert.Single(Directory.GetFiles(folder))
        UI(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub Download_WithNothingSelected_SaysSoAndWritesNothing()
        Dim form As VideoDownload = OpenVideoDownload()
        UI(Sub()
               form.TextBoxFolder.Text = folder
               form.ListBoxFiles.ClearSelected()
               form.ButtonDownload.PerformClick()
           End Sub)
        ' Read without any waiting, so the message must already be set when the click returns.
        Assert.Equal("Select a file to download.", Read(Function() form.LabelDLStatus.Text))
        Assert.Empty(Directory.GetFiles(folder))
        UI(Sub() form.Close())
    End Sub

End Class
