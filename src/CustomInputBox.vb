Partial Class CustomInputBox

    Public Sub New(prompt As String, title As String, defaultText As String)
        ' Form alapbeállítások
        Me.Name = "CustomInputBox"
        Me.Text = title
        ' Set the size before CreateCustomTitleBar, which places its buttons from the current
        ' width: 350 - 30 = 320 for close, 290 for minimize, 260 for help.
        Me.Size = New System.Drawing.Size(350, 150)
        Me.FormBorderStyle = FormBorderStyle.None ' Fast akkor itt None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.BackColor = Color.FromArgb(64, 64, 64) ' Sötét háttér

        ' Egyedi címsor létrehozása
        CreateCustomTitleBar(Me, title)

        ' Prompt label létrehozása
        Dim lblPrompt As New Label() With {
            .Text = prompt,
            .Location = New System.Drawing.Point(10, 40),
            .AutoSize = True,
            .ForeColor = Color.White
        }
        Me.Controls.Add(lblPrompt)

        ' Input textbox létrehozása
        Me.txtInput = New TextBox() With {
            .Text = defaultText,
            .Location = New System.Drawing.Point(10, 65),
            .Width = 310
        }
        Me.txtInput.BackColor = Color.FromArgb(50, 50, 50)
        Me.txtInput.ForeColor = Color.White
        Me.Controls.Add(Me.txtInput)

        ' OK gomb létrehozása
        Me.btnOK = New Button() With {
            .Text = "OK",
            .Location = New System.Drawing.Point(165, 100),
            .DialogResult = DialogResult.OK
        }
        Me.btnOK.BackColor = Color.DimGray ' Sötét háttér
        Me.btnOK.ForeColor = Color.White   ' Fehér szöveg
        Me.Controls.Add(Me.btnOK)

        ' Cancel gomb létrehozása
        Me.btnCancel = New Button() With {
            .Text = "Cancel",
            .Location = New System.Drawing.Point(245, 100),
            .DialogResult = DialogResult.Cancel
        }
        Me.btnCancel.BackColor = Color.DimGray ' Sötét háttér
        Me.btnCancel.ForeColor = Color.White   ' Fehér szöveg
        Me.Controls.Add(Me.btnCancel)

        ' AcceptButton és CancelButton beállítása
        Me.AcceptButton = Me.btnOK
        ' Enter presses OK and Esc presses Cancel; the title bar X also ends the dialog as Cancel.
        Me.CancelButton = Me.btnCancel

        ' Gombok kinézetének beállítása
        btnOK.FlatStyle = FlatStyle.Flat
        btnOK.FlatAppearance.BorderSize = 1
        btnOK.FlatAppearance.BorderColor = Color.Black
        btnCancel.FlatStyle = FlatStyle.Flat
        btnCancel.FlatAppearance.BorderSize = 1
        btnCancel.FlatAppearance.BorderColor = Color.Black
    End Sub

    Private _InputText As String
    Public Property InputText() As String
        Get
            Return _InputText
        End Get
        Set(value As String)
            _InputText = value
        End Set
    End Property

    ' Override the OnShown method to set focus on the input box when shown
    Protected Overrides Sub OnShown(e As EventArgs)
        ' Focus only takes effect once the form is visible, so it is set here and not in the
        ' constructor.
        MyBase.OnShown(e)
        ' Set focus to the input box
        Me.txtInput.Focus()
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' The text is copied on every close, but ShowInput only reads it after OK.
        InputText = txtInput.Text
    End Sub

    ' Static method to show the CustomInputBox
    Public Shared Function ShowInput(prompt As String, title As String, defaultText As String) As String
        Using inputBox As New CustomInputBox(prompt, title, defaultText)
            If inputBox.ShowDialog() = DialogResult.OK Then
                Return inputBox.InputText
            End If
            ' Nothing means the dialog was cancelled; an empty box confirmed with OK returns an
            ' empty string.
            Return Nothing
        End Using
    End Function


End Class
