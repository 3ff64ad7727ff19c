''' <summary>
''' Mouse-wheel and checkbox handlers for a high-pass filter's frequency, slope and on/off state.
''' Each change is sent at once through MainWindow.JSONSend as a JSON "set" message. The first value
''' in each message is the AudioMixerSelectedIndex of the hosting NewFirmware form, so the control
''' must sit on that form or the cast fails.
''' </summary>
Public Class HPFControl
    Private Sub HPFControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Async Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles audioHPFSlope.MouseWheel, audioHPFFrequency.MouseWheel
        Dim textBox As TextBox = CType(sender, TextBox)
        Dim inputValue As Double
        ' If the text does not parse as an invariant-culture number, the wheel is ignored and
        ' nothing is sent.
        If Double.TryParse(textBox.Text, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, inputValue) Then
            ' For example, one forward notch gives 120 / 120 = 1 and one backward notch gives -1.
            Dim delta As Double = e.Delta / 120 ' Typically, one scroll step equals 120 delta units
            Dim stepValue As Double = 10 ' Customize the step value as needed
            Dim stepValue1 As Double = 6 ' Customize the step value as needed
            Dim selectedIndexLocal As Integer = CType(Me.FindForm, NewFirmware).AudioMixerSelectedIndex
            Select Case textBox.Name
                Case "audioHPFFrequency"
                    ' Clamped to 20..200, so 195 + 10 = 205 becomes 200.
                    inputValue = Math.Max(20, Math.Min(200, inputValue + delta * stepValue)) ' Change the factor to -1 to invert the direction
                    ' The invariant culture keeps a dot as the decimal separator, so "200.00"
                    ' stays a valid JSON number.
                    textBox.Text = inputValue.ToString("F2", System.Globalization.CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioHPFFrequency"",""type"":""set"",""value"":[" & selectedIndexLocal & "," & textBox.Text & "]}")
                Case "audioHPFSlope"
                    ' Clamped to 6..24 but not rounded to steps of 6, so 10 + 6 = 16 is kept.
                    inputValue = Math.Max(6, Math.Min(24, inputValue + delta * stepValue1)) ' Change the factor to -1 to invert the direction
                    textBox.Text = inputValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
                    Await MainWindow.JSONSend("{""id"":""audioHPFSlope"",""type"":""set"",""value"":[" & selectedIndexLocal & "," & textBox.Text & "]}")
            End Select

        End If
    End Sub

    Private Async Sub CheckBoxaudioHPFEnable_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxaudioHPFEnable.CheckedChanged
        Dim selectedIndexLocal As Integer = CType(Me.FindForm, NewFirmware).AudioMixerSelectedIndex
        ' The second value is 1 for enabled and 0 for disabled.
        If (CheckBoxaudioHPFEnable.Checked = True) Then
            Await MainWindow.JSONSend("{""id"":""audioHPFEnable"",""type"":""set"",""value"":[" & selectedIndexLocal & ",1]}")
        Else
            Await MainWindow.JSONSend("{""id"":""audioHPFEnable"",""type"":""set"",""value"":[" & selectedIndexLocal & ",0]}")
        End If
    End Sub

End Class
