' Closes the network connection and splits received bytes into framed packets. Each frame has a
' five-byte header: two marker bytes (HEAD1, HEAD2), one more byte, and a two-byte payload length
' at offsets 3–4. StopConnection clears the connected flag, closes the socket, cancels both token
' sources and resets the button and label. ProcessBufferedData consumes frames from a shared,
' locked list, while ProcessIncomingData parses a single array; both hand each whole frame to
' ProcessPacket.
Imports System.Net.Sockets
Imports System.Text.Json
Imports System.Net.Http

Imports System.Threading
Imports System.Security.Cryptography

Imports System.IO.Ports

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    Private Sub CheckDemoExpiration()
        Dim expirationDate As New DateTime(2025, 4, 1, 12, 0, 0)
        ' Compares the local clock against the fixed cutoff; once past it, a warning is shown and
        ' the application exits.
        If DateTime.Now > expirationDate Then
            MessageBox.Show("This demo version has expired." & Environment.NewLine & Environment.NewLine & "Look for the new version here:" & Environment.NewLine & "https://downloads.example/tools", "Expiration Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Application.Exit()
        End If
    End Sub


    Private Sub StopConnection()
        Try
            ' The flag is cleared first, so a repeated call reports that there is no active
            ' connection instead of closing things again.
            If connected Then
                connected = False

                If tcpClient IsNot Nothing Then
                    tcpClient.Close()
                    tcpClient = Nothing
                End If

                If receiveCancellationTokenSource IsNot Nothing Then
                    ' Cancel comes before Dispose so that tasks observing the token see
                    ' cancellation; setting the field to Nothing lets a later connection create a
                    ' fresh source.
                    receiveCancellationTokenSource.Cancel()
                    receiveCancellationTokenSource.Dispose()
                    receiveCancellationTokenSource = Nothing
                End If

                If processingCancellationTokenSource IsNot Nothing Then
                    processingCancellationTokenSource.Cancel()
                    processingCancellationTokenSource.Dispose()
                    processingCancellationTokenSource = Nothing
                End If

                ConnectButton.Text = "Connect"

                LabelServer.Text = "Disconnected"
                ConnectButton.BackColor = Color.FromArgb(110, 110, 110)
            Else
                AppendText("No active connection to stop.")
            End If
        Catch connEx As Exception

        End Try
    End Sub


    Private Sub ProcessBufferedData()
        SyncLock receiveBuffer
            Do While receiveBuffer.Count >= 5

                ' A byte that cannot start a frame is dropped one at a time until the HEAD1/HEAD2
                ' pair lines up again.
                If receiveBuffer(0) <> HEAD1 OrElse receiveBuffer(1) <> HEAD2 Then
                    receiveBuffer.RemoveAt(0)
                    Continue Do
                End If

                ' BitConverter reads the length in host byte order. The frame is the 5-byte header
                ' plus the payload, so a length of 10 gives a 15-byte frame.
                Dim dataLength As UInt16 = BitConverter.ToUInt16(New Byte() {receiveBuffer(3), receiveBuffer(4)}, 0)

                Dim totalPacketLength As Integer = 5 + dataLength

                ' An incomplete frame stays in the buffer so that later bytes can complete it.
                If receiveBuffer.Count < totalPacketLength Then
                    Exit Do
                End If

                Dim fullPacket As Byte() = receiveBuffer.GetRange(0, totalPacketLength).ToArray()

                receiveBuffer.RemoveRange(0, totalPacketLength)

                ProcessPacket(fullPacket)
            Loop
        End SyncLock
    End Sub
    Private Sub ProcessIncomingData(fullData As Byte())
        Dim index As Integer = 0
        While index < fullData.Length
            ' This method stops at the first short frame or bad header, and leftover bytes are not
            ' kept anywhere.
            If fullData.Length - index < 5 Then
                Exit While
            End If
            If fullData(index) <> HEAD1 OrElse fullData(index + 1) <> HEAD2 Then
                Exit While
            End If

            Dim dataLength As UInt16 = BitConverter.ToUInt16(fullData, index + 3)
            Dim totalPacketLength As Integer = 5 + dataLength
            If (fullData.Length - index) < totalPacketLength Then
                Exit While
            End If

            Dim packetData As Byte() = fullData.Skip(index).Take(totalPacketLength).ToArray()

            ProcessPacket(packetData)
            ' Moves past this frame to the start of the next one.
            index += totalPacketLength
        End While

    End Sub


End Class
