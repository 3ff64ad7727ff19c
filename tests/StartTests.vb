Imports System.IO

' The start, the title bar, saved settings and the update window.
<Collection("Program")>
Public Class StartTests

    ''' <summary>
    ''' Finds the title bar as the first panel among the form's direct controls that itself directly
    ''' holds a control named CustomTitleLabel; First throws when no panel matches, so renaming that
    ''' label fails every test that uses this helper.
    ''' </summary>
    Private Shared Function TitleBar(form As Form) As Panel
        Return form.Controls.OfType(Of Panel)().First(Function(p) p.Controls.Find("CustomTitleLabel", False).Any())
    End Function

    <Fact>
    Public Sub Start_OpensMainWindowWithItsTitleBar()
        ' The window must be visible and borderless, and the title is then read from the custom
        ' label inside the title bar panel rather than from the form's own caption.
        Assert.True(Read(Function() Window.Visible AndAlso Window.FormBorderStyle = FormBorderStyle.None))
        Assert.Equal("FENVONEX▶GoStream Controller", Read(Function() TitleBar(Window).Controls.Find("CustomTitleLabel", False)(0).Text))
    End Sub

    <Fact>
    Public Sub TitleBarClose_ClosesWindow_AndTheSavedFieldsComeBackAtTheNextStart()
        ' Sets the IP, the interval and two choice fields so that each can be checked for the same
        ' value after a new start.
        UI(Sub()
               Window.TextBoxIP.Text = "127.0.0.1"
               Window.AutoCutIntervalTextbox.Text = "7"
               Window.AutoCutCheckBox3.Checked = False
               Window.RadioButtonIntervalRandom.Checked = True
           End Sub)
        ' Keeps the old window so the later NotSame check can show that the next start built a new
        ' one.
        Dim closed As MainWindow = Window
        ' Clicks the title bar button whose text is X, then waits for disposal before reading the
        ' settings file.
        UI(Sub() TitleBar(Window).Controls.OfType(Of Button)().First(Function(b) b.Text = "X").PerformClick())
        WaitUntil(Function() closed.IsDisposed)
        ' The check expects the key and the quoted value with exactly one space after the colon,
        ' so a change in how the JSON is spaced fails it even when the value is saved.
        Assert.Contains("""TextBoxIP"": ""127.0.0.1""", File.ReadAllText("i-lastdata.json"))

        StartProgram()
        Assert.NotSame(closed, Window)
        Assert.Equal("127.0.0.1", Read(Function() Window.TextBoxIP.Text))
        Assert.Equal("7", Read(Function() Window.AutoCutIntervalTextbox.Text))
        Assert.False(Read(Function() Window.AutoCutCheckBox3.Checked))
        Assert.True(Read(Function() Window.RadioButtonIntervalRandom.Checked AndAlso Not Window.RadioButtonIntervalFix.Checked))
        ' Puts the check box and the fixed-interval choice back, so tests that run later in the
        ' shared collection start from these choices; the IP and interval stay as set here.
        UI(Sub()
               Window.AutoCutCheckBox3.Checked = True
               Window.RadioButtonIntervalFix.Checked = True
           End Sub)
    End Sub

    <Fact>
    Public Sub SavingOverABrokenSettingsFile_WritesTheWindowsFieldsAfresh()
        ' Writes a JSON object cut off inside a string, so the save must succeed over a file that
        ' cannot be parsed.
        File.WriteAllText("i-lastdata.json", "{""MainWindow"": {""TextBoxIP"": ""1")
        UI(Sub()
               Window.TextBoxIP.Text = "127.0.0.1"
               SettingsManager.MentesLastData(Window)
           End Sub)
        ' Parsing the whole file shows the broken content was replaced by valid JSON that holds
        ' the IP under the MainWindow object.
        Using saved = Text.Json.JsonDocument.Parse(File.ReadAllText("i-lastdata.json"))
            Assert.Equal("127.0.0.1", saved.RootElement.GetProperty("MainWindow").GetProperty("TextBoxIP").GetString())
        End Using
    End Sub

    <Fact>
    Public Sub AlwaysTop_SetsTopMost()
        UI(Sub() Window.chkAlwaysOnTop.Checked = True)
        Assert.True(Read(Function() Window.TopMost))
        UI(Sub() Window.chkAlwaysOnTop.Checked = False)
        Assert.False(Read(Function() Window.TopMost))
    End Sub

    <Fact>
    Public Sub Connect_WithAnEmptyOrNonAddressIp_SaysSoAndConnectsToNothing()
        Disconnect()
        ' Counting the device's requests first lets any connection attempt, even a failed one,
        ' show up as a difference at the end.
        Dim requests As Integer = Device.Requests.Count
        For Each ip In {"", "not.an.ip"}
            UI(Sub()
                   Window.txtOutput.Clear()
                   Window.TextBoxIP.Text = ip
                   Window.ConnectButton.PerformClick()
               End Sub)
            Thread.Sleep(300)
            ' An empty box and text that is not an address each expect their own message at the
            ' start of the output.
            Assert.StartsWith(If(ip = "", "Please enter a valid IP address.", "Invalid IP address. Please enter a correct IP."), Read(Function() Window.txtOutput.Text))
            ' The button text not turning into Disconnect shows no connection was made.
            Assert.NotEqual("Disconnect", Read(Function() Window.ConnectButton.Text))
        Next
        Assert.Equal(requests, Device.Requests.Count)
    End Sub

    <Fact>
    Public Sub UpdateWindow_ShowsTheMessageAndLinkItIsGiven()
        Dim form As UpdateForm = Read(Function() New UpdateForm("New version is available.", "https://vendor.example/timer/"))
        UI(Sub() form.Show())
        Assert.Equal("New version is available.", Read(Function() form.lblMessage.Text))
        Assert.Equal("https://vendor.example/timer/", Read(Function() form.LinkLabel.Text))
        UI(Sub() form.Close())
    End Sub

End Class
