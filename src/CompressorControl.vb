' Lets the user step five audio compressor settings by turning the mouse wheel over their text
' boxes, and switch the compressor on or off with a check box. Each wheel step is clamped to that
' setting's range and written back to the box. The new value then goes out through
' MainWindow.JSONSend as a JSON "set" message, paired with the mixer index read from the hosting
' NewFirmware form. The text box's Name chooses both the range and the message id, so box names
' must match the case labels.
Imports System.Globalization

Public Class CompressorControl

    Private Async Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles audioCompressorThreshold.MouseWheel, audioCompressorRatio.MouseWheel, audioCompressorAttackTime.MouseWheel, audioCompressorReleaseTime.MouseWheel, audioCompressorGain.MouseWheel
        Dim targetInput = CType(sender, TextBox)
        Dim value As Double

        ' Text that does not parse leaves the box unchanged and sends nothing; the invariant
        ' culture means "." is the decimal separator.
        If Double.TryParse(targetInput.Text, NumberStyles.Any, CultureInfo.InvariantCulture, value) Then
            ' A standard wheel notch reports 120, so delta counts notches with sign: one notch up
            ' on a threshold of -20.0 gives -19.9.
            Dim delta As Double = e.Delta / 120
            Dim multiplier As Double = 0.1
            Dim multiplierRelease As Double = 5
            ' Holding Ctrl makes steps ten times coarser: 1 per notch, and 50 for release time.
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                multiplier = 1
                multiplierRelease = 50
            End If

            Dim mixerNum As Integer = CType(Me.FindForm(), NewFirmware).AudioMixerSelectedIndex
            Select Case targetInput.Name
                Case "audioCompressorThreshold"
                    value = Math.Max(-60, Math.Min(0, value + delta * multiplier)) ' Adjust threshold
                    targetInput.Text = value.ToString("F1", CultureInfo.InvariantCulture)
                    ' The message reuses the formatted text, so the number sent matches the one
                    ' shown.
                    Await MainWindow.JSONSend("{""id"":""audioCompressorThreshold"",""type"":""set"",""value"":[" & mixerNum & "," & targetInput.Text & "]}")

                Case "audioCompressorRatio"
                    value = Math.Max(1.5, Math.Min(4.5, value + delta * multiplier)) ' Adjust ratio
                    targetInput.Text = value.ToString("F1", CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioCompressorRatio"",""type"":""set"",""value"":[" & mixerNum & "," & targetInput.Text & "]}")
                Case "audioCompressorAttackTime"
                    value = Math.Max(0.1, Math.Min(10, value + delta * multiplier)) ' Adjust attack time
                    targetInput.Text = value.ToString("F1", CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioCompressorAttackTime"",""type"":""set"",""value"":[" & mixerNum & "," & targetInput.Text & "]}")
                Case "audioCompressorReleaseTime"
                    ' Release time uses its own step: 198 plus one notch of 5 gives 203, which is
                    ' clamped to 200.
                    value = Math.Max(5, Math.Min(200, value + delta * multiplierRelease)) ' Adjust release time
                    targetInput.Text = value.ToString(CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioCompressorReleaseTime"",""type"":""set"",""value"":[" & mixerNum & "," & targetInput.Text & "]}")
                Case "audioCompressorGain"
                    value = Math.Max(0, Math.Min(9, value + delta * multiplier)) ' Adjust gain
                    targetInput.Text = value.ToString("F1", CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioCompressorGain"",""type"":""set"",""value"":[" & mixerNum & "," & targetInput.Text & "]}")
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Sends 1 or 0 for the selected mixer whenever Checked changes, whether the user or code
    ''' changed it.
    ''' </summary>
    Private Async Sub CheckBoxaudioCompressorEnable_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxaudioCompressorEnable.CheckedChanged
        Dim mixerNum As Integer = CType(Me.FindForm(), NewFirmware).AudioMixerSelectedIndex

        If Me.CheckBoxaudioCompressorEnable.Checked Then
            Await MainWindow.JSONSend("{""id"":""audioCompressorEnable"",""type"":""set"",""value"":[" & mixerNum & ",1]}")
        Else
            Await MainWindow.JSONSend("{""id"":""audioCompressorEnable"",""type"":""set"",""value"":[" & mixerNum & ",0]}")
        End If
    End Sub

End Class
