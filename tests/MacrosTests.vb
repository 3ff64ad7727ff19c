' The macros window, with the macros the device stand-in reports.
<Collection("Program")>
Public Class MacrosTests

    Private Shared Function OpenMacros() As Macros
        Connect()
        UI(Sub() Window.ButtonMacros.PerformClick())
        WaitUntil(Function() OpenForm(Of Macros)() IsNot Nothing)
        Return OpenForm(Of Macros)()
    End Function

    Private Shared Function MacroButton(form As Macros, number As Integer) As Button
        ' Finds a macro button by its Tag among the children of each panel in
        ' FlowLayoutPanelButtons. Single fails on a missing or duplicated number.
        Return Read(Function() form.FlowLayoutPanelButtons.Controls.Cast(Of Control)().SelectMany(Function(p) p.Controls.OfType(Of Button)()).Single(Function(b) CInt(b.Tag) = number))
    End Function

    Private Shared Function Status(form As Macros) As String
        Return Read(Function() form.MacroRuningStatusLabel.Text)
    End Function

    <Fact>
    Public Sub MacrosWindow_ListsTheDevicesMacros_AClickRunsOneUntilTheDeviceReportsItsEnd_AndARunningOneBlocksAnother()
        Dim form As Macros = OpenMacros()
        Assert.Equal({"Intro", "Interview", "Outro"}, Read(Function() form.FlowLayoutPanelButtons.Controls.Cast(Of Control)().Select(Function(p) p.Controls.OfType(Of Label)().Single().Text).ToArray()))

        Dim runs As Integer = Sent("macroRun", "set").Count
        ' The button tagged 3 should send [1,3], and its status should count from one, showing
        ' "Macro 4".
        UI(Sub() MacroButton(form, 3).PerformClick())
        WaitUntil(Function() Status(form) = "Macro 4 is running")
        WaitUntil(Function() Sent("macroRun", "set").Count = runs + 1)
        Assert.Equal("[1,3]", Sent("macroRun", "set").Last())

        Thread.Sleep(200)
        ' A click while macro 3 is still running should be refused and add no macroRun set, as the
        ' count then checks.
        UI(Sub() MacroButton(form, 0).PerformClick())
        WaitUntil(Function() Status(form) = "Macro 4 is already running")
        WaitUntil(Function() Status(form) = "Not running a macro" OrElse Held("macroRun") = "[0,3]")
        Assert.Equal(runs + 1, Sent("macroRun", "set").Count)

        ' A new run should start only after the window no longer reports a macro as running.
        WaitUntil(Function() Not Window.MacroRunStatus)
        UI(Sub() MacroButton(form, 1).PerformClick())
        WaitUntil(Function() Status(form) = "Not running a macro", 5)
        Assert.Equal("[1,1]", Sent("macroRun", "set").Last())
        UI(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub LoopMacro_RunsTheMacroAgainAfterTheInterval_UntilStopLoop()
        Dim form As Macros = OpenMacros()
        ' A macro started by the previous test may still be running.
        WaitUntil(Function() Not Window.MacroRunStatus, 5)
        UI(Sub()
               form.CheckBoxLoopMacro.Checked = True
               form.TextBoxLoopInterval.Text = "200"
           End Sub)
        Dim runs As Integer = Sent("macroRun", "set").Count
        UI(Sub() MacroButton(form, 0).PerformClick())
        ' Two or more sets show that the macro was run again, and each of them must be [1,0].
        WaitUntil(Function() Sent("macroRun", "set").Count >= runs + 2, 8)
        Assert.All(Sent("macroRun", "set").Skip(runs), Sub(v) Assert.Equal("[1,0]", v))

        UI(Sub() form.StopLoopButton.PerformClick())
        WaitUntil(Function() Status(form) = "Not running a macro", 5)
        Dim stopped As Integer = Sent("macroRun", "set").Count
        ' After the stop, a pause of 1.5 seconds must add no further run.
        Thread.Sleep(1500)
        Assert.Equal(stopped, Sent("macroRun", "set").Count)
        UI(Sub() form.Close())
    End Sub

End Class
