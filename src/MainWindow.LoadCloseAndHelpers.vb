Imports System.Net.Sockets
Imports System.Text.Json
Imports System.Threading
Imports System.Net.Http

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region "Clear Button Color"
    ''' <summary>
    ''' Index is 0 to 7, matching the buttons built in Load. The previous highlight is cleared
    ''' first. An index outside that range, such as -1, leaves no button highlighted.
    ''' </summary>
    Private Sub ProgButtonColor(index As Integer)
        If Me.InvokeRequired Then
            ' Invoke runs this call on the UI thread and waits for it there.
            Me.Invoke(New Action(Of Integer)(AddressOf ProgButtonColor), index)
            Return
        End If

        ' Reset the color of the previously selected button
        If activeProgButton IsNot Nothing Then
            activeProgButton.BackgroundImage = My.Resources.Resources.button_alap
            activeProgButton.BackgroundImageLayout = ImageLayout.Stretch
        End If

        ' Set the color of the currently selected button
        If index >= 0 AndAlso index < ButtonpgmIndex.Length Then
            activeProgButton = ButtonpgmIndex(index)
            activeProgButton.BackgroundImage = My.Resources.Resources.button_program
            activeProgButton.BackgroundImageLayout = ImageLayout.Stretch
        End If
    End Sub
#End Region

#Region "Switch Server"
    Private Sub AppendText(message As String)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf AppendText), message)
        Else
            If txtOutput IsNot Nothing AndAlso Not txtOutput.IsDisposed Then
                txtOutput.AppendText(message & Environment.NewLine)
            End If
        End If
    End Sub
#End Region

#Region "Close"
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' The base call runs first. The connection is torn down only while connected, but settings
        ' are saved on every close.
        MyBase.OnFormClosing(e)

        ' Handle disconnection if connected
        If connected Then
            connected = False
            ' Close the TCP client if it exists
            If tcpClient IsNot Nothing Then
                tcpClient.Close()
                tcpClient = Nothing
            End If

            ' Stop the receive task
            If receiveCancellationTokenSource IsNot Nothing Then
                ' The client is closed before cancelling, so any pending read on it ends as well.
                receiveCancellationTokenSource.Cancel()
                receiveCancellationTokenSource.Dispose()
                receiveCancellationTokenSource = Nothing
            End If
        End If
        SettingsManager.MentesLastData(Me)
    End Sub
#End Region

#Region "Prepare Json"
    Private Function PrepareJson(json As String) As String
        ' Remove all line breaks and spaces you do not need
        Return json.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Trim()
    End Function
#End Region

#Region "PackData"
    ''' <summary>
    ''' Frame layout is EB A6 00, then a 2-byte length, then the payload, then a 2-byte CRC.
    ''' BitConverter writes in machine byte order, which is little-endian on x86 and x64 Windows.
    ''' </summary>
    Private Function PackData(data As Byte()) As Byte()
        Dim packetLength As Integer = data.Length + 7
        Dim packet(packetLength - 1) As Byte

        packet(0) = HEAD1
        packet(1) = HEAD2
        packet(2) = ProType
        ' The length field is the payload length plus 2, so it counts the payload and the CRC but
        ' not the 5 header bytes. For example, a 10-byte payload gives a 17-byte packet with a
        ' length field of 12. The conversion to UShort throws OverflowException if the payload is
        ' longer than 65533 bytes.
        BitConverter.GetBytes(CType(packetLength - 5, UShort)).CopyTo(packet, 3)
        Array.Copy(data, 0, packet, 5, data.Length)

        ' The CRC covers every byte before itself, header included. With a 10-byte payload it
        ' covers bytes 0 to 14 and is stored in bytes 15 and 16.
        Dim crcValue As UShort = CalculateCRC16(packet, packetLength - 2)
        BitConverter.GetBytes(crcValue).CopyTo(packet, packet.Length - 2)

        Return packet
    End Function

    ''' <summary>
    ''' Init FFFF, reflected polynomial A001 and no final XOR are the CRC-16/MODBUS parameters. Only
    ''' the first length bytes are read, so the CRC slot may hold anything.
    ''' </summary>
    Private Function CalculateCRC16(data As Byte(), length As Integer) As UShort
        Dim crc As UShort = &HFFFF
        For i As Integer = 0 To length - 1
            crc = crc Xor data(i)
            For j As Integer = 0 To 7
                If (crc And &H1US) <> 0 Then
                    crc = (crc >> 1) Xor &HA001US
                Else
                    crc >>= 1
                End If
            Next
        Next
        Return crc
    End Function
