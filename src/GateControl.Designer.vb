<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GateControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Label3 = New Label()
        Label2 = New Label()
        audioNoiseGateAttackTime = New TextBox()
        audioNoiseGateThreshold = New TextBox()
        CheckBoxaudioNoiseGateEnable = New CheckBox()
        Label1 = New Label()
        Label4 = New Label()
        audioNoiseGateReleaseTime = New TextBox()
        audioNoiseGateHoldTime = New TextBox()
        Label5 = New Label()
        audioNoiseGateRange = New TextBox()
        SuspendLayout()
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Segoe UI", 11F)
        Label3.ForeColor = SystemColors.ButtonFace
        Label3.Location = New Point(4, 62)
        Label3.Name = "Label3"
        Label3.Size = New Size(88, 20)
        Label3.TabIndex = 10
        Label3.Text = "Attack Time"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI", 11F)
        Label2.ForeColor = SystemColors.ButtonFace
        Label2.Location = New Point(3, 32)
        Label2.Name = "Label2"
        Label2.Size = New Size(74, 20)
        Label2.TabIndex = 9
        Label2.Text = "Threshold"
        ' 
        ' audioNoiseGateAttackTime
        ' 
        audioNoiseGateAttackTime.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioNoiseGateAttackTime.BorderStyle = BorderStyle.None
        audioNoiseGateAttackTime.Font = New Font("Segoe UI", 11F)
        audioNoiseGateAttackTime.ForeColor = SystemColors.ButtonFace
        audioNoiseGateAttackTime.Location = New Point(105, 63)
        audioNoiseGateAttackTime.Name = "audioNoiseGateAttackTime"
        audioNoiseGateAttackTime.Size = New Size(64, 20)
        audioNoiseGateAttackTime.TabIndex = 8
        audioNoiseGateAttackTime.Text = "0"
        audioNoiseGateAttackTime.TextAlign = HorizontalAlignment.Center
        ' 
        ' audioNoiseGateThreshold
        ' 
        audioNoiseGateThreshold.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioNoiseGateThreshold.BorderStyle = BorderStyle.None
        audioNoiseGateThreshold.Font = New Font("Segoe UI", 11F)
        audioNoiseGateThreshold.ForeColor = SystemColors.ButtonFace
        audioNoiseGateThreshold.Location = New Point(105, 33)
        audioNoiseGateThreshold.Name = "audioNoiseGateThreshold"
        audioNoiseGateThreshold.Size = New Size(64, 20)
        audioNoiseGateThreshold.TabIndex = 7
        audioNoiseGateThreshold.Text = "0"
        audioNoiseGateThreshold.TextAlign = HorizontalAlignment.Center
        ' 
        ' CheckBoxaudioNoiseGateEnable
        ' 
        CheckBoxaudioNoiseGateEnable.AutoSize = True
        CheckBoxaudioNoiseGateEnable.Font = New Font("Segoe UI", 11F)
        CheckBoxaudioNoiseGateEnable.ForeColor = SystemColors.ButtonFace
        CheckBoxaudioNoiseGateEnable.Location = New Point(7, 4)
        CheckBoxaudioNoiseGateEnable.Name = "CheckBoxaudioNoiseGateEnable"
        CheckBoxaudioNoiseGateEnable.Size = New Size(59, 24)
        CheckBoxaudioNoiseGateEnable.TabIndex = 6
        CheckBoxaudioNoiseGateEnable.Text = "Gate"
        CheckBoxaudioNoiseGateEnable.TextAlign = ContentAlignment.MiddleRight
        CheckBoxaudioNoiseGateEnable.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 11F)
        Label1.ForeColor = SystemColors.ButtonFace
        Label1.Location = New Point(4, 123)
        Label1.Name = "Label1"
        Label1.Size = New Size(97, 20)
        Label1.TabIndex = 14
        Label1.Text = "Release Time"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Segoe UI", 11F)
        Label4.ForeColor = SystemColors.ButtonFace
        Label4.Location = New Point(3, 93)
        Label4.Name = "Label4"
        Label4.Size = New Size(79, 20)
        Label4.TabIndex = 13
        Label4.Text = "Hold Time"
        ' 
        ' audioNoiseGateReleaseTime
        ' 
        audioNoiseGateReleaseTime.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioNoiseGateReleaseTime.BorderStyle = BorderStyle.None
        audioNoiseGateReleaseTime.Font = New Font("Segoe UI", 11F)
        audioNoiseGateReleaseTime.ForeColor = SystemColors.ButtonFace
        audioNoiseGateReleaseTime.Location = New Point(105, 124)
        audioNoiseGateReleaseTime.Name = "audioNoiseGateReleaseTime"
        audioNoiseGateReleaseTime.Size = New Size(64, 20)
        audioNoiseGateReleaseTime.TabIndex = 12
        audioNoiseGateReleaseTime.Text = "0"
        audioNoiseGateReleaseTime.TextAlign = HorizontalAlignment.Center
        ' 
        ' audioNoiseGateHoldTime
        ' 
        audioNoiseGateHoldTime.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioNoiseGateHoldTime.BorderStyle = BorderStyle.None
        audioNoiseGateHoldTime.Font = New Font("Segoe UI", 11F)
        audioNoiseGateHoldTime.ForeColor = SystemColors.ButtonFace
        audioNoiseGateHoldTime.Location = New Point(105, 94)
        audioNoiseGateHoldTime.Name = "audioNoiseGateHoldTime"
        audioNoiseGateHoldTime.Size = New Size(64, 20)
        audioNoiseGateHoldTime.TabIndex = 11
        audioNoiseGateHoldTime.Text = "0"
        audioNoiseGateHoldTime.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Segoe UI", 11F)
        Label5.ForeColor = SystemColors.ButtonFace
        Label5.Location = New Point(4, 153)
        Label5.Name = "Label5"
        Label5.Size = New Size(51, 20)
        Label5.TabIndex = 16
        Label5.Text = "Range"
        ' 
        ' audioNoiseGateRange
        ' 
        audioNoiseGateRange.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioNoiseGateRange.BorderStyle = BorderStyle.None
        audioNoiseGateRange.Font = New Font("Segoe UI", 11F)
        audioNoiseGateRange.ForeColor = SystemColors.ButtonFace
        audioNoiseGateRange.Location = New Point(105, 154)
        audioNoiseGateRange.Name = "audioNoiseGateRange"
        audioNoiseGateRange.Size = New Size(64, 20)
        audioNoiseGateRange.TabIndex = 15
        audioNoiseGateRange.Text = "0"
        audioNoiseGateRange.TextAlign = HorizontalAlignment.Center
        ' 
        ' GateControl
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Controls.Add(Label5)
        Controls.Add(audioNoiseGateRange)
        Controls.Add(Label1)
        Controls.Add(Label4)
        Controls.Add(audioNoiseGateReleaseTime)
        Controls.Add(audioNoiseGateHoldTime)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(audioNoiseGateAttackTime)
        Controls.Add(audioNoiseGateThreshold)
        Controls.Add(CheckBoxaudioNoiseGateEnable)
        Name = "GateControl"
        Size = New Size(175, 181)
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents audioNoiseGateAttackTime As TextBox
    Friend WithEvents audioNoiseGateThreshold As TextBox
    Friend WithEvents CheckBoxaudioNoiseGateEnable As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents audioNoiseGateReleaseTime As TextBox
    Friend WithEvents audioNoiseGateHoldTime As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents audioNoiseGateRange As TextBox
End Class
