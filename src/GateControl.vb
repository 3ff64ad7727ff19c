''' <summary>
''' Turns mouse-wheel scrolls over five noise-gate text boxes, and toggles of the enable checkbox,
''' into set commands for the audio mixer channel selected on the hosting NewFirmware form. Each
''' handler reads that channel index from the form and builds a JSON message holding the parameter
''' id and the pair [index, value]. It then awaits MainWindow.JSONSend with that message. The wheel
''' handler first parses the box's text, then steps and clamps the value, writes it back, and sends
''' the same text it displayed.
''' </summary>
Public Class GateControl

    Private Async Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles audioNoiseGateThreshold.MouseWheel, audioNoiseGateAttackTime.MouseWheel, audioNoiseGateHoldTime.MouseWheel, audioNoiseGateReleaseTime.MouseWheel, audioNoiseGateRange.MouseWheel
        Dim txt As TextBox = CType(sender, TextBox)

        Dim val As Double
        ' Text that doesn't parse ends the handler silently, so nothing changes and nothing is
        ' sent.
        If Not Double.TryParse(txt.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, val) Then Return

        ' One wheel notch is a Delta of 120, so this is +1 or -1 per notch, or a fraction on
        ' finer-grained wheels.
        Dim wheelDirection As Double = e.Delta / 120

        Dim valueStep As Double = 0.5
        Dim timeStep As Double = 5
        Dim rangeStep As Double = 1

        ' Holding Ctrl makes every step ten times larger.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            valueStep = 5
            timeStep = 50
            rangeStep = 10
        End If

        ' The cast assumes this control sits on a NewFirmware form.
        Dim i As Integer = CType(FindForm(), NewFirmware).AudioMixerSelectedIndex

        Select Case txt.Name
            Case "audioNoiseGateThreshold" ' dB
                ' Example: -59.8 scrolled down one notch gives -60.3, which is clamped to -60 and
                ' shown as "-60.0".
                val = Math.Max(-60, Math.Min(0, val + wheelDirection * valueStep))
                txt.Text = val.ToString("F1", Globalization.CultureInfo.InvariantCulture)
                ' The value sent is the formatted box text, so the device gets exactly what is
                ' shown, and invariant culture keeps the decimal point valid in JSON.
                Await MainWindow.JSONSend("{""id"":""audioNoiseGateThreshold"",""type"":""set"",""value"":[" & i & "," & txt.Text & "]}")

            Case "audioNoiseGateAttackTime" ' ms
                val = Math.Max(0, Math.Min(1000, val + wheelDirection * timeStep))
                txt.Text = val.ToString(Globalization.CultureInfo.InvariantCulture)
                Await MainWindow.JSONSend("{""id"":""audioNoiseGateAttackTime"",""type"":""set"",""value"":[" & i & "," & txt.Text & "]}")

            Case "audioNoiseGateHoldTime" ' ms
                ' Hold and release share the 50 to 2000 ms range, while attack allows 0 to 1000.
                val = Math.Max(50, Math.Min(2000, val + wheelDirection * timeStep))
                txt.Text = val.ToString(Globalization.CultureInfo.InvariantCulture)
                Await MainWindow.JSONSend("{""id"":""audioNoiseGateHoldTime"",""type"":""set"",""value"":[" & i & "," & txt.Text & "]}")

            Case "audioNoiseGateReleaseTime" ' ms
                val = Math.Max(50, Math.Min(2000, val + wheelDirection * timeStep))
                txt.Text = val.ToString(Globalization.CultureInfo.InvariantCulture)
                Await MainWindow.JSONSend("{""id"":""audioNoiseGateReleaseTime"",""type"":""set"",""value"":[" & i & "," & txt.Text & "]}")

            Case "audioNoiseGateRange" ' dB
                val = Math.Max(-100, Math.Min(0, val + wheelDirection * rangeStep))
                txt.Text = val.ToString(Globalization.CultureInfo.InvariantCulture)
                Await MainWindow.JSONSend("{""id"":""audioNoiseGateRange"",""type"":""set"",""value"":[" & i & "," & txt.Text & "]}")
        End Select
    End Sub

    Private Async Sub CheckBoxaudioNoiseGateEnable_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxaudioNoiseGateEnable.CheckedChanged
        Dim i As Integer = CType(FindForm(), NewFirmware).AudioMixerSelectedIndex
        ' CheckedChanged fires on any change to Checked, including one made from code, and each
        ' change sends 1 or 0 for the selected channel.
        If CheckBoxaudioNoiseGateEnable.Checked Then
            Await MainWindow.JSONSend("{""id"":""audioNoiseGateEnable"",""type"":""set"",""value"":[" & i & ",1]}")
        Else
            Await MainWindow.JSONSend("{""id"":""audioNoiseGateEnable"",""type"":""set"",""value"":[" & i & ",0]}")
        End If
    End Sub
End Class
