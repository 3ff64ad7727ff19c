''' <summary>
''' Builds a dark replacement title bar on any form passed to CreateCustomTitleBar: it makes the
''' form borderless, docks a 30-pixel panel at the top, and adds close, minimize and help buttons
''' plus a title label. Dragging the panel moves the form through three mouse handlers that share
''' the module-level isDragging and startPoint fields. Because those fields belong to the module
''' rather than to any one form, every form using this title bar shares one drag state, and the
''' MouseDown handler must run before MouseMove does anything.
''' </summary>
Module CustomTitleBar

    ''' <summary>
    ''' Set by MouseDown and cleared by MouseUp; MouseMove repositions a form only while this is
    ''' True.
    ''' </summary>
    Dim isDragging As Boolean = False
    ''' <summary>
    ''' Where the cursor grabbed the title panel, in panel coordinates, so the form keeps that
    ''' offset under the cursor while it is dragged.
    ''' </summary>
    Dim startPoint As New Point(0, 0)
    ' Általános metódus a címsáv létrehozásához bármely formon
    Public Sub CreateCustomTitleBar(form As Form, titleText As String)
        ' Cím nélküli ablak létrehozása (borderless)
        form.FormBorderStyle = FormBorderStyle.None

        ' Állapotjelző panel létrehozása
        Dim statusIndicatorPanel As New Panel() With {
            .Dock = DockStyle.Top,
            .Height = 30,
            .BackColor = Color.FromArgb(90, 90, 90)
        }
        ' The panel is docked at the top and is 30 pixels tall, so callers place their own
        ' controls below y = 30; CustomInputBox starts its prompt at y = 40.
        form.Controls.Add(statusIndicatorPanel)

        ' Bezáró gomb létrehozása
        Dim closeButton As New Button() With {
            .Text = "X",
            .Font = New Font("Segoe UI", 9, FontStyle.Bold),
            .ForeColor = Color.FromArgb(180, 180, 180),
            .BackColor = Color.FromArgb(90, 90, 90),
            .FlatStyle = FlatStyle.Flat,
            .Size = New Size(30, 30),
            .Location = New Point(form.Width - 30, 0)
        }
        closeButton.FlatAppearance.BorderSize = 0
        ' The lambda captures this form, so each bar's X button closes only its own form; on a
        ' form shown with ShowDialog, closing this way leaves DialogResult as Cancel, so
        ' CustomInputBox.ShowInput returns Nothing.
        AddHandler closeButton.Click, Sub(sender, e) form.Close()
        statusIndicatorPanel.Controls.Add(closeButton)

        ' Kis gomb létrehozása
        Dim minimizeButton As New Button() With {
            .Text = "-",
            .Font = New Font("Segoe UI", 9, FontStyle.Bold),
            .ForeColor = Color.FromArgb(180, 180, 180),
            .BackColor = Color.FromArgb(90, 90, 90),
            .FlatStyle = FlatStyle.Flat,
            .Size = New Size(30, 30),
            .Location = New Point(form.Width - 60, 0)
        }
        minimizeButton.FlatAppearance.BorderSize = 0
        AddHandler minimizeButton.Click, Sub(sender, e) form.WindowState = FormWindowState.Minimized
        statusIndicatorPanel.Controls.Add(minimizeButton)

        ' Sugó gomb változó
        Dim helpButton As New Button() With {
            .Text = "?",
            .Font = New Font("Segoe UI", 9, FontStyle.Bold),
            .ForeColor = Color.FromArgb(180, 180, 180),
            .BackColor = Color.FromArgb(90, 90, 90),
            .FlatStyle = FlatStyle.Flat,
            .Size = New Size(30, 30),
            .Location = New Point(form.Width - 90, 0)
        }
        helpButton.FlatAppearance.BorderSize = 0

        ' FindForm returns the form hosting this bar, and its Name is stored on
        ' MainWindow.HelpValtozo before the help window is shown without blocking; for
        ' CustomInputBox this is "CustomInputBox".
        AddHandler helpButton.Click, Sub(sender, e)
                                         Dim OpenForm As Form = helpButton.FindForm()              'Ezzel kérem le a gomb szülőformját ami a betöltött formot
                                         Dim HelpPage As New HelpWindow()
                                         MainWindow.HelpValtozo = OpenForm.Name
                                         HelpPage.Show()

                                     End Sub
        ' The button X positions come from form.Width at the moment of the call, with no
        ' anchoring, so a form should have its final size first; CustomInputBox is 350 wide,
        ' putting X, - and ? at 320, 290 and 260.
        statusIndicatorPanel.Controls.Add(helpButton)

        ' Címsáv szöveg létrehozása
        Dim titleLabel As New Label() With {
            .Name = "CustomTitleLabel",
            .Text = titleText,
            .ForeColor = Color.FromArgb(180, 180, 180),
            .Font = New Font("Segoe UI", 10, FontStyle.Bold),
            .AutoSize = True,
            .Location = New Point(10, 5)
        }
        statusIndicatorPanel.Controls.Add(titleLabel)

        ' Mozgás esemény metódusokhoz kapcsolása a panelen
        AddHandler statusIndicatorPanel.MouseDown, AddressOf TitleBar_MouseDown
        ' Only the panel's own surface drives dragging; mouse events over the label or buttons go
        ' to those child controls instead.
        AddHandler statusIndicatorPanel.MouseMove, AddressOf TitleBar_MouseMove
        AddHandler statusIndicatorPanel.MouseUp, AddressOf TitleBar_MouseUp
    End Sub

    ' Sugó gomb esemény és a window létrehozása


    Private Sub ShowHelpWindow()
        Dim helpWindow As New Form() With {
            .Text = "",
            .Size = New Size(400, 300),
            .FormBorderStyle = FormBorderStyle.None,
            .StartPosition = FormStartPosition.CenterScreen,
            .BackColor = Color.FromArgb(50, 50, 50)
        }
        helpWindow.Padding = New Padding(0, 0, 0, 0)

        Dim helpTitleBar As New Panel() With {
        .Dock = DockStyle.Top,
        .Height = 30,
        .BackColor = Color.FromArgb(30, 30, 30)
    }
        helpWindow.Controls.Add(helpTitleBar)

        Dim helpTitleLabel As New Label() With {
        .Text = "Súgó",
        .ForeColor = Color.White,
        .Font = New Font("Segoe UI", 10, FontStyle.Bold),
        .AutoSize = True,
        .Location = New Point(10, 5)
    }
        helpTitleBar.Controls.Add(helpTitleLabel)

        Dim helpCloseButton As New Button() With {
        .Text = "X",
        .Font = New Font("Segoe UI", 9, FontStyle.Bold),
        .ForeColor = Color.White,
        .BackColor = Color.FromArgb(150, 0, 0),
        .FlatStyle = FlatStyle.Flat,
        .Size = New Size(30, 30),
        .Location = New Point(helpWindow.Width - 40, 0)
    }
        helpCloseButton.FlatAppearance.BorderSize = 0

        AddHandler helpCloseButton.Click, Sub(sender, e) helpWindow.Close()
        helpTitleBar.Controls.Add(helpCloseButton)

        Dim helpTextBox As New RichTextBox() With {
        .Dock = DockStyle.Fill,
        .Multiline = True,
        .ReadOnly = True,
        .BackColor = Color.FromArgb(90, 90, 90),
        .ForeColor = Color.White,
        .ScrollBars = RichTextBoxScrollBars.Vertical,
        .Text = "Itt van az alkalmazás súgója. " & vbCrLf & vbCrLf & "Ez a szöveg több bekezdést tartalmazhat, és görgethető lesz.",
        .Margin = New Padding(0, 55, 0, 0) ' Add top margin of 55 pixels
    }
        helpWindow.Controls.Add(helpTextBox)

        ' Mozgás esemény metódusokhoz kapcsolása a súgó ablak címsorához
        AddHandler helpTitleBar.MouseDown, AddressOf TitleBar_MouseDown
        AddHandler helpTitleBar.MouseMove, AddressOf TitleBar_MouseMove
        AddHandler helpTitleBar.MouseUp, AddressOf TitleBar_MouseUp

        helpWindow.ShowDialog()
    End Sub


    ' Mouse események kezelése
    Private Sub TitleBar_MouseDown(sender As Object, e As MouseEventArgs)
        ' e.X and e.Y are relative to the panel, which sits at the form's top-left corner, so this
        ' is also the grab offset within the form.
        isDragging = True
        startPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub TitleBar_MouseMove(sender As Object, e As MouseEventArgs)
        If isDragging Then
            ' The sender is the title panel; FindForm resolves its form, so one set of handlers
            ' serves every form that has this bar.
            Dim form As Form = DirectCast(sender, Control).FindForm()
            Dim p As Point = form.PointToScreen(New Point(e.X, e.Y))
            ' Screen cursor minus grab offset keeps the grabbed point under the cursor: grabbed at
            ' (50, 10) with the cursor at screen (400, 300), the form moves to (350, 290).
            form.Location = New Point(p.X - startPoint.X, p.Y - startPoint.Y)
        End If
    End Sub

    Private Sub TitleBar_MouseUp(sender As Object, e As MouseEventArgs)
        ' Clearing the flag stops further moves until the next MouseDown sets a new grab offset.
        isDragging = False
    End Sub

End Module
