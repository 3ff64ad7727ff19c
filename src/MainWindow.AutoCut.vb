' Runs an automatic cut loop that clicks the program-input buttons for the ticked inputs, either
' in order or shuffled, and waits a fixed or random interval after each cut. It also sends device
' queries. AutoCutProcess sets the autocut flag and stores a fresh cancellation source in
' autoCutCancellationTokenSource, and cancelling that source ends the run. Whatever way the run
' ends, the Finally block clears the flag and restores the grey colour on both buttons.
Imports System.Globalization
Imports System.Threading

Partial Public Class MainWindow
    Inherits Form


    Private Async Function AutoCutProcess(randomMode As Boolean) As Task
        If Not connected Then
            AppendText("Gostream connection is not active.")
            Return
        End If


        If randomMode Then
            AutoCutRandomButton.BackColor = Color.Red
        Else
            AutoCutButton.BackColor = Color.Red
        End If

        Try
            ' A new source is made for each run, and the loop checks only the token taken from it
            ' here.
            autoCutCancellationTokenSource = New CancellationTokenSource()
            Dim token As CancellationToken = autoCutCancellationTokenSource.Token

            ' This array and pgmIndexes are parallel, so checkbox i decides whether button i is
            ' clicked.
            Dim AutoCutCheckBoxes() As CheckBox = {AutoCutCheckBox0, AutoCutCheckBox1, AutoCutCheckBox2, AutoCutCheckBox3,
                                                   AutoCutCheckBox4, AutoCutCheckBox5, AutoCutCheckBox6, AutoCutCheckBox7}
            Dim pgmIndexes() As Button = {ButtonpgmIndex0, ButtonpgmIndex1, ButtonpgmIndex2, ButtonpgmIndex3,
                                          ButtonpgmIndex4, ButtonpgmIndex5, ButtonpgmIndex6, ButtonpgmIndex7}
            autocut = True

            ' Loop until canceled
            Dim rnd As Random = Nothing
            If randomMode Then
                rnd = New Random()
            End If

            While Not token.IsCancellationRequested
                ' With no input ticked a pass never waits, so the run ends here instead of spinning
                ' on the UI thread.
                If Not AutoCutCheckBoxes.Any(Function(c) c.Checked) Then Exit While

                ' Loop thru all checked checkboxes and call the associated ButtonpgmIndex
                Dim indexSequence As IEnumerable(Of Integer)
                If randomMode Then
                    ' Sorting the eight indexes on random keys gives a new order on every pass,
                    ' and each ticked input is still cut exactly once per pass.
                    indexSequence = Enumerable.Range(0, AutoCutCheckBoxes.Length).OrderBy(Function(x) rnd.Next())
                Else
                    indexSequence = Enumerable.Range(0, AutoCutCheckBoxes.Length)
                End If

                For Each i In indexSequence
                    ' Exit the loop if cancellation is requested
                    If token.IsCancellationRequested Then
                        ' Exit While leaves the For Each and the outer loop together, so the run
                        ' ends instead of starting the next pass.
                        Exit While
                    End If

                    ' Skip if checkbox is not checked
                    If Not AutoCutCheckBoxes(i).Checked Then
                        Continue For
                    End If

                    ' Perform click on the corresponding pgmIndex button
                    pgmIndexes(i).PerformClick()

                    ' Wait for interval, then loop again
                    Dim interval As Double
                    If RadioButtonIntervalFix.Checked Then
                        ' The text is parsed again before every wait, so changing it mid-run takes
                        ' effect on the next cut. Invalid text returns at once, and the Finally
                        ' block still resets the flag and colours.
                        If Not Double.TryParse(AutoCutIntervalTextbox.Text, NumberStyles.Float, CultureInfo.CurrentCulture, interval) Then
                            MessageBox.Show("Please enter a valid interval in seconds.")
                            Return
                        ElseIf interval < 1 Then
                            interval = 1
                            AutoCutIntervalTextbox.Text = interval.ToString(CultureInfo.CurrentCulture)
                        End If

                        LoopTimeInterval = interval
                        LabelInterval.Text = "-"
                    End If

                    If RadioButtonIntervalRandom.Checked Then
                        RandomLoopInterval()
                    End If

                    ' If neither interval option is checked, the previous LoopTimeInterval is used
                    ' again.
                    Dim intervalCnt As Double = LoopTimeInterval

                    ' The countdown steps in whole seconds, so a fractional interval rounds up.
                    ' For example, 2.5 runs at 2.5, 1.5 and 0.5, which is three delays of one
                    ' second.
                    While intervalCnt > 0 And Not token.IsCancellationRequested
                        LabelInterval.Text = intervalCnt.ToString("0")
                        ' Cancelling during the delay throws OperationCanceledException, which the
                        ' first Catch handles silently.
                        Await Task.Delay(1000, token) ' Delay for 1 second
                        intervalCnt -= 1
                    End While
                    LabelInterval.Text = "-"
                Next
            End While

        Catch ex As OperationCanceledException
            ' Task was canceled
        Catch ex As Exception
            ' Any other failure stops the process before the message is shown.
            AutoCutStopProcess()
            MessageBox.Show("Please enter a valid interval in seconds.")
        Finally
            ' Clear the flag and reset the button colors
            autocut = False
            AutoCutButton.BackColor = Color.FromArgb(110, 110, 110)
            AutoCutRandomButton.BackColor = Color.FromArgb(110, 110, 110)
        End Try
    End Function

    Private Async Sub ButtonDevice_Click(sender As Object, e As EventArgs) Handles ButtonDevice.Click
        ' The three get requests are sent 100 ms apart rather than all at once.
        Await JSONSend("{""id"":""deviceName"",""type"":""get""}")
        Await Task.Delay(100)
        Await JSONSend("{""id"":""deviceId"",""type"":""get""}")
        Await Task.Delay(100)
        Await JSONSend("{""id"":""deviceInfo"",""type"":""get""}")
    End Sub

End Class
