<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HelpWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Panel1 = New Panel()
        Label1 = New Label()
        ButtonExit = New Button()
        SugoSzoveg = New RichTextBox()
        Panel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' Panel1
        ' 
        Panel1.BackColor = Color.FromArgb(CByte(90), CByte(90), CByte(90))
        Panel1.Controls.Add(Label1)
        Panel1.Controls.Add(ButtonExit)
        Panel1.Location = New Point(-1, 0)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(618, 30)
        Panel1.TabIndex = 0
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 12F)
        Label1.ForeColor = SystemColors.ActiveBorder
        Label1.Location = New Point(9, 4)
        Label1.Name = "Label1"
        Label1.Size = New Size(42, 21)
        Label1.TabIndex = 2
        Label1.Text = "Help"
        ' 
        ' ButtonExit
        ' 
        ButtonExit.BackColor = Color.FromArgb(CByte(90), CByte(90), CByte(90))
        ButtonExit.FlatAppearance.BorderSize = 0
        ButtonExit.FlatStyle = FlatStyle.Flat
        ButtonExit.ForeColor = SystemColors.ActiveBorder
        ButtonExit.Location = New Point(585, 0)
        ButtonExit.Name = "ButtonExit"
        ButtonExit.Size = New Size(30, 30)
        ButtonExit.TabIndex = 1
        ButtonExit.Text = "X"
        ButtonExit.UseVisualStyleBackColor = False
        ' 
        ' SugoSzoveg
        ' 
        SugoSzoveg.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        SugoSzoveg.BorderStyle = BorderStyle.None
        SugoSzoveg.Font = New Font("Segoe UI", 12F)
        SugoSzoveg.ForeColor = SystemColors.ActiveBorder
        SugoSzoveg.Location = New Point(12, 36)
        SugoSzoveg.Name = "SugoSzoveg"
        SugoSzoveg.ScrollBars = RichTextBoxScrollBars.Vertical
        SugoSzoveg.Size = New Size(591, 402)
        SugoSzoveg.TabIndex = 1
        SugoSzoveg.Text = ""
        ' 
        ' HelpWindow
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(615, 450)
        Controls.Add(SugoSzoveg)
        Controls.Add(Panel1)
        FormBorderStyle = FormBorderStyle.None
        Name = "HelpWindow"
        Text = "Form1"
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents ButtonExit As Button
    Friend WithEvents SugoSzoveg As RichTextBox
    Friend WithEvents Label1 As Label
End Class
