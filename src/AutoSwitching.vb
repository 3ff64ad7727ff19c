''' <summary>
''' Sends the user's auto-switching settings to the device, one JSON "set" message per change, each
''' awaited through MainWindow.JSONSend. Every handler builds the same shape by hand,
''' {"id":name,"type":"set","value":[...]}. Where a setting exists per slot, the first array element
''' is that slot's index. The handlers keep no state between calls and can fire in any order. The
''' two audio threshold boxes are changed by the mouse wheel rather than by typing.
''' </summary>
Public Class AutoSwitching
    ''' <summary>
    ''' Each wheel notch moves the threshold by Delta/120, so one standard notch is ±1, and holding
    ''' Ctrl makes it ±5. The result is clamped to -50..0. For example, "-10" with one notch up
    ''' gives -9, or -5 with Ctrl held. At 0, a further notch up leaves it at 0 but still sends the
    ''' message. If the text does not parse, nothing changes and nothing is sent.
    ''' </summary>
    Private Async Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles autoSwitchingAudioThreshold0.MouseWheel, autoSwitchingAudioThreshold1.MouseWheel
        Dim textBox As TextBox = DirectCast(sender, TextBox)
        Dim currentValue As Double
        If (Double.TryParse(textBox.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, currentValue)) Then

            Dim step1 As Double = e.Delta / 120.0
            Dim multiplier As Double = 1.0
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                multiplier = 5.0
            End If

            Dim selectedAudioMixer As Integer = CType(Me.FindForm(), NewFirmware).AudioMixerSelectedIndex

            ' The box's name chooses the slot index, 0 or 1, placed first in the value array. Both
            ' cases use the same clamp and step.
            Select Case textBox.Name
                Case "autoSwitchingAudioThreshold0"
                    currentValue = Math.Max(-50, Math.Min(0, currentValue + step1 * multiplier))
                    ' Writing the text back with the invariant culture keeps '.' as the decimal
                    ' separator. The text is then inserted unquoted into the JSON, so it must be a
                    ' valid JSON number. For example, -9 produces "value":[0,-9].
                    textBox.Text = currentValue.ToString(Globalization.CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingAudioThreshold" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 0 & "," & textBox.Text & "]" & "}")
                Case "autoSwitchingAudioThreshold1"
                    currentValue = Math.Max(-50, Math.Min(0, currentValue + step1 * multiplier))
                    textBox.Text = currentValue.ToString(Globalization.CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingAudioThreshold" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 1 & "," & textBox.Text & "]" & "}")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The checkbox state is sent as 1 when checked and 0 when cleared, inside a one-element array.
    ''' </summary>
    Private Async Sub CheckBoxautoSwitchingEnable_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxautoSwitchingEnable.CheckedChanged
        If (CheckBoxautoSwitchingEnable.Checked = True) Then
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingEnable" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 1 & "]" & "}")
        Else
            Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingEnable" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 0 & "]" & "}")
        End If
    End Sub

    ''' <summary>
    ''' The selected list position is sent as [slot, index]. If the selection is cleared,
    ''' SelectedIndex is -1 and is sent unchanged.
    ''' </summary>
    Private Async Sub ComboBoxautoSwitchingAudioSource0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxautoSwitchingAudioSource0.SelectedIndexChanged
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingAudioSource" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 0 & "," & ComboBoxautoSwitchingAudioSource0.SelectedIndex.ToString & "]" & "}")
    End Sub

    Private Async Sub ComboBoxautoSwitchingAudioSource1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxautoSwitchingAudioSource1.SelectedIndexChanged
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingAudioSource" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 1 & "," & ComboBoxautoSwitchingAudioSource1.SelectedIndex.ToString & "]" & "}")
    End Sub

    ''' <summary>
    ''' The video mapping has three slots, 0 to 2, handled by separate but identical handlers. Each
    ''' sends its slot with the combo box's current SelectedIndex, which includes -1 when nothing is
    ''' selected.
    ''' </summary>
    Private Async Sub ComboBoxautoSwitchingVideoMapping0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxautoSwitchingVideoMapping0.SelectedIndexChanged
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingVideoMapping" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 0 & "," & ComboBoxautoSwitchingVideoMapping0.SelectedIndex.ToString & "]" & "}")
    End Sub

    Private Async Sub ComboBoxautoSwitchingVideoMapping1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxautoSwitchingVideoMapping1.SelectedIndexChanged
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingVideoMapping" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 1 & "," & ComboBoxautoSwitchingVideoMapping1.SelectedIndex.ToString & "]" & "}")
    End Sub

    Private Async Sub ComboBoxautoSwitchingVideoMapping2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxautoSwitchingVideoMapping2.SelectedIndexChanged
        Await MainWindow.JSONSend("{" & Chr(34) & "id" & Chr(34) & ":" & Chr(34) & "autoSwitchingVideoMapping" & Chr(34) & "," & Chr(34) & "type" & Chr(34) & ":" & Chr(34) & "set" & Chr(34) & "," & Chr(34) & "value" & Chr(34) & ":" & "[" & 2 & "," & ComboBoxautoSwitchingVideoMapping2.SelectedIndex.ToString & "]" & "}")
    End Sub

End Class