#End Region

#Region "Auto Cut Interval Time"
    Private Sub RandomLoopInterval()
        ' Invariant culture means the boxes must use a dot as the decimal separator. Non-numeric
        ' text throws FormatException, and out-of-range values throw here before any interval is
        ' set.
        Dim LoopTimeMin As Double = Double.Parse(AutoCutIntervalTextbox2.Text, System.Globalization.CultureInfo.InvariantCulture)
        Dim LoopTimeMax As Double = Double.Parse(AutoCutIntervalTextbox3.Text, System.Globalization.CultureInfo.InvariantCulture)

        If LoopTimeMin < 1 OrElse LoopTimeMin > 60 Then
            Throw New Exception("The range can be from 1 to 60.")
        End If

        If LoopTimeMax < 1 OrElse LoopTimeMax > 60 Then
            Throw New Exception("The range can be from 1 to 60.")
        End If

        ' Reversed bounds are swapped rather than rejected.
        If LoopTimeMax < LoopTimeMin Then
            Dim temp As Double = LoopTimeMin
            LoopTimeMin = LoopTimeMax
            LoopTimeMax = temp
        End If

        Dim rnd As New Random()

        ' Convert the values to integers (multiply by 2 to represent 0.5 steps)
        Dim minScaled As Integer = CInt(Math.Ceiling(LoopTimeMin * 2))
        Dim maxScaled As Integer = CInt(Math.Floor(LoopTimeMax * 2))

        ' Check the validity of the ranges
        If minScaled > maxScaled Then
            Throw New Exception("No valid range between the specified values.")
        End If

        ' Generate a random integer in the given range and convert it back to a Double
        Dim randomValue As Integer = rnd.Next(minScaled, maxScaled + 1)
        ' The result is always between 1 and 60 in 0.5 steps.
        LoopTimeInterval = randomValue / 2.0

        LabelInterval.Text = LoopTimeInterval
    End Sub
    Private Sub AutoCutIntervalTextBoxEnter(sender As Object, e As EventArgs) Handles AutoCutIntervalTextbox.Enter, AutoCutIntervalTextbox3.Enter, AutoCutIntervalTextbox2.Enter
        If autocut Then
            AutoCutStopProcess()
        End If
    End Sub
#End Region

#Region "AutocutStopProgress"
    Private Sub AutoCutStopProcess()
        If autocut = True Then
            LabelInterval.Text = "-"
            AutoCutButton.BackColor = Color.FromArgb(110, 110, 110)
            AutoCutRandomButton.BackColor = Color.FromArgb(110, 110, 110)
            Try
                If autoCutCancellationTokenSource IsNot Nothing Then
                    ' Cancel must precede Dispose, because cancelling a disposed source throws. If
                    ' either step throws, autocut stays True.
                    autoCutCancellationTokenSource.Cancel()
                    autoCutCancellationTokenSource.Dispose()
                    autoCutCancellationTokenSource = Nothing
                End If
                autocut = False
            Catch ex As Exception
                MessageBox.Show($"Error while stopping AutoCut process: {ex.Message}")
            End Try
        End If
    End Sub
#End Region

#Region "Videodownload from FTP"
    Private Sub ButtonFTPDownload_Click(sender As Object, e As EventArgs) Handles ButtonFTPDownload.Click
        If connected = True Then
            ' Activates and takes focus off the window
            Me.ActiveControl = HidenTXT
            ' One window is reused while it is open. The IP address and position are set only when
            ' it is created, so a later IP change reaches only a new window.
            If videoDownloadForm Is Nothing OrElse videoDownloadForm.IsDisposed Then
                videoDownloadForm = New VideoDownload()

                'Connect the IPAddress from MainWindow to the IPAddress in VideoDownload
                videoDownloadForm.IPAddress = TextBoxIP.Text.Trim()
                videoDownloadForm.StartPosition = FormStartPosition.Manual
                videoDownloadForm.Location = New Point(Me.Location.X + 20, Me.Location.Y + 20)
            End If

            ' Show form
            videoDownloadForm.Show()

            ' Give focus to the window
            videoDownloadForm.BringToFront()
            videoDownloadForm.Activate()
        End If
    End Sub
#End Region

