''' <summary>
''' Turns mouse-wheel motion over four limiter text boxes into clamped value changes and sends each
''' one as a JSON "set" message through MainWindow.JSONSend. The wheel handler parses the box text,
''' adds notches times a step, and clamps the result to a per-field range. It then writes the result
''' back to the box and sends that text with the mixer index from the hosting form. A checkbox
''' change sends a separate enable message.
''' </summary>
Public Class ProgramAudioControl
    Private Async Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles audioLimiterAttackTime.MouseWheel, audioLimiterGain.MouseWheel, audioLimiterReleaseTime.MouseWheel, audioLimiterThreshold.MouseWheel
        Dim textBox = CType(sender, TextBox)
        Dim currentValue As Double

        ' Text that does not parse as an invariant-culture number leaves the box unchanged and
        ' sends nothing.
        If Double.TryParse(textBox.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, currentValue) Then
            ' One wheel notch reports 120, giving delta 1; the division is floating-point, so
            ' finer wheel reports give fractional deltas.
            Dim delta = e.Delta / 120
            Dim [step] = 0.1
            Dim largeStep = 5.0

            ' Holding Shift multiplies both steps by ten.
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
                [step] = 1.0
                largeStep = 50.0
            End If

            Dim currentIndex = CType(FindForm(), NewFirmware).AudioMixerSelectedIndex

            Select Case textBox.Name
                Case "audioLimiterThreshold"
                    ' For example, -10.0 plus one notch at 0.1 gives -9.9, and any result above 0
                    ' is clamped to 0.
                    currentValue = Math.Max(-60.0, Math.Min(0.0, currentValue + delta * [step]))
                    textBox.Text = currentValue.ToString("F1", Globalization.CultureInfo.InvariantCulture)
                    ' The message reuses the box text, so the sent value matches the displayed
                    ' formatting, with a period as the decimal separator.
                    Await MainWindow.JSONSend("{""id"":""audioLimiterThreshold"",""type"":""set"",""value"":[" & currentIndex & "," & textBox.Text & "]}")
                Case "audioLimiterAttackTime"
                    ' For example, 8 plus one notch at 5 gives 13, which is clamped to 10.
                    currentValue = Math.Max(0.0, Math.Min(10.0, currentValue + delta * largeStep))
                    textBox.Text = currentValue.ToString(Globalization.CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioLimiterAttackTime"",""type"":""set"",""value"":[" & currentIndex & "," & textBox.Text & "]}")
                Case "audioLimiterReleaseTime"
                    currentValue = Math.Max(5.0, Math.Min(200.0, currentValue + delta * largeStep))
                    textBox.Text = currentValue.ToString(Globalization.CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioLimiterReleaseTime"",""type"":""set"",""value"":[" & currentIndex & "," & textBox.Text & "]}")
                Case "audioLimiterGain"
                    currentValue = Math.Max(0.0, Math.Min(9.0, currentValue + delta * [step]))
                    textBox.Text = currentValue.ToString("F1", Globalization.CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioLimiterGain"",""type"":""set"",""value"":[" & currentIndex & "," & textBox.Text & "]}")
            End Select

        End If
    End Sub

    Private Async Sub CheckBoxaudioLimiterEnable_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxaudioLimiterEnable.CheckedChanged
        ' CheckedChanged also fires when code sets Checked, so those changes are sent too.
        If CheckBoxaudioLimiterEnable.Checked Then
            Await MainWindow.JSONSend("{""id"":""audioLimiterEnable"",""type"":""set"",""value"":[7,1]}")
        Else
            Await MainWindow.JSONSend("{""id"":""audioLimiterEnable"",""type"":""set"",""value"":[7,0]}")
        End If
    End Sub
End Class
