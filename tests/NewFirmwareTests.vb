' The firmware control window, filled from the device stand-in's replies.
<Collection("Program")>
Public Class NewFirmwareTests

    ' A box filled from code sends its value back, so each test starts from the stand-in's own data.
    Private Shared Function OpenFirmware() As NewFirmware
        Disconnect()
        Device.Stop()
        StartDevice()
        Connect()
        ' Taken before the click, so only the window's own "get" requests are counted.
        Dim requests As Integer = Device.Requests.Count
        UI(Sub() Window.ButtonNewFirmware.PerformClick())
        WaitUntil(Function() OpenForm(Of NewFirmware)() IsNot Nothing)
        ' The window asks for 124 settings, the last after a two-second pause.
        WaitUntil(Function() Device.Requests.Skip(requests).Count(Function(r) r("type").ToString() = "get") >= 124, 30)
        ' Gives the last replies time to fill the controls.
        Thread.Sleep(500)
        Return OpenForm(Of NewFirmware)()
    End Function

    <Fact>
    Public Sub OpeningTheWindow_FillsItsControlsWithTheDevicesSettings()
        Dim form As NewFirmware = OpenFirmware()
        ' Checked and SelectedIndex values are turned into strings, such as "True" or "2", by the
        ' array's String type.
        Dim shown As String() = Read(Function() New String() {
            form.HpfControl0.CheckBoxaudioHPFEnable.Checked, form.HpfControl0.audioHPFFrequency.Text, form.HpfControl0.audioHPFSlope.Text,
            form.GateControl0.CheckBoxaudioNoiseGateEnable.Checked, form.GateControl0.audioNoiseGateThreshold.Text, form.GateControl0.audioNoiseGateAttackTime.Text,
            form.GateControl0.audioNoiseGateHoldTime.Text, form.GateControl0.audioNoiseGateReleaseTime.Text, form.GateControl0.audioNoiseGateRange.Text,
            form.CompressorControl0.CheckBoxaudioCompressorEnable.Checked, form.CompressorControl0.audioCompressorThreshold.Text, form.CompressorControl0.audioCompressorRatio.Text,
            form.CompressorControl0.audioCompressorAttackTime.Text, form.CompressorControl0.audioCompressorReleaseTime.Text, form.CompressorControl0.audioCompressorGain.Text,
            form.ProgramAudioControl0.CheckBoxaudioLimiterEnable.Checked, form.ProgramAudioControl0.audioLimiterThreshold.Text, form.ProgramAudioControl0.audioLimiterAttackTime.Text,
            form.ProgramAudioControl0.audioLimiterReleaseTime.Text, form.ProgramAudioControl0.audioLimiterGain.Text,
            form.TextBoxStill1X.Text, form.TextBoxStill1Y.Text, form.TextBoxStill2X.Text, form.TextBoxStill2Y.Text, form.ComboBoxSuperSource.SelectedIndex,
            form.AutoSwitching0.CheckBoxautoSwitchingEnable.Checked, form.AutoSwitching0.autoSwitchingAudioThreshold0.Text, form.AutoSwitching0.autoSwitchingAudioThreshold1.Text,
            form.AutoSwitching0.ComboBoxautoSwitchingAudioSource0.SelectedIndex, form.AutoSwitching0.ComboBoxautoSwitchingAudioSource1.SelectedIndex,
            form.AutoSwitching0.ComboBoxautoSwitchingVideoMapping0.SelectedIndex, form.AutoSwitching0.ComboBoxautoSwitchingVideoMapping1.SelectedIndex,
            form.AutoSwitching0.ComboBoxautoSwitchingVideoMapping2.SelectedIndex})
        Assert.Equal({"True", "80.00", "12",
                      "False", "-30.0", "15", "150", "250", "-40.0",
                      "True", "-20.0", "2.5", "1.5", "55.0", "3.5",
                      "True", "-6.0", "4.0", "95.0", "1.5",
                      "3.50", "1.75", "-4.25", "-2.50", "2",
                      "True", "-12.0", "-17.0", "1", "3", "2", "4", "5"}, shown)
        UI(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub ChoosingAChannel_ShowsThatChannelsPanels_AndWheelTickAndListSendSetCommands()
        Dim form As NewFirmware = OpenFirmware()
        ' Choosing index 3 should show channel 3's panels and hide channel 0's.
        UI(Sub() form.ComboBoxaudioMixer.SelectedIndex = 3)
        Assert.Equal({True, False, True, True}, Read(Function() {form.HpfControl3.Visible, form.HpfControl0.Visible, form.GateControl3.Visible, form.CompressorControl3.Visible}))
        Assert.Equal({"110.00", "-33.0", "2.8"}, Read(Function() {form.HpfControl3.audioHPFFrequency.Text, form.GateControl3.audioNoiseGateThreshold.Text, form.CompressorControl3.audioCompressorRatio.Text}))

        ' One notch should take the frequency from 110.00 to 120.00, stored under index "3" of
        ' audioHPFFrequency.
        Wheel(form.HpfControl3.audioHPFFrequency, 120)
        WaitUntil(Function() Held("audioHPFFrequency", "3") = "120.00")
        UI(Sub() form.GateControl3.CheckBoxaudioNoiseGateEnable.Checked = True)
        WaitUntil(Function() Held("audioNoiseGateEnable", "3") = "1")
        ' The combo box index is sent as it is, so 4 gives [4].
        UI(Sub() form.ComboBoxSuperSource.SelectedIndex = 4)
        WaitUntil(Function() Held("superSourceControlStyle") = "[4]")
        UI(Sub() form.Close())
    End Sub

    ' Half a notch gives fractional values; a comma-decimal culture must not reach the JSON or the boxes.
    <Fact>
    Public Sub WheelUnderACommaDecimalCulture_SendsAndShowsDotDecimals()
        ' Saved here and put back in Finally.
        Dim culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        ' Invoke, and the receive task that the connect starts, run with this thread's culture.
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("hu-HU")
        Try
            Dim form As NewFirmware = OpenFirmware()
            ' Each id is paired by position with the box in the same place in boxes.
            Dim ids As String() = {"audioCompressorReleaseTime", "audioNoiseGateAttackTime", "audioNoiseGateRange", "audioLimiterAttackTime", "audioLimiterReleaseTime"}
            Dim boxes As TextBox() = {form.CompressorControl0.audioCompressorReleaseTime, form.GateControl0.audioNoiseGateAttackTime, form.GateControl0.audioNoiseGateRange,
                                      form.ProgramAudioControl0.audioLimiterAttackTime, form.ProgramAudioControl0.audioLimiterReleaseTime}
            For Each box In boxes
                ' A delta of 60 is half a notch. The expected values show a step of 2.5, as in
                ' 55.0 to 57.5, and of 0.5, as in -40.0 to -39.5.
                Wheel(box, 60)
            Next
            WaitUntil(Function() ids.All(Function(id) Sent(id, "set").Any()))
            ' Each value is sent for channel 0 with a dot decimal, as in [0,57.5], even though
            ' hu-HU uses a comma.
            Assert.Equal({"[0,57.5]", "[0,17.5]", "[0,-39.5]", "[0,6.5]", "[0,97.5]"}, ids.Select(Function(id) Sent(id, "set").Last()))
            ' The device's replies fill the boxes again.
            Thread.Sleep(300)
            Assert.Equal({"57.5", "17.5", "-39.5", "6.5", "97.5"}, Read(Function() boxes.Select(Function(b) b.Text).ToArray()))
            UI(Sub() form.Close())
        Finally
            ' Puts the culture back, then disconnects, so that the connection opened under hu-HU
            ' does not carry over into the tests that follow.
            Thread.CurrentThread.CurrentCulture = culture
            Disconnect()
        End Try
    End Sub

End Class
