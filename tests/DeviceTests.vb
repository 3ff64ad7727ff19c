Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

' The jobs that talk to the device, through the shown main window and the device stand-in.
<Collection("Program")>
Public Class DeviceTests

    ''' <summary>
    ''' Background colours that Shade reads from a button's top-left pixel: Normal for an unselected
    ''' source, Preview and Program for the sources the window marks.
    ''' </summary>
    Private Shared ReadOnly Normal As Color = Color.FromArgb(70, 70, 70)
    Private Shared ReadOnly Preview As Color = Color.FromArgb(0, 140, 0)
    Private Shared ReadOnly Program As Color = Color.FromArgb(190, 0, 0)

    ''' <summary>
    ''' Goes through the window's protected OnKeyDown, as a key typed into it would. A modifier is
    ''' OR-ed into keyData, as in Keys.D2 Or Keys.Control.
    ''' </summary>
    Private Shared Sub Key(keyData As Keys)
        Raise(Window, "OnKeyDown", New KeyEventArgs(keyData))
    End Sub

    ''' <summary>
    ''' Ticks exactly the AutoCut boxes whose numbers are given and unticks the others of the eight,
    ''' so Tick() with no arguments unticks all of them. The AutoCut tests end with Tick(0 to 7),
    ''' which leaves every box ticked for the tests that follow.
    ''' </summary>
    Private Shared Sub Tick(ParamArray inputs As Integer())
        UI(Sub()
               For i As Integer = 0 To 7
                   ' Each box is found by the name "AutoCutCheckBox" plus its number inside
                   ' GroupBox1. If a box is renamed, the lookup gives Nothing and the setter
                   ' fails.
                   CType(Window.GroupBox1.Controls("AutoCutCheckBox" & i), CheckBox).Checked = inputs.Contains(i)
               Next
           End Sub)
    End Sub

    <Fact>
    Public Sub Connect_ShowsTheDeviceName_DisconnectEndsIt_AndWithNothingListeningItStaysDisconnected()
        ' Disconnecting first makes Connect open a new connection, because Connect returns at once
        ' on a window that is already connected.
        Disconnect()
        Connect()
        Assert.Equal("GoStream Deck", Read(Function() Window.LabelServer.Text))
        Assert.Contains("Connected to 127.0.0.1:19010", Read(Function() Window.txtOutput.Text))

        Disconnect()
        Assert.Equal("Disconnected", Read(Function() Window.LabelServer.Text))

        Device.Stop()
        Try
            UI(Sub()
                   Window.TextBoxIP.Text = "127.0.0.1"
                   Window.ConnectButton.PerformClick()
               End Sub)
            ' A fixed pause is used instead of WaitUntil, because the expected "Connect" is also
            ' the text before the click and a wait would pass at once.
            Thread.Sleep(1000)
            Assert.Equal("Connect", Read(Function() Window.ConnectButton.Text))
        Finally
            StartDevice()
        End Try
    End Sub

    <Fact>
    Public Sub ProgramButtonsKeysAndKeypad_SendPgmIndexAndHighlight()
        Connect()
        UI(Sub() Window.ButtonpgmIndex4.PerformClick())
        WaitUntil(Function() Held("pgmIndex") = "[4]")
        Assert.Equal(Program, Shade(Window.ButtonpgmIndex4))

        ' Number keys count from one and indices from zero: D3 gives [2], and NumPad8 gives [7].
        Key(Keys.D3)
        WaitUntil(Function() Held("pgmIndex") = "[2]")
        Assert.Equal(Program, Shade(Window.ButtonpgmIndex2))
        Assert.Equal(Normal, Shade(Window.ButtonpgmIndex4))

        Key(Keys.NumPad8)
        WaitUntil(Function() Held("pgmIndex") = "[7]")
        Key(Keys.NumPad0)
        Thread.Sleep(200)
        Assert.Equal("[7]", Held("pgmIndex"))
    End Sub

    <Fact>
    Public Sub PreviewButtonsAndCtrlKeys_SendPvwIndexAndHighlight()
        Connect()
        UI(Sub() Window.ButtonpvwIndex5.PerformClick())
        WaitUntil(Function() Held("pvwIndex") = "[5]")
        Assert.Equal(Preview, Shade(Window.ButtonpvwIndex5))

        ' Ctrl with a number key sets the preview instead of the program: D2 gives [1], and
        ' NumPad7 gives [6].
        Key(Keys.D2 Or Keys.Control)
        WaitUntil(Function() Held("pvwIndex") = "[1]")
        Key(Keys.NumPad7 Or Keys.Control)
        WaitUntil(Function() Held("pvwIndex") = "[6]")
        Assert.Equal(Preview, Shade(Window.ButtonpvwIndex6))
        Assert.Equal(Normal, Shade(Window.ButtonpvwIndex5))
    End Sub

    <Fact>
    Public Sub EnterAndKeypadPlus_SwapProgramAndPreview_AndTheHighlightsFollowTheDevice()
        Connect()
        UI(Sub()
               Window.ButtonpgmIndex0.PerformClick()
               Window.ButtonpvwIndex3.PerformClick()
           End Sub)
        WaitUntil(Function() Held("pgmIndex") = "[0]" AndAlso Held("pvwIndex") = "[3]")

        Key(Keys.Enter)
        ' Program 0 and preview 3 become program 3 and preview 0. The wait is on the highlights,
        ' so it passes only once the window shows the swapped sources.
        WaitUntil(Function() Shade(Window.ButtonpgmIndex3) = Program AndAlso Shade(Window.ButtonpvwIndex0) = Preview)
        Assert.Equal({"[3]", "[0]"}, {Held("pgmIndex"), Held("pvwIndex")})

        Key(Keys.Add)
        WaitUntil(Function() Shade(Window.ButtonpgmIndex0) = Program AndAlso Shade(Window.ButtonpvwIndex3) = Preview)
        Assert.Equal(1, Sent("autoTransition", "set").Count)
    End Sub

    ' A frame as the program's own PackData writes it; crcSlip flips bits of its CRC.
    Private Shared Function Frame(json As String, Optional crcSlip As Byte = 0) As Byte()
        ' PackData is a private instance method of MainWindow reached through reflection, so each
        ' frame is built exactly as the program builds its own. The call runs on the test thread,
        ' not the UI thread.
        Dim packed As Byte() = GetType(MainWindow).GetMethod("PackData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Encoding.UTF8.GetBytes(json)})
        ' The XOR with 0 leaves the byte as it is, and 1 flips only its lowest bit: 0x3A becomes
        ' 0x3B.
        packed(packed.Length - 1) = packed(packed.Length - 1) Xor crcSlip
        Return packed
    End Function

    <Fact>
    Public Sub IncomingFrames_MoveTheHighlights_ButOneWithABadCrcMovesNothing()
        Disconnect()
        Device.Stop()
        Dim listener As New TcpListener(IPAddress.Loopback, 19010)
        listener.Start()
        Try
            ' The accept is started before the click. Its Result blocks until the program's
            ' connection has been accepted.
            Dim accepted = listener.AcceptTcpClientAsync()
            UI(Sub()
                   Window.TextBoxIP.Text = "127.0.0.1"
                   Window.ConnectButton.PerformClick()
               End Sub)
            WaitUntil(Function() Read(Function() Window.ConnectButton.Text) = "Disconnect")
            Using stream As NetworkStream = accepted.Result.GetStream()
                Dim send = Sub(bytes As Byte()) stream.Write(bytes, 0, bytes.Length)
                ' Frames of type "get" carrying a value stand for the device's replies, and they
                ' should move the highlights.
                send(Frame("{""id"":""pgmIndex"",""type"":""get"",""value"":[5]}"))
                send(Frame("{""id"":""pvwIndex"",""type"":""get"",""value"":[6]}"))
                WaitUntil(Function() Shade(Window.ButtonpgmIndex5) = Program AndAlso Shade(Window.ButtonpvwIndex6) = Preview)

                ' The damaged pgmIndex frame is followed by a good pvwIndex frame. Once preview
                ' shows 1, the bad frame has been read as well. Program still on 5 and 2 still
                ' normal show that the bad frame changed nothing and that reading went on after
                ' it.
                send(Frame("{""id"":""pgmIndex"",""type"":""get"",""value"":[2]}", crcSlip:=1))
                send(Frame("{""id"":""pvwIndex"",""type"":""get"",""value"":[1]}"))
                WaitUntil(Function() Shade(Window.ButtonpvwIndex1) = Preview)
                Assert.Equal(Program, Shade(Window.ButtonpgmIndex5))
                Assert.Equal(Normal, Shade(Window.ButtonpgmIndex2))
                ' Disconnects while the stream is still open on this side.
                Disconnect()
            End Using
        Finally
            listener.Stop()
            StartDevice()
        End Try
    End Sub

    ' The program buttons the stand-in was sent since the given count of pgmIndex sets.
    Private Shared Function CutsSince(count As Integer) As List(Of String)
        ' Turns a value such as "[5]" into "5". Skip drops the pgmIndex sets recorded before the
        ' count was taken.
        Return Sent("pgmIndex", "set").Skip(count).Select(Function(v) v.Trim("["c, "]"c, " "c)).ToList()
    End Function

    <Fact>
    Public Sub AutoCutLoop_CutsTheTickedInputsInOrderAtTheFixedInterval_AndItsButtonStopsIt()
        Connect()
        ' With inputs 0, 2 and 5 ticked and a fixed interval of 1, the loop should cut 0, 2, 5 and
        ' then start over at 0.
        Tick(0, 2, 5)
        UI(Sub()
               Window.RadioButtonIntervalFix.Checked = True
               Window.AutoCutIntervalTextbox.Text = "1"
           End Sub)
        Dim before As Integer = Sent("pgmIndex", "set").Count
        UI(Sub() Window.AutoCutButton.PerformClick())
        ' Four cuts one interval apart take about four seconds, so the wait allows eight.
        WaitUntil(Function() CutsSince(before).Count >= 4, 8)
        ' A second click on the same button stops the loop.
        UI(Sub() Window.AutoCutButton.PerformClick())
        ' Take(4) allows for one more cut landing between the wait and the stop.
        Assert.Equal({"0", "2", "5", "0"}, CutsSince(before).Take(4))

        Dim stopped As Integer = Sent("pgmIndex", "set").Count
        ' The pause is longer than the interval, so a loop still running would add a set.
        Thread.Sleep(1500)
        Assert.Equal(stopped, Sent("pgmIndex", "set").Count)
        ' The grey that the test expects on the stopped AutoCut button.
        Assert.Equal(Color.FromArgb(110, 110, 110), Read(Function() Window.AutoCutButton.BackColor))
        Tick(0, 1, 2, 3, 4, 5, 6, 7)
    End Sub

    <Fact>
    Public Sub RandomAutoCutLoop_CutsOnlyToTickedInputs_AndEnteringAnIntervalBoxStopsIt()
        Connect()
        Tick(1, 6)
        UI(Sub()
               Window.RadioButtonIntervalRandom.Checked = True
               Window.AutoCutIntervalTextbox2.Text = "1"
               Window.AutoCutIntervalTextbox3.Text = "1"
           End Sub)
        Dim before As Integer = Sent("pgmIndex", "set").Count
        UI(Sub() Window.AutoCutRandomButton.PerformClick())
        WaitUntil(Function() CutsSince(before).Count >= 4, 8)
        ' Entering one of the random-interval boxes should stop the loop, which the unchanged
        ' count then checks.
        Raise(Window.AutoCutIntervalTextbox2, "OnEnter", EventArgs.Empty)
        ' Every cut, including any made before the stop, must be to input 1 or input 6.
        Assert.All(CutsSince(before), Sub(cut) Assert.Contains(cut, {"1", "6"}))

        Dim stopped As Integer = Sent("pgmIndex", "set").Count
        Thread.Sleep(1500)
        Assert.Equal(stopped, Sent("pgmIndex", "set").Count)
        UI(Sub() Window.RadioButtonIntervalFix.Checked = True)
        Tick(0, 1, 2, 3, 4, 5, 6, 7)
    End Sub

    <Fact>
    Public Sub AutoCutWithNoInputTicked_StopsAtOnce_AndTheWindowStaysResponsive()
        Connect()
        Tick()
        Try
            ' BeginInvoke keeps the test thread free if the click never returns. The empty
            ' BeginInvoke queues behind the click, so its handle is set only after the UI thread
            ' has got past the click. A timeout of 3 seconds on it means the window froze.
            Window.BeginInvoke(Sub() Window.AutoCutButton.PerformClick())
            If Not Window.BeginInvoke(Sub() Return).AsyncWaitHandle.WaitOne(3000) Then
                ' Ends the spinning loop so that the other tests can go on.
                CType(GetType(MainWindow).GetField("autoCutCancellationTokenSource", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), CancellationTokenSource).Cancel()
                Assert.Fail("the window froze")
            End If
            ' The loop should stop straight away and leave the button in its stopped grey.
            Assert.Equal(Color.FromArgb(110, 110, 110), Read(Function() Window.AutoCutButton.BackColor))
        Finally
            Tick(0, 1, 2, 3, 4, 5, 6, 7)
        End Try
    End Sub

    <Fact>
    Public Sub MouseWheel_StepsTheIntervalBoxesWithinOneToSixty()
        UI(Sub()
               Window.AutoCutIntervalTextbox.Text = "5"
               Window.AutoCutIntervalTextbox3.Text = "60"
           End Sub)
        ' One notch of 120 should add one: 5 becomes 6, and 60 stays at the ceiling.
        Wheel(Window.AutoCutIntervalTextbox, 120)
        Wheel(Window.AutoCutIntervalTextbox3, 120)
        Assert.Equal({"6", "60"}, Read(Function() {Window.AutoCutIntervalTextbox.Text, Window.AutoCutIntervalTextbox3.Text}))
        Wheel(Window.AutoCutIntervalTextbox3, -120)
        ' A notch down from the ceiling gives 60 - 1 = 59.
        Assert.Equal("59", Read(Function() Window.AutoCutIntervalTextbox3.Text))
        UI(Sub() Window.AutoCutIntervalTextbox.Text = "1")
    End Sub

    <Fact>
    Public Sub RenamingTheDevice_StoresTheAliasAndShowsIt_CtrlClickRemovesIt()
        Connect()
        ' BeginInvoke lets the test thread go on and find the input box even if the click returns
        ' only after the box has closed.
        Window.BeginInvoke(Sub() Raise(Window.LabelServer, "OnClick", EventArgs.Empty))
        WaitUntil(Function() OpenForm(Of CustomInputBox)() IsNot Nothing)
        Dim box As CustomInputBox = OpenForm(Of CustomInputBox)()
        UI(Sub()
               ' Single fails unless the box has exactly one text box and exactly one OK button.
               box.Controls.OfType(Of TextBox)().Single().Text = "Studio A"
               box.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
           End Sub)
        WaitUntil(Function() Read(Function() Window.LabelServer.Text) = "Studio A")
        ' The alias is written to i-lastdata.json in the fixture's temporary working folder, keyed
        ' by the name the device reports.
        Assert.Contains("""GoStream Deck"": ""Studio A""", File.ReadAllText("i-lastdata.json"))

        Disconnect()
        ' After a reconnect, the stored alias should replace the reported name again.
        Connect()
        Assert.Equal("Studio A", Read(Function() Window.LabelServer.Text))

        CtrlClick(Window.LabelServer)
        WaitUntil(Function() Read(Function() Window.LabelServer.Text) = "GoStream Deck")
        Assert.DoesNotContain("Studio A", File.ReadAllText("i-lastdata.json"))
    End Sub

    ' Control.ModifierKeys reads the keyboard, so Ctrl is held down on the X display.
    Private Shared Sub CtrlClick(control As Control)
        ' Each call to xdotool waits for it to exit, so a key is already down or up before the
        ' next step runs.
        Dim xdotool = Sub(args As String) Process.Start("xdotool", args).WaitForExit()
        ' Focuses the form by its window handle. --sync waits until the focus has moved, so the
        ' key goes to that form.
        xdotool("windowfocus --sync " & Read(Function() control.FindForm().Handle.ToInt64()))
        xdotool("keydown ctrl")
        Try
            ' Clicking before the UI thread sees Ctrl held would run an ordinary click.
            WaitUntil(Function() Read(Function() Control.ModifierKeys = Keys.Control))
            Raise(control, "OnClick", EventArgs.Empty)
        Finally
            ' Releases Ctrl even if the wait times out, so the key is not left down for later
            ' tests on the display.
            xdotool("keyup ctrl")
        End Try
    End Sub

    <Fact>
    Public Sub DeviceIdIndexAndJsonTestButtons_ReachTheDevice()
        Connect()
        UI(Sub()
               Window.ButtonDevice.PerformClick()
               Window.ButtonpvwIndex_Get.PerformClick()
           End Sub)
        WaitUntil(Function() Sent("deviceId", "get").Any() AndAlso Sent("deviceInfo", "get").Any())
        WaitUntil(Function() Sent("pvwIndex", "get").Count >= 2 AndAlso Sent("pgmIndex", "get").Count >= 2)

        UI(Sub() Window.JSONSendTest.PerformClick())
        WaitUntil(Function() Sent("pipXPosition", "set").Count >= 4 * 133 AndAlso Held("pipXPosition") = "[-9.95]", 60)
        Assert.Equal("[-10.00]", Sent("pipXPosition", "set").First())
    End Sub

End Class
