' The "?" of a custom title bar opens the help window with that window's text.
<Collection("Program")>
Public Class HelpWindowTests

    ''' <summary>
    ''' Closing the window after reading its text keeps a later OpenForm from finding this one
    ''' again.
    ''' </summary>
    Private Shared Function HelpText() As String
        WaitUntil(Function() OpenForm(Of HelpWindow)() IsNot Nothing)
        Dim help As HelpWindow = OpenForm(Of HelpWindow)()
        Dim text As String = Read(Function() help.SugoSzoveg.Text)
        UI(Sub() help.Close())
        Return text
    End Function

    <Fact>
    Public Sub MainWindowsHelpButton_OpensItsHelpText()
        ' The "?" button must be the only button with that text among the buttons of the panels
        ' that sit directly in the window.
        UI(Sub() Window.Controls.OfType(Of Panel)().SelectMany(Function(p) p.Controls.OfType(Of Button)()).Single(Function(b) b.Text = "?").PerformClick())
        Dim text As String = HelpText()
        Assert.Equal("MainWindow", Read(Function() Window.HelpValtozo))
        Assert.Contains("Connect", text)
        Assert.DoesNotContain("No help text found", text)
    End Sub

    <Fact>
    Public Sub AWindowWithNoHelpEntry_ShowsTheFallbackText()
        UI(Sub()
               ' HelpValtozo is set before the help window is built, and the fallback text should
               ' name that window.
               Window.HelpValtozo = "Macros"
               Call New HelpWindow().Show()
           End Sub)
        Assert.Equal("No help text found for Macros", HelpText())
    End Sub

End Class
