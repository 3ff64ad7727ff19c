' Shows an update notice built from the constructor's message and URL; clicking the link opens
' that URL through the shell, and OK closes the dialog with an OK result.
Imports System.Diagnostics

Public Class UpdateForm

    Private ReadOnly _updateUrl As String

    Public Sub New(message As String, updateUrl As String)
        InitializeComponent()
        _updateUrl = updateUrl

        CustomTitleBar.CreateCustomTitleBar(Me, "Update available")
        StartPosition = FormStartPosition.CenterScreen

        lblMessage.Text = message
        LinkLabel.Text = updateUrl
        LinkLabel.LinkBehavior = LinkBehavior.HoverUnderline

        ' LinkLabel eseményének hozzáadása
        AddHandler LinkLabel.LinkClicked, AddressOf LinkLabel_LinkClicked

        ' OK gomb beállítása
        btnOK.DialogResult = DialogResult.OK
        ' With AcceptButton set, pressing Enter also closes the dialog as OK.
        AcceptButton = btnOK
    End Sub

    Private Sub LinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' A failed launch is shown in a message box instead of escaping the click handler.
        Try
            ' A megadott URL megnyitása az alapértelmezett böngészőben
            Process.Start(New ProcessStartInfo(_updateUrl) With {.UseShellExecute = True})
        Catch ex As Exception
            MessageBox.Show("Failed to open the link: " & ex.Message)
        End Try
    End Sub


End Class