#Region "TextBox Value with mouse"
    Private Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles AutoCutIntervalTextbox.MouseWheel, AutoCutIntervalTextbox3.MouseWheel, AutoCutIntervalTextbox2.MouseWheel
        Dim txtBox As TextBox = DirectCast(sender, TextBox)
        Dim currentValue As Double

        ' Search for the number value in the TextBox
        If Double.TryParse(txtBox.Text, currentValue) Then
            ' Check the mouse wheel scroll direction
            Dim [step] As Double = If(e.Delta > 0, 1, -1)

            ' Check if the Ctrl key is pressed (CTRL=5 STEP)
            Dim multiplier As Double = 1
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                multiplier = 5
            End If

            ' This dispatch matches on the control names, so renaming a box silently turns off
            ' wheel stepping for it.
            Select Case txtBox.Name
                Case "AutoCutIntervalTextbox"
                    currentValue += [step] * multiplier
                    ' Both kinds of box are clamped to the same 1 to 60 range that
                    ' RandomLoopInterval enforces.
                    currentValue = Math.Max(1, Math.Min(60, currentValue))
                    ' The fixed interval is kept whole. CInt rounds halves to even, so a typed 2.5
                    ' becomes 2.
                    txtBox.Text = CInt(currentValue).ToString()

                Case "AutoCutIntervalTextbox2", "AutoCutIntervalTextbox3"
                    currentValue += [step] * multiplier
                    currentValue = Math.Max(1, Math.Min(60, currentValue))
                    txtBox.Text = currentValue.ToString()

            End Select
        End If
    End Sub

#End Region

#Region "chkAlwaysOnTop_CheckedChanged"
    Private Sub chkAlwaysOnTop_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlwaysOnTop.CheckedChanged
        Me.TopMost = chkAlwaysOnTop.Checked
    End Sub
#End Region

