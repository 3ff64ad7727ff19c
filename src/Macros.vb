Imports System.Threading

''' <summary>
''' Window listing stored macros as numbered buttons; a click runs the chosen macro once or, with
''' "Loop macro" checked, repeatedly at the typed interval.
''' </summary>
Public Class Macros
    Private _JsonSenderAction As Action(Of String)
    Private _parentForm As MainWindow
    Private _cts As New CancellationTokenSource ' Used to cancel running macro cycle when form is closed

    Private Sub Macros_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub CreateFormattedButton()
        Dim imageButton As New Button
        imageButton.Width = 60
        imageButton.Height = 35

        imageButton.Font = New Font("Segoe UI", 9.75, FontStyle.Bold)
        imageButton.ForeColor = SystemColors.ButtonFace
        imageButton.BackColor = Color.FromArgb(255, 50, 50, 50)

        imageButton.BackgroundImage = My.Resources.button_alap
        imageButton.BackgroundImageLayout = ImageLayout.Stretch
        imageButton.FlatStyle = FlatStyle.Flat
        imageButton.FlatAppearance.BorderSize = 0 ' Remove border

        imageButton.Text = "--"
        FlowLayoutPanelButtons.Controls.Add(imageButton)
    End Sub
    Public Sub PopulateMacros(macroList As List(Of MainWindow.MacroEntry))
        ' Clear does not dispose the removed panels, buttons and labels, so they are disposed here.
        For Each oldPanel As Control In Me.FlowLayoutPanelButtons.Controls.Cast(Of Control)().ToList()
            oldPanel.Dispose()
        Next
        Me.FlowLayoutPanelButtons.Controls.Clear()
        ' Overrides the designer's BottomUp so buttons read left to right and wrap.
        Me.FlowLayoutPanelButtons.FlowDirection = FlowDirection.LeftToRight
        Me.FlowLayoutPanelButtons.WrapContents = True
        Me.FlowLayoutPanelButtons.AutoScroll = True ' Enable scrolling if needed

        ' Suspend layout while adding controls to optimize performance
        Me.FlowLayoutPanelButtons.Controls.Clear()
        Me.FlowLayoutPanelButtons.SuspendLayout()

        For Each item In macroList
            ' Create a table layout for two rows
            Dim macroPanel As New TableLayoutPanel()
            macroPanel.Margin = New Padding(1)
            macroPanel.RowCount = 2
            macroPanel.ColumnCount = 1
            macroPanel.RowStyles.Add(New RowStyle(SizeType.Percent, 50)) ' First row height
            macroPanel.RowStyles.Add(New RowStyle(SizeType.Percent, 50)) ' Second row height
            macroPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 90)) ' Column width
            macroPanel.Size = New Size(90, 70) ' Adjust panel size

            ' Create button
            Dim imageButton As New Button
            ' With + and a numeric operand VB adds instead of concatenating, so an Index of 0
            ' shows as "1" and 4 shows as "5"; the button caption is one-based.
            imageButton.Text = (item.Index.ToString + 1)
            imageButton.Size = New Size(60, 35)
            imageButton.Font = New Font("Segoe UI", 9.75, FontStyle.Bold)
            imageButton.ForeColor = SystemColors.ButtonFace
            imageButton.BackColor = Color.FromArgb(50, 50, 50)
            imageButton.BackgroundImage = My.Resources.button_alap
            imageButton.BackgroundImageLayout = ImageLayout.Stretch
            imageButton.FlatStyle = FlatStyle.Flat
            imageButton.FlatAppearance.BorderSize = 0
            ' Tag keeps the zero-based Index; MacroButton_Click sends it unchanged, while status
            ' texts add 1.
            imageButton.Tag = item.Index       ' Set the Tag property
            imageButton.Anchor = AnchorStyles.None ' Center horizontally
            AddHandler imageButton.Click, AddressOf MacroButton_Click
            macroPanel.Controls.Add(imageButton, 0, 0)  ' Add button to the first row

            ' Create label for the button name
            Dim macroLabel As New Label()
            macroLabel.Text = item.Name
            macroLabel.Size = New Size(100, 30)
            macroLabel.ForeColor = Color.White
            macroLabel.TextAlign = ContentAlignment.MiddleCenter ' Center text within label
            macroLabel.Anchor = AnchorStyles.None ' No anchoring for label
            macroPanel.Controls.Add(macroLabel, 0, 1)   ' Add label to the second row

            ' Add panel to FlowLayoutPanel
            Me.FlowLayoutPanelButtons.Controls.Add(macroPanel)
        Next

        ' Resume layout after adding controls
        Me.FlowLayoutPanelButtons.ResumeLayout()
    End Sub
    Public Property JsonSenderAction As Action(Of String)
        Get
            Return _JsonSenderAction
        End Get
        Set(value As Action(Of String))
            _JsonSenderAction = value
        End Set
    End Property
    Private Sub StopLoopButton_Click(sender As Object, e As EventArgs) Handles StopLoopButton.Click
        ' Unchecking is the only stop signal for the loop. It is seen within 100 ms while polling,
        ' but not until the current interval delay has finished.
        CheckBoxLoopMacro.Checked = False
    End Sub
    Public Property ParentMainWindow As MainWindow
        Get
            Return _parentForm
        End Get
        Set(value As MainWindow)
            _parentForm = value
        End Set
    End Property
    Private Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBoxLoopInterval.MouseWheel
        Dim tb As TextBox = CType(sender, TextBox)

        ' Try to parse the text value into a double (which is also used for steppedValue)
        Dim steppedValue As Double
        ' Non-numeric text is left unchanged by the wheel.
        If Double.TryParse(tb.Text, steppedValue) Then
            Dim delta As Double

            ' Determine the direction of scroll (positive for scroll up, negative for scroll down)
            delta = If(e.Delta > 0, 1, -1)
            Dim increment As Double = 1000 ' Default increment with scroll

            ' Check for modifier key states
            If (ModifierKeys And Keys.Control) = Keys.Control Then
                increment = 100 ' Fine increment with ctrl
            End If

            ' Update steppedValue based on the control name
            Select Case tb.Name
                ' Matched by control name; renaming the TextBox in the designer stops the wheel
                ' from stepping it.
                Case "TextBoxLoopInterval"
                    ' Adjust steppedValue based on delta, increment, and min/max limits for this TextBox (200 to 30000)
                    steppedValue = Math.Max(200, Math.Min(30000, steppedValue + delta * increment))
                    ' CInt rounds, so "1500.6" stepped up becomes 2501.
                    tb.Text = CInt(steppedValue).ToString() ' Update the TextBox with the new steppedValue
            End Select
        End If
    End Sub
    Private Sub Macros_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel and dispose the CancellationTokenSource when the form is closed
        If _cts IsNot Nothing Then
            ' Ends any pending Task.Delay in the click handler.
            _cts.Cancel() ' Signal cancellation to stop any ongoing macro cycles
            _cts.Dispose()
        End If
    End Sub
    Private Sub chkAlwaysOnTop_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlwaysOnTop.CheckedChanged
        Me.TopMost = chkAlwaysOnTop.Checked
    End Sub
    ''' <summary>
    ''' Runs on the UI thread and resumes there after each Await, so the checkbox and label are
    ''' touched without Invoke.
    ''' </summary>
    Private Async Sub MacroButton_Click(sender As Object, e As EventArgs)

        Try
            ' Cancel comes before Dispose so delays still waiting on the old token end with
            ' TaskCanceledException; a click on any button therefore stops a loop started by an
            ' earlier click.
            If _cts IsNot Nothing Then
                _cts.Cancel() ' Cancel the previous token
                _cts.Dispose() ' Dispose of the old token
            End If

            _cts = New CancellationTokenSource() ' Create a new cancellation token

            ' Asks for the current macroRun state; the check below reads MainWindow.MacroRunStatus
            ' after this request.
            Await MainWindow.JSONSend("{""id"":""macroRun"",""type"":""get""}")

            ' A macro already running blocks the new one; nothing is sent.
            If MainWindow.MacroRunStatus = True Then
                Me.MacroRuningStatusLabel.Text = $"Macro {MainWindow.MacroRunNumber + 1} is already running"
                Exit Sub
            End If

            Dim macroNumber As Integer = CInt(DirectCast(sender, Button).Tag)
            ' Example: Tag 2 gives {"id":"macroRun","type":"set","value":[1,2]}.
            Dim jsonMessage As String = $"{{""id"":""macroRun"",""type"":""set"",""value"":[1,{macroNumber}]}}"

            ' Check if JsonSenderAction is set, proceed if available
            If JsonSenderAction IsNot Nothing Then
                Me.MacroRuningStatusLabel.Text = $"Macro {macroNumber + 1} is running"

                If CheckBoxLoopMacro.Checked Then
                    ' Repeat loop if CheckBoxLoopMacro is still checked
                    While CheckBoxLoopMacro.Checked
                        ' Check if cancellation was requested before running again
                        If Not _cts.Token.IsCancellationRequested Then

                            ' Set before sending so the wait loop below is entered at once; it
                            ' ends only when MacroRunStatus is set back to False elsewhere, on
                            ' cancellation, or when the box is unchecked.
                            MainWindow.MacroRunStatus = True
                            JsonSenderAction.Invoke(jsonMessage)

                            Do While MainWindow.MacroRunStatus AndAlso Not _cts.Token.IsCancellationRequested
                                ' Wait for 100 ms before checking MacroRunStatus again
                                Await Task.Delay(100, _cts.Token)

                                ' Exit loop if "Loop macro" checkbox is unchecked
                                If CheckBoxLoopMacro.Checked = False Then
                                    Me.MacroRuningStatusLabel.Text = "Not running a macro"
                                    Exit Do
                                End If
                            Loop

                            If CheckBoxLoopMacro.Checked = False Then
                                Me.MacroRuningStatusLabel.Text = "Not running a macro"
                                Exit While
                            End If

                            ' Retrieve loop interval, defaulting to 1000ms if parsing fails
                            Dim loopInterval As Integer
                            ' Only the mouse wheel clamps to 200–30000; typed text reaches here
                            ' unclamped and falls back to 1000 only when it is not an integer.
                            If Not Integer.TryParse(Me.TextBoxLoopInterval.Text, loopInterval) Then
                                loopInterval = 1000 ' Default to 1000ms if parsing fails
                            End If

                            ' Delay between loops based on user input, using cancellation token
                            Await Task.Delay(loopInterval, _cts.Token)

                            ' Check if the looping should continue or if it has been stopped
                            If CheckBoxLoopMacro.Checked = False Then
                                Me.MacroRuningStatusLabel.Text = "Not running a macro"
                                Exit While
                            End If
                        Else
                            Exit While
                        End If
                    End While
                Else
                    Me.MacroRuningStatusLabel.Text = $"Macro {macroNumber + 1} is running"
                    MainWindow.MacroRunStatus = True
                    JsonSenderAction.Invoke(jsonMessage)

                    ' Short delay before checking MacroRunStatus, using cancellation token
                    Await Task.Delay(500, _cts.Token)

                    While MainWindow.MacroRunStatus
                        ' Check if cancellation was requested before running again
                        If Not _cts.Token.IsCancellationRequested Then
                            ' Wait for 100 ms before checking MacroRunStatus again
                            Await Task.Delay(100, _cts.Token)
                        Else
                            Exit While
                        End If
                    End While
                    Me.MacroRuningStatusLabel.Text = $"Not running a macro"
                End If

            End If

        Catch ex As TaskCanceledException
            ' Handle task cancellation due to form closing or other operations
            Me.MacroRuningStatusLabel.Text = $"Macro {MainWindow.MacroRunNumber + 1} is already running"
        Catch ex As Exception
            ' Handle other exceptions and update status label
            Me.MacroRuningStatusLabel.Text = ex.Message
        End Try
    End Sub
    Sub New()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
