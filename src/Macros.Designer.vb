<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Macros
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Macros))
        FlowLayoutPanelButtons = New FlowLayoutPanel()
        CheckBoxLoopMacro = New CheckBox()
        Label1 = New Label()
        Label2 = New Label()
        PanelRemote = New Panel()
        chkAlwaysOnTop = New CheckBox()
        MacroRuningStatusLabel = New Label()
        StopLoopButton = New Button()
        TextBoxLoopInterval = New TextBox()
        PanelRemote.SuspendLayout()
        SuspendLayout()
        ' 
        ' FlowLayoutPanelButtons
        ' 
        FlowLayoutPanelButtons.AutoSize = True
        FlowLayoutPanelButtons.Dock = DockStyle.Fill
        FlowLayoutPanelButtons.FlowDirection = FlowDirection.BottomUp
        FlowLayoutPanelButtons.Location = New Point(0, 51)
        FlowLayoutPanelButtons.Name = "FlowLayoutPanelButtons"
        FlowLayoutPanelButtons.Size = New Size(939, 690)
        FlowLayoutPanelButtons.TabIndex = 0
        ' 
        ' CheckBoxLoopMacro
        ' 
        CheckBoxLoopMacro.AutoSize = True
        CheckBoxLoopMacro.Font = New Font("Segoe UI", 11F)
        CheckBoxLoopMacro.ForeColor = SystemColors.ButtonFace
        CheckBoxLoopMacro.Location = New Point(8, 12)
        CheckBoxLoopMacro.Name = "CheckBoxLoopMacro"
        CheckBoxLoopMacro.RightToLeft = RightToLeft.Yes
        CheckBoxLoopMacro.Size = New Size(108, 24)
        CheckBoxLoopMacro.TabIndex = 1
        CheckBoxLoopMacro.Text = "Loop macro"
        CheckBoxLoopMacro.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 11F)
        Label1.ForeColor = SystemColors.ButtonFace
        Label1.Location = New Point(137, 13)
        Label1.Name = "Label1"
        Label1.Size = New Size(58, 20)
        Label1.TabIndex = 3
        Label1.Text = "Interval"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI", 11F)
        Label2.ForeColor = SystemColors.ButtonFace
        Label2.Location = New Point(283, 13)
        Label2.Name = "Label2"
        Label2.Size = New Size(85, 20)
        Label2.TabIndex = 4
        Label2.Text = "millisecond"
        ' 
        ' PanelRemote
        ' 
        PanelRemote.Controls.Add(chkAlwaysOnTop)
        PanelRemote.Controls.Add(MacroRuningStatusLabel)
        PanelRemote.Controls.Add(StopLoopButton)
        PanelRemote.Controls.Add(TextBoxLoopInterval)
        PanelRemote.Controls.Add(Label2)
        PanelRemote.Controls.Add(CheckBoxLoopMacro)
        PanelRemote.Controls.Add(Label1)
        PanelRemote.Dock = DockStyle.Top
        PanelRemote.Location = New Point(0, 0)
        PanelRemote.Name = "PanelRemote"
        PanelRemote.Size = New Size(939, 51)
        PanelRemote.TabIndex = 5
        ' 
        ' chkAlwaysOnTop
        ' 
        chkAlwaysOnTop.AutoSize = True
        chkAlwaysOnTop.Dock = DockStyle.Right
        chkAlwaysOnTop.Font = New Font("Segoe UI", 9F)
        chkAlwaysOnTop.ForeColor = SystemColors.ButtonFace
        chkAlwaysOnTop.Location = New Point(849, 0)
        chkAlwaysOnTop.Name = "chkAlwaysOnTop"
        chkAlwaysOnTop.Size = New Size(90, 51)
        chkAlwaysOnTop.TabIndex = 44
        chkAlwaysOnTop.Text = "Always top  "
        chkAlwaysOnTop.UseVisualStyleBackColor = True
        ' 
        ' MacroRuningStatusLabel
        ' 
        MacroRuningStatusLabel.AutoSize = True
        MacroRuningStatusLabel.BackColor = Color.Black
        MacroRuningStatusLabel.Font = New Font("Segoe UI", 9F)
        MacroRuningStatusLabel.ForeColor = Color.Lime
        MacroRuningStatusLabel.Location = New Point(378, 12)
        MacroRuningStatusLabel.MaximumSize = New Size(146, 25)
        MacroRuningStatusLabel.MinimumSize = New Size(176, 25)
        MacroRuningStatusLabel.Name = "MacroRuningStatusLabel"
        MacroRuningStatusLabel.Size = New Size(176, 25)
        MacroRuningStatusLabel.TabIndex = 42
        MacroRuningStatusLabel.Text = "Not running a macro"
        MacroRuningStatusLabel.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' StopLoopButton
        ' 
        StopLoopButton.BackColor = Color.DimGray
        StopLoopButton.FlatAppearance.BorderColor = Color.Black
        StopLoopButton.FlatStyle = FlatStyle.Flat
        StopLoopButton.ForeColor = SystemColors.ButtonFace
        StopLoopButton.Location = New Point(570, 12)
        StopLoopButton.Name = "StopLoopButton"
        StopLoopButton.Size = New Size(98, 25)
        StopLoopButton.TabIndex = 26
        StopLoopButton.Text = "Stop loop"
        StopLoopButton.UseVisualStyleBackColor = False
        ' 
        ' TextBoxLoopInterval
        ' 
        TextBoxLoopInterval.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        TextBoxLoopInterval.BorderStyle = BorderStyle.None
        TextBoxLoopInterval.Font = New Font("Segoe UI", 12F)
        TextBoxLoopInterval.ForeColor = SystemColors.ButtonFace
        TextBoxLoopInterval.Location = New Point(198, 12)
        TextBoxLoopInterval.MaximumSize = New Size(434, 25)
        TextBoxLoopInterval.MinimumSize = New Size(50, 25)
        TextBoxLoopInterval.Name = "TextBoxLoopInterval"
        TextBoxLoopInterval.Size = New Size(80, 25)
        TextBoxLoopInterval.TabIndex = 5
        TextBoxLoopInterval.Text = "1000"
        TextBoxLoopInterval.TextAlign = HorizontalAlignment.Center
        ' 
        ' Macros
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(939, 741)
        Controls.Add(FlowLayoutPanelButtons)
        Controls.Add(PanelRemote)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "Macros"
        Text = "Macros"
        PanelRemote.ResumeLayout(False)
        PanelRemote.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents FlowLayoutPanelButtons As FlowLayoutPanel
    Friend WithEvents CheckBoxLoopMacro As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents PanelRemote As Panel
    Friend WithEvents TextBoxLoopInterval As TextBox
    Friend WithEvents StopLoopButton As Button
    Friend WithEvents MacroRuningStatusLabel As Label
    Friend WithEvents chkAlwaysOnTop As CheckBox
End Class
