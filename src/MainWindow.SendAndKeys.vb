' Sends JSON commands to GoStream over the open stream and maps buttons and keys to those
' commands. Every send goes through JSONSend, which relies on the shared connected flag, stream
' and receiveCancellationToken. Digit and numpad keys reuse the preview and program index button
' handlers.
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Dynamic
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Text.Json.Nodes
Imports System.Windows.Forms.Design
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class MainWindow
    Inherits Form

    Private Async Sub ButtonpvwIndex_Get_Click(sender As Object, e As EventArgs) Handles ButtonpvwIndex_Get.Click
        Await JSONSend("{""id"":""pvwIndex"",""type"":""get""}")
        Await Task.Delay(100)
        Await JSONSend("{""id"":""pgmIndex"",""type"":""get""}")
    End Sub

    Private Async Sub JSONSendTest_Click(sender As Object, e As EventArgs) Handles JSONSendTest.Click
        For szamlalo = 1 To 2
            ' i is a Double, so each pass steps from -10.00 by 0.15 to about 9.95, then back down,
            ' sending one value every 20 ms.
            For i = -10.0 To 10 Step 0.15
                Dim valueString As String = i.ToString("F2", CultureInfo.InvariantCulture)
                Await JSONSend($"{{""id"":""pipXPosition"",""type"":""set"",""value"":[{valueString}]}}")
                Await Task.Delay(20)
            Next
            For i = 10.0 To -10 Step -0.15
                Dim valueString As String = i.ToString("F2", CultureInfo.InvariantCulture)
                Await JSONSend($"{{""id"":""pipXPosition"",""type"":""set"",""value"":[{valueString}]}}")
                Await Task.Delay(20)
            Next
        Next

    End Sub


    ''' <summary>
    ''' If not connected, this only logs a message and returns. Cancellation and any other exception
    ''' are swallowed, so callers never see a failure.
    ''' </summary>
    Public Async Function JSONSend(jsonText As String) As Task
        If Not connected Then
            AppendText("Connect to GoStream.")
            Return
        End If
        Try
            Dim jsonToSend As String = PrepareJson(jsonText)
            Dim rawData As Byte() = PackData(Encoding.UTF8.GetBytes(jsonToSend))
            ' Uses the receive cancellation token, so cancelling receiving also aborts a pending
            ' write.
            Await stream.WriteAsync(rawData, 0, rawData.Length, receiveCancellationToken)
            ' Runs only after a successful write, moving focus back to HidenTXT.
            ActiveControl = HidenTXT
        Catch ex As OperationCanceledException

        Catch ex As Exception

        End Try
    End Function

    Private Async Sub MyKeyDownHandler(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The Enter and Add checks are independent, so each key sends its own transition.
        If e.KeyCode = Keys.Enter Then
            Await JSONSend("{""id"":""cutTransition"",""type"":""set""}")
        End If
        If e.KeyCode = Keys.Add Then
            Await JSONSend("{""id"":""autoTransition"",""type"":""set""}")
        End If

        ' NumPad1–8 give i = 1–8 and select button i - 1. For example, Ctrl+NumPad3 selects
        ' ButtonpvwIndex(2). NumPad0 does nothing.
        If e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad8 Then
            Dim i As Integer = e.KeyCode - Keys.NumPad0
            If (e.Modifiers And Keys.Control) = Keys.Control Then
                If i = 0 Then
                    Exit Sub
                Else
                    ButtonpvwIndex_Click(ButtonpvwIndex(i - 1), EventArgs.Empty)
                End If

            Else
                If i = 0 Then
                    Exit Sub
                Else
                    ButtonpgmIndex_Click(ButtonpgmIndex(i - 1), EventArgs.Empty)
                End If
            End If
        End If

        ' D1–D8 map directly to indexes 0–7, with Ctrl choosing preview instead of program.
        If e.KeyCode >= Keys.D1 AndAlso e.KeyCode <= Keys.D8 Then
            Dim i As Integer = e.KeyCode - Keys.D1
            If (e.Modifiers And Keys.Control) = Keys.Control Then
                ButtonpvwIndex_Click(ButtonpvwIndex(i), EventArgs.Empty)
            Else
                ButtonpgmIndex_Click(ButtonpgmIndex(i), EventArgs.Empty)
            End If
        End If
    End Sub

    Private Async Sub AutoCutButton_Click(sender As Object, e As EventArgs) Handles AutoCutButton.Click
        ' Acts as a toggle. A running autocut is stopped; otherwise one is started. The Random
        ' button passes True instead.
        If autocut Then
            AutoCutStopProcess()
        Else
            Await AutoCutProcess(False)
        End If
        ActiveControl = HidenTXT
    End Sub

    Private Async Sub AutoCutRandomButton_Click(sender As Object, e As EventArgs) Handles AutoCutRandomButton.Click
        If autocut Then
            AutoCutStopProcess()
        Else
            Await AutoCutProcess(True)
        End If
        ActiveControl = HidenTXT
    End Sub

End Class
