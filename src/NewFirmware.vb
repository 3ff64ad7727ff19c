''' <summary>
''' A form that reads audio, still-position, super-source and auto-switching settings with "get"
''' messages and writes changes back with "set" messages, all through MainWindow.JSONSend. On load
''' it picks channel 0 in ComboBoxaudioMixer, which shows only that channel's HPF, gate and
''' compressor controls, and then sends a long fixed series of queries, each awaited and followed by
''' a pause of Varakozas milliseconds. Every message is a JSON object built by string concatenation,
''' with Chr(34) supplying the double quotes and a "value" array carrying an index and, for sets,
''' the new value. The super-source combo box and mouse wheel over the four still-position text
''' boxes each send one "set" message per change.
''' </summary>
Public Class NewFirmware

    ''' <summary>
    ''' Pause in milliseconds passed to Task.Delay after nearly every send in NewFirmware_Load, so
    ''' 20 spaces the queries about 20 ms apart; changing it scales the whole load sequence.
    ''' </summary>
    Dim Varakozas As Integer = 20
    ''' <summary>
    ''' Exposes the mixer combo box's current index to code outside the form; it is -1 when nothing
    ''' is selected, as a WinForms ComboBox reports.
    ''' </summary>
    Public ReadOnly Property AudioMixerSelectedIndex As Integer
        Get
            ' Pass the SelectedIndex of ComboBoxaudioMixer
            Return ComboBoxaudioMixer.SelectedIndex
        End Get
    End Property

    ''' <summary>
    ''' Shows only the selected channel's three controls and hides the rest. The arrays are in
    ''' channel order, so array position i is channel i. If SelectedIndex is -1 or outside 0–6, no
    ''' control matches and all 21 are hidden.
    ''' </summary>
    Private Sub ComboBoxaudioMixer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxaudioMixer.SelectedIndexChanged
        ' Create array of HPFControl instances for easier management
        Dim hpfControls As HPFControl() = {
                    HpfControl0, HpfControl1, HpfControl2, HpfControl3,
                    HpfControl4, HpfControl5, HpfControl6
                }
        Dim gateControls As GateControl() = {
                    GateControl0, GateControl1, GateControl2, GateControl3,
                    GateControl4, GateControl5, GateControl6
                }
        Dim compressorControls As CompressorControl() = {
            CompressorControl0, CompressorControl1, CompressorControl2, CompressorControl3,
            CompressorControl4, CompressorControl5, CompressorControl6
        }

        ' Loop through each channel and toggle visibility based on index
        For i As Integer = 0 To hpfControls.Length - 1
            ' The comparison yields True for exactly one i, so switching from channel 2 to 5 hides
            ' index 2's controls and shows index 5's in the same pass.
            hpfControls(i).Visible = (i = ComboBoxaudioMixer.SelectedIndex)
            gateControls(i).Visible = (i = ComboBoxaudioMixer.SelectedIndex)
            compressorControls(i).Visible = (i = ComboBoxaudioMixer.SelectedIndex)
        Next i
    End Sub

    ''' <summary>
    ''' Async Sub, so each Await hands the UI thread back and the form stays responsive while
    ''' queries go out one at a time in a fixed order. There are 124 sends, 123 followed by a
    ''' Varakozas pause and one by a 2000 ms pause, so the sequence takes at least 123 × 20 + 2000 =
    ''' 4460 ms. Any exception from JSONSend stops the remaining queries.
    ''' </summary>
    Private Async Sub NewFirmware_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Hands the form and its caption text to CustomTitleBar before anything else runs in the
        ' handler.
        CustomTitleBar.CreateCustomTitleBar(Me, "v2.2.0 Firmware Control")


        ' Setting the index raises SelectedIndexChanged when it changes, so only channel 0's
        ' controls are visible before the queries start; an empty item list would throw here
        ' instead.
        ComboBoxaudioMixer.SelectedIndex = 0

        ' Produces {"id":"superSourceControlStyle","type":"get"}; this query and
        ' autoSwitchingEnable below are the only ones with no "value" array.
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "superSourceControlStyle" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "}")
        Await Task.Delay(Varakozas)


        ' Still positions are queried per still index, X then Y for index 0, then the same for
        ' index 1; the index goes in the "value" array, e.g.
        ' {"id":"stillXPosition","type":"get","value":[0]}.
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "stillXPosition" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 0 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "stillYPosition" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 0 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "stillXPosition" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 1 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "stillYPosition" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 1 & "]" & "}")
        Await Task.Delay(Varakozas)


        ' Indices 0–6 match the seven entries in each control array, so each channel's HPF enable,
        ' frequency and slope are requested in turn: 21 sends.
        For index = 0 To 6
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioHPFEnable" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioHPFFrequency" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioHPFSlope" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
        Next


        ' Six noise-gate settings per channel across the same seven indices, 42 sends, sent only
        ' after every HPF query has gone out.
        For index = 0 To 6
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioNoiseGateEnable" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioNoiseGateThreshold" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioNoiseGateAttackTime" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioNoiseGateHoldTime" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioNoiseGateReleaseTime" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioNoiseGateRange" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
        Next


        ' Six compressor settings per channel, again 42 sends, following the gate block.
        For index = 0 To 6
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioCompressorEnable" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioCompressorThreshold" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioCompressorRatio" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioCompressorAttackTime" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioCompressorReleaseTime" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioCompressorGain" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & index & "]" & "}")
            Await Task.Delay(Varakozas)
        Next

        ' The limiter is addressed only at index 7, one past the last channel index used by the
        ' loops above.
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioLimiterEnable" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 7 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioLimiterThreshold" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 7 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioLimiterAttackTime" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 7 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioLimiterReleaseTime" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 7 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "audioLimiterGain" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 7 & "]" & "}")
        Await Task.Delay(Varakozas)

        ' Auto-switching settings: the enable flag with no index, threshold and audio source for
        ' indices 0 and 1, and video mapping for indices 0, 1 and 2.
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingEnable" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingAudioThreshold" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 0 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingAudioThreshold" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 1 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingAudioSource" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 0 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingAudioSource" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 1 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingVideoMapping" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 0 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingVideoMapping" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 1 & "]" & "}")
        Await Task.Delay(Varakozas)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingVideoMapping" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 2 & "]" & "}")
        ' This is the only pause that is not Varakozas: 2000 ms, 100 times the usual gap, before
        ' the index-2 video-mapping query is sent a second time.
        Await Task.Delay(2000)
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingVideoMapping" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "get" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 2 & "]" & "}")
        Await Task.Delay(Varakozas)


    End Sub

    ''' <summary>
    ''' Sends the chosen style as a "set", with the value array holding the selected index, e.g.
    ''' index 3 gives "value":[3]. An index of -1 or above 5 matches no Case and sends nothing.
    ''' </summary>
    Private Async Sub ComboBoxSuperSource_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSuperSource.SelectedIndexChanged

        Select Case ComboBoxSuperSource.SelectedIndex
            Case 0
                Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "superSourceControlStyle" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[0]" & "}")
            Case 1
                Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "superSourceControlStyle" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[1]" & "}")
            Case 2
                Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "superSourceControlStyle" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[2]" & "}")
            Case 3
                Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "superSourceControlStyle" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[3]" & "}")
            Case 4
                Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "superSourceControlStyle" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[4]" & "}")
            Case 5
                Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "superSourceControlStyle" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[5]" & "}")
        End Select

    End Sub

    ''' <summary>
    ''' One handler serves all four still-position text boxes and tells them apart by Name, so the
    ''' Case strings must equal the controls' Name properties; a renamed control would match no Case
    ''' and scroll without effect. The Handles clause covers only these four boxes, so the cast to
    ''' TextBox cannot fail for them.
    ''' </summary>
    Private Async Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBoxStill1X.MouseWheel, TextBoxStill1Y.MouseWheel, TextBoxStill2X.MouseWheel, TextBoxStill2Y.MouseWheel

        Dim textBox As TextBox = CType(sender, TextBox)

        ' Try to parse the text to a double, if it fails, don't proceed
        Dim value As Double
        ' Parsing uses the invariant culture, so a period is the decimal separator; text that does
        ' not parse leaves the box unchanged and sends nothing.
        If Double.TryParse(textBox.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, value) Then
            ' Define the increment/decrement for the mouse wheel scroll
            Dim stepValue As Double = e.Delta / 120.0 ' Value based on the wheel direction and scroll speed
            Dim baseIncrement As Double = 0.5 ' Default increment value
            ' ModifierKeys reads the keyboard state at the time of the wheel event, so holding
            ' Ctrl while scrolling multiplies the step by ten.
            If (ModifierKeys And Keys.Control) = Keys.Control Then
                baseIncrement = 5.0 ' Larger increment when Ctrl is pressed
            End If

            ' Calculate the new value based on the increment
            Select Case textBox.Name
                Case "TextBoxStill1X"
                    ' Increment/decrement for TextBoxStill1X
                    value = Math.Max(-32, Math.Min(32, value + stepValue * baseIncrement))
                    ' The text is rewritten before sending, so the device receives the two-decimal
                    ' invariant string (e.g. "3.50") rather than the raw Double, and the next
                    ' wheel event parses from this rounded text.
                    textBox.Text = value.ToString("F2", Globalization.CultureInfo.InvariantCulture)

                    ' Sends {"id":"stillXPosition","type":"set","value":[0,3.50]}, with the still
                    ' index first and the new position second.
                    Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "stillXPosition" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 0 & "," & textBox.Text & "]" & "}")

                Case "TextBoxStill1Y"
                    ' Increment/decrement for TextBoxStill1Y
                    value = Math.Max(-32, Math.Min(32, value + stepValue * baseIncrement))
                    textBox.Text = value.ToString("F2", Globalization.CultureInfo.InvariantCulture)

                    ' Same message shape as the X case, with the Y position for still index 0.
                    Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "stillYPosition" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 0 & "," & textBox.Text & "]" & "}")

                Case "TextBoxStill2X"
                    ' Increment/decrement for TextBoxStill2X
                    value = Math.Max(-32, Math.Min(32, value + stepValue * baseIncrement))
                    textBox.Text = value.ToString("F2", Globalization.CultureInfo.InvariantCulture)
                    ' Still index 1 uses 1 as the first array element; the rest matches the
                    ' index-0 X case.
                    Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "stillXPosition" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 1 & "," & textBox.Text & "]" & "}")

                Case "TextBoxStill2Y"
                    ' Increment/decrement for TextBoxStill2Y
                    value = Math.Max(-32, Math.Min(32, value + stepValue * baseIncrement))
                    textBox.Text = value.ToString("F2", Globalization.CultureInfo.InvariantCulture)
                    ' Y position for still index 1, sent with the same message shape as the
                    ' others.
                    Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "stillYPosition" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":[" & 1 & "," & textBox.Text & "]" & "}")

            End Select
        End If
    End Sub

End Class
