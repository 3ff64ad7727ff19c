Imports System.IO
Imports System.Net

''' <summary>
''' Lists the recordings in the FTP root of the device at IPAddress and downloads the selected
''' ones into a local folder.
''' </summary>
Public Class VideoDownload

    Public Property IPAddress As String

    Private Async Sub VideoDownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CustomTitleBar.CreateCustomTitleBar(Me, "Video download")
        SettingsManager.LoadSettings(Me)

        Try
            Using response As WebResponse = Await FtpRequest("", WebRequestMethods.Ftp.ListDirectory).GetResponseAsync()
                Using reader As New StreamReader(response.GetResponseStream())
                    Dim listing As String = Await reader.ReadToEndAsync()
                    ' The listing is split on both CR and LF with empty entries removed, so a
                    ' reply such as "a.mp4" CR LF "b.mp4" CR LF gives exactly two items.
                    ListBoxFiles.Items.AddRange(listing.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
                End Using
            End Using
            LabelDLStatus.Text = $"{ListBoxFiles.Items.Count} files on {IPAddress}"
        Catch ex As Exception
            ' Any failure here, such as an unreachable device or a refused login, only shows in
            ' the label and leaves the list empty.
            LabelDLStatus.Text = "Listing failed: " & ex.Message
        End Try
    End Sub

    Private Async Sub ButtonDownload_Click(sender As Object, e As EventArgs) Handles ButtonDownload.Click
        If ListBoxFiles.SelectedItems.Count = 0 Then
            LabelDLStatus.Text = "Select a file to download."
            Return
        End If

        ' The folder must already exist, because it is never created.
        Dim folder As String = TextBoxFolder.Text.Trim()
        If Not Directory.Exists(folder) Then
            LabelDLStatus.Text = "Enter an existing local folder."
            Return
        End If

        ' Copying the selection first keeps the loop's names and count fixed while downloads are
        ' awaited, even if the user changes the selection meanwhile.
        Dim files As List(Of String) = ListBoxFiles.SelectedItems.Cast(Of String)().ToList()
        ' One failed file stops the rest of the batch, but files finished before it stay on disk.
        Try
            For i As Integer = 0 To files.Count - 1
                LabelDLStatus.Text = $"Downloading {files(i)} ({i + 1}/{files.Count})"
                Using response As WebResponse = Await FtpRequest(files(i), WebRequestMethods.Ftp.DownloadFile).GetResponseAsync()
                    ' File.Create overwrites a local file with the same name, and a partly copied
                    ' file is left behind if the copy throws.
                    Using source As Stream = response.GetResponseStream(), target As FileStream = File.Create(Path.Combine(folder, files(i)))
                        Await source.CopyToAsync(target)
                    End Using
                End Using
            Next
            LabelDLStatus.Text = $"{files.Count} file(s) downloaded to {folder}"
        Catch ex As Exception
            LabelDLStatus.Text = "Download failed: " & ex.Message
        End Try
    End Sub

    ' The device's FTP server takes anonymous logins.
    Private Function FtpRequest(fileName As String, method As String) As FtpWebRequest
        Dim request As FtpWebRequest = CType(WebRequest.Create($"ftp://{IPAddress}/{fileName}"), FtpWebRequest)
        request.Method = method
        request.Credentials = New NetworkCredential("anonymous", "")
        Return request
    End Function

    Private Sub VideoDownload_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the form's settings on close, the counterpart of LoadSettings in Load.
        SettingsManager.MentesLastData(Me)
    End Sub

End Class
