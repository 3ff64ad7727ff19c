' Manages the TCP link to the switcher on port 19010 and the program and preview source buttons.
' The connect button toggles: when connected it stops auto-cut and tears down the link; otherwise
' it opens the socket with a two-second timeout, starts a reading loop and a queue-draining loop,
' and then requests the program and preview indices and the macro list. The reading loop appends
' raw bytes to the shared receiveBuffer under a lock and calls ProcessBufferedData, while the
' second loop polls dataQueue and passes each item to ProcessIncomingData. Source buttons turn
' their position in ButtonpgmIndex or ButtonpvwIndex into an index and write a packed "set"
' message straight to the stream.
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO
Imports System.Text.Json.Serialization
Imports System.Text
Imports System.Text.Json
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class MainWindow
    Inherits Form

    Private Async Sub ConnectButton_Click(sender As Object, e As EventArgs) Handles ConnectButton.Click

        ' The disconnect path returns both highlighted source buttons to the default image and
        ' resets the server tooltip.
        If connected Then
            AutoCutStopProcess()
            StopConnection()
            activePrevButton.BackgroundImage = My.Resources.button_alap
            activeProgButton.BackgroundImage = My.Resources.button_alap
            DeviceName = "Not connected"
            toolTip1.SetToolTip(LabelServer, DeviceName)
        Else
            Await StartConnection()
            Await JSONSend("{""id"":""pgmIndex"",""type"":""get""}")
            Await Task.Delay(10)
            Await JSONSend("{""id"":""pvwIndex"",""type"":""get""}")
        End If


        ActiveControl = HidenTXT

        '''''''''''''''''''''''''''Get Macro List'''''''''''''''''''''''''''''''''''''

        macroList.Clear()
        ' macroList is emptied just above, so the getMacroInfoAll reply refills it from nothing;
        ' this request is sent on both the connect and the disconnect path.
        Await JSONSend("{""id"":""getMacroInfoAll"",""type"":""get""}")

        '''''''''''''''''''''''''''' END ''''''''''''''''''''''''''''''''''''''''''''''


    End Sub

    Private Async Function StartConnection() As Task
        ' Check if the IP address is provided and valid
        IPAddress = TextBoxIP.Text
        If String.IsNullOrWhiteSpace(IPAddress) Then
            AppendText("Please enter a valid IP address.")
            Return
        End If


        ' TryParse accepts only literal addresses, so host names are rejected before ConnectAsync
        ' is reached.
        If Not System.Net.IPAddress.TryParse(IPAddress, Nothing) Then
            AppendText("Invalid IP address. Please enter a correct IP.")
            Return
        End If

        If connected Then
            AppendText("Already connected.")
            Return
        End If

        Try
            tcpClient = New TcpClient()
            Dim connectTask As Task = tcpClient.ConnectAsync(IPAddress, 19010)
            Dim timeoutTask As Task = Task.Delay(2000) ' Set timeout to 2 seconds
            ' WhenAny returns whichever task finishes first; on timeout the client is closed
            ' below. A connect that fails within two seconds still wins, and GetStream then throws
            ' on the unconnected client, which the Catch block reports.
            Dim completedTask = Await Task.WhenAny(connectTask, timeoutTask)

            If completedTask Is connectTask Then
                stream = tcpClient.GetStream()
                ' connected is set before the loops start because ReceiveDataAsync checks it in
                ' its loop condition.
                connected = True

                ' Start the TCP processing task
                processingCancellationTokenSource = New CancellationTokenSource()
                Dim processingCancellationToken As CancellationToken = processingCancellationTokenSource.Token
                Task.Run(Sub() ReceiveDataAsync(processingCancellationToken))

                ' Start the TCP receiveing task
                receiveCancellationTokenSource = New CancellationTokenSource()
                Dim receiveCancellationToken As CancellationToken = receiveCancellationTokenSource.Token
                Task.Run(Sub() ProcessDataQueueAsync(receiveCancellationToken))

                AppendText($"Connected to {IPAddress}:19010")

                Await JSONSend("{""id"":""deviceName"",""type"":""get""}")
                ' A fixed 200 ms pause separates the deviceName request from
                ' LoadDeviceNameFromJson; no reply is awaited explicitly.
                Await Task.Delay(200)

                LoadDeviceNameFromJson()

                ConnectButton.Text = "Disconnect"
                ConnectButton.BackColor = Color.Red

            Else
                AppendText("Connection attempt timed out after 2 seconds.")
                connected = False
                ConnectButton.Text = "Connect"
                tcpClient.Close()
            End If
        Catch ex As Exception
            ConnectButton.Text = "Connect"
            tcpClient.Close()
            AppendText($"Connection failed: {ex.Message}")
        End Try
    End Function

    Private Async Function ReceiveDataAsync(token As CancellationToken) As Task
        ' In Visual Basic the bound 1024 gives 1025 bytes, so one read takes at most 1025 bytes;
        ' longer messages arrive over several reads and are joined in receiveBuffer.
        Dim localBuffer(1024) As Byte ' Local buffer

        While connected AndAlso Not token.IsCancellationRequested
            ' A read of 0 bytes means the remote side closed the stream; clearing connected then
            ' ends this loop. A read that fails while still connected (reset or dropped link) counts
            ' the same.
            Dim bytesRead As Integer
            Try
                bytesRead = Await stream.ReadAsync(localBuffer, 0, localBuffer.Length, token)
            Catch ex As Exception When connected AndAlso Not token.IsCancellationRequested
                bytesRead = 0
            End Try
            If bytesRead > 0 Then
                ' Add received data to the buffer
                SyncLock receiveBuffer
                    ' Take copies only the bytes filled by this read; the lock guards
                    ' receiveBuffer against concurrent access.
                    receiveBuffer.AddRange(localBuffer.Take(bytesRead))
                End SyncLock

                ' Process complete messages from the buffer
                ProcessBufferedData()
            Else
                connected = False
                AppendText("Connection closed by remote host.")
            End If
        End While
    End Function

    Private Async Function ProcessDataQueueAsync(token As CancellationToken) As Task
        While Not token.IsCancellationRequested
            Dim data As Byte()
            ' When the queue is empty the loop sleeps 50 ms; cancelling the token makes Task.Delay
            ' throw, which ends the loop.
            If dataQueue.TryDequeue(data) Then
                Try
                    ' An exception while handling one message is swallowed so later messages are
                    ' still processed.
                    ProcessIncomingData(data)
                Catch ex As Exception
                End Try
            Else
                ' Wait for new data
                Await Task.Delay(50, token)
            End If
        End While
    End Function

    Private Async Sub ButtonpgmIndex_Click(sender As Object, e As EventArgs)

        ' Clicks are ignored while any of the three interval boxes or the IP box has focus.
        If AutoCutIntervalTextbox.Focused Or AutoCutIntervalTextbox2.Focused Or AutoCutIntervalTextbox3.Focused Or TextBoxIP.Focused Then Return


        If Not connected Then
            AppendText("Connect to GoStream.")
            Return
        End If

        Try
            ' Get the button that was clicked
            Dim clickedButton As Button = DirectCast(sender, Button)

            ' The button's position in the array is the source index, e.g. the third button gives
            ' 2 and sends "value": [2]; a sender not in the array gives -1.
            Dim id As Integer = Array.IndexOf(ButtonpgmIndex, clickedButton)

            ' Use the clickedButton in your logic here
            ProgButtonColor(id)

            Dim json As String = $"
        {{
            ""id"": ""pgmIndex"",
            ""type"": ""set"",
            ""value"": [
                {id}
            ]
        }}"
            ' The JSON text passes through PrepareJson, is UTF-8 encoded, then framed by PackData
            ' before writing.
            Dim jsonDataPacked As Byte() = PackData(Encoding.UTF8.GetBytes(PrepareJson(json)))

            ' Use WriteAsync and await it
            Await stream.WriteAsync(jsonDataPacked, 0, jsonDataPacked.Length, receiveCancellationToken)

            ' Focus moves to HidenTXT so no button or text box keeps it.
            ActiveControl = HidenTXT

        Catch ex As OperationCanceledException
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the program handler, this one has no focus check on the text boxes.
    ''' </summary>
    Private Async Sub ButtonpvwIndex_Click(sender As Object, e As EventArgs)

        If Not connected Then
            AppendText("Connect to GoStream.")
            Return
        End If

        Try
            Dim clickedButton As Button = DirectCast(sender, Button)
            Dim id As Integer = Array.IndexOf(ButtonpvwIndex, clickedButton)

            PrevButtonColor(id)

            Dim json As String = $"
        {{
            ""id"": ""pvwIndex"",
            ""type"": ""set"",
            ""value"": [
                {id}
            ]
        }}"
            Dim jsonDataPacked As Byte() = PackData(Encoding.UTF8.GetBytes(PrepareJson(json)))

            ' Use WriteAsync and await it
            Await stream.WriteAsync(jsonDataPacked, 0, jsonDataPacked.Length, receiveCancellationToken)
            ActiveControl = HidenTXT

        Catch ex As OperationCanceledException
        Catch ex As Exception
        End Try

    End Sub



End Class