#Region "LabelServer_Click"
    Private Sub LabelServer_Click(sender As Object, e As EventArgs) Handles LabelServer.Click
        If connected = True Then
            ' Check if the Ctrl key is pressed
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                ' A Ctrl-click removes the stored alias and reverts the label to the original
                ' device name.
                DeleteDeviceNameFromJson()
            Else
                Dim userInput As String = CustomInputBox.ShowInput("Please enter the new name:", "Change the name of GoStream", LabelServer.Text)
                ' Cancel or an empty input keeps the current name and leaves the file untouched.
                If Not String.IsNullOrEmpty(userInput) Then
                    GoStreamNevUJ = userInput
                    LabelServer.Text = userInput

                    ' Update the settings only if a new name is entered
                    UpdateDeviceNameInJson(GoStreamNevUJ)
                End If
            End If
            ' Displaying a dialog that allows the user to change the name of the device read from the JSON file
        End If
    End Sub

    Private Sub DeleteDeviceNameFromJson()
        ' JSON file path
        Dim jsonFilePath As String = "i-lastdata.json"

        ' Check if the file exists
        If System.IO.File.Exists(jsonFilePath) Then
            ' JSON file reading
            Dim jsonString As String = System.IO.File.ReadAllText(jsonFilePath)

            ' Deserialization into a Dictionary data structure
            Dim jsonData As Dictionary(Of String, Dictionary(Of String, Object)) = Nothing
            Try
                jsonData = System.Text.Json.JsonSerializer.Deserialize(Of Dictionary(Of String, Dictionary(Of String, Object)))(jsonString)
            Catch ex As Exception
                ' JSON handling error
                Return ' The method exits if an error occurs
            End Try

            ' "GoStreamDevices" key search
            Dim goStreamDevicesKey As String = "GoStreamDevices"
            If jsonData.ContainsKey(goStreamDevicesKey) Then
                ' The subsection segment of "GoStreamDevices"
                Dim goStreamDevices As Dictionary(Of String, Object) = jsonData(goStreamDevicesKey)

                ' Delete the name of the device from the GoStreamDevices section
                If goStreamDevices.ContainsKey(DeviceName) Then
                    goStreamDevices.Remove(DeviceName)

                    ' New JSON serialization and file writing
                    Dim jsonOutput As String = System.Text.Json.JsonSerializer.Serialize(jsonData, New JsonSerializerOptions With {.WriteIndented = True})
                    System.IO.File.WriteAllText(jsonFilePath, jsonOutput)

                    LabelServer.Text = DeviceName
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The entry is keyed by the device's own DeviceName and holds the display name, so each device
    ''' keeps its own alias. Other top-level sections are read as JSON elements and written back
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateDeviceNameInJson(newName As String)
        ' JSON file path
        Dim jsonFilePath As String = "i-lastdata.json"
        Dim jsonData As Dictionary(Of String, Dictionary(Of String, Object)) = Nothing

        If System.IO.File.Exists(jsonFilePath) Then
            ' JSON file reading
            Dim jsonString As String = System.IO.File.ReadAllText(jsonFilePath)
            ' Unlike the load and delete paths, a malformed file is not caught here and the
            ' JsonException propagates to the click handler.
            jsonData = System.Text.Json.JsonSerializer.Deserialize(Of Dictionary(Of String, Dictionary(Of String, Object)))(jsonString)
        Else
            ' Create a new dictionary if the file does not exist
            jsonData = New Dictionary(Of String, Dictionary(Of String, Object))()
        End If

        ' "GoStreamDevices" key search
        Dim goStreamDevicesKey As String = "GoStreamDevices"
        Dim goStreamDevices As Dictionary(Of String, Object) = Nothing

        If jsonData.ContainsKey(goStreamDevicesKey) Then
            goStreamDevices = jsonData(goStreamDevicesKey)
        Else
            ' Create a new subsection if "GoStreamDevices" does not exist
            goStreamDevices = New Dictionary(Of String, Object)()
            jsonData(goStreamDevicesKey) = goStreamDevices
        End If

        ' Add or update device name
        goStreamDevices(DeviceName) = newName

        ' Serialize and save to JSON file
        Dim jsonOutput As String = System.Text.Json.JsonSerializer.Serialize(jsonData, New JsonSerializerOptions With {.WriteIndented = True})
        System.IO.File.WriteAllText(jsonFilePath, jsonOutput)
    End Sub

    Private Sub LoadDeviceNameFromJson()
        ' JSON file path
        Dim jsonFilePath As String = "i-lastdata.json"

        ' Check if the file exists
        If Not System.IO.File.Exists(jsonFilePath) Then
            LabelServer.Text = DeviceName
            ' Add tooltip
            toolTip1.SetToolTip(LabelServer, DeviceName)
            Return ' If the file does not exist, the method ends
        End If

        ' JSON file reading
        Dim jsonString As String = System.IO.File.ReadAllText(jsonFilePath)

        ' Deserialization into a Dictionary data structure
        Dim jsonData As Dictionary(Of String, Dictionary(Of String, Object)) = Nothing
        Try
            jsonData = System.Text.Json.JsonSerializer.Deserialize(Of Dictionary(Of String, Dictionary(Of String, Object)))(jsonString)
        Catch ex As Exception
            ' JSON handling error
            Return ' The method exits if an error occurs
        End Try

        ' "GoStreamDevices" search key
        Dim goStreamDevicesKey As String = "GoStreamDevices"
        If jsonData.ContainsKey(goStreamDevicesKey) Then
            ' The subsection segment of "GoStreamDevices"
            Dim goStreamDevices As Dictionary(Of String, Object) = jsonData(goStreamDevicesKey)

            ' Searching for device names
            If goStreamDevices.ContainsKey(DeviceName) Then
                ' If a stored name exists, use it
                GoStreamNevUJ = goStreamDevices(DeviceName).ToString()
                ' Stored values deserialize as JsonElement. ToString on a JSON string yields its
                ' text.
                LabelServer.Text = GoStreamNevUJ

                ' Add tooltip
                toolTip1.SetToolTip(LabelServer, DeviceName)
            Else
                ' If the name cannot be found in the GoStreamDevices section, the original name is displayed
                LabelServer.Text = DeviceName

                ' Add tooltip
                toolTip1.SetToolTip(LabelServer, DeviceName)
            End If
        Else
            ' If the GoStreamDevices section cannot be found, the original name is displayed
            LabelServer.Text = DeviceName

            ' Add tooltip
            toolTip1.SetToolTip(LabelServer, DeviceName)
        End If
    End Sub

#End Region

#Region "Check for New firmware"
    Private Sub ButtonNewFirmware_Click(sender As Object, e As EventArgs) Handles ButtonNewFirmware.Click
        If connected = True Then
            ' Activates and takes focus off the window
            Me.ActiveControl = HidenTXT
            ' One window is reused while it is open. Its position is set only when it is created.
            If NewFirmwareForm Is Nothing OrElse NewFirmwareForm.IsDisposed Then
                NewFirmwareForm = New NewFirmware()

                NewFirmwareForm.StartPosition = FormStartPosition.Manual
                NewFirmwareForm.Location = New Point(Me.Location.X + 20, Me.Location.Y + 20)
            End If

            NewFirmwareForm.Show()

            ' Give focus to the window
            NewFirmwareForm.BringToFront()
            NewFirmwareForm.Activate()
        End If
    End Sub
#End Region

#Region "Data classes"
    Public Class GoStreamData
        Public Property id As String
        Public Property [type] As String
        Public Property value As List(Of JsonElement)
    End Class

    Public Class MacroEntry
        Public Property Index As Integer
        Public Property Name As String
        Public Property ExtraInfo As String
    End Class
#End Region

#Region "Load"
    Private Async Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Process.GetCurrentProcess().MainModule.FileName)
        AppVersion = versionInfo.FileVersion

        ' Tooltip settings
        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(LabelServer, DeviceName)

        CustomTitleBar.CreateCustomTitleBar(Me, "FENVONEX▶GoStream Controller")
        SettingsManager.LoadSettings(Me)

        ' Both arrays hold eight buttons, and the index in each array is the source number passed
        ' to the click handlers.
        ButtonpvwIndex = New Button() {ButtonpvwIndex0, ButtonpvwIndex1, ButtonpvwIndex2, ButtonpvwIndex3, ButtonpvwIndex4, ButtonpvwIndex5, ButtonpvwIndex6, ButtonpvwIndex7}
        ButtonpgmIndex = New Button() {ButtonpgmIndex0, ButtonpgmIndex1, ButtonpgmIndex2, ButtonpgmIndex3, ButtonpgmIndex4, ButtonpgmIndex5, ButtonpgmIndex6, ButtonpgmIndex7}

        For i As Integer = 0 To ButtonpvwIndex.Length - 1
            AddHandler ButtonpvwIndex(i).Click, AddressOf ButtonpvwIndex_Click
        Next
        For j As Integer = 0 To ButtonpgmIndex.Length - 1
            AddHandler ButtonpgmIndex(j).Click, AddressOf ButtonpgmIndex_Click
        Next

        ' Check for a new version in the background
        Await Task.Run(Sub() CheckForUpdateAsync())
    End Sub
#End Region

#Region "Check for Update"
    Private Async Sub CheckForUpdateAsync()
        ' Any failure is ignored, including a missing or malformed FileVersion or a failed
        ' request, and no update is offered.
        Try
            Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Process.GetCurrentProcess().MainModule.FileName)
            Dim currentVersion As New Version(versionInfo.FileVersion)
            Dim latestVersion As Version = Await GetLatestVersionAsync()

            If latestVersion IsNot Nothing AndAlso latestVersion > currentVersion Then
                Dim downloadUrl As String = "https://vendor.example/timer/"
                Dim message As String = String.Format("New version is available.{0}{1}", vbCrLf, vbCrLf) &
                                        String.Format("Latest version: {0}{1}", latestVersion, vbCrLf) &
                                        String.Format("Installed version: {0}{1}", currentVersion, vbCrLf)

                ' Copy the download link to the clipboard
                If Me.InvokeRequired Then
                    ' Clipboard needs an STA thread, and this code runs on a thread-pool thread,
                    ' so both the clipboard and the dialog are marshalled to the UI thread.
                    Me.Invoke(New Action(Sub() Clipboard.SetText(downloadUrl)))
                Else
                    Clipboard.SetText(downloadUrl)
                End If

                ' Show the update window
                If Me.InvokeRequired Then
                    Me.Invoke(New Action(Sub() Call New UpdateForm(message, downloadUrl).ShowDialog()))
                Else
                    Call New UpdateForm(message, downloadUrl).ShowDialog()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing on any failure, including a network error, invalid JSON, a missing or
    ''' non-string "verzio", or text Version cannot parse. Version needs two to four numeric parts,
    ''' so "1.2" parses and "1" does not.
    ''' </summary>
    Private Shared Async Function GetLatestVersionAsync() As Task(Of Version)
        Try
            Dim appName As String = "FENVONEX-GoStream-Controller"
            Dim url As String = String.Format("https://vendor.example/download/log/softwarestart-log.php?key=YOUR_API_KEY&app={0}", Uri.EscapeDataString(appName))
            Using client As New HttpClient()
                Dim response As String = Await client.GetStringAsync(url)
                Dim root As JsonElement = JsonDocument.Parse(response).RootElement
                Dim versionElement As JsonElement = Nothing
                If root.TryGetProperty("verzio", versionElement) Then
                    Dim versionText As String = versionElement.GetString()
                    If Not String.IsNullOrEmpty(versionText) Then
                        Return New Version(versionText)
                    End If
                End If
            End Using
        Catch ex As Exception
        End Try
        Return Nothing
    End Function
#End Region

End Class
