<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ProgramAudioControl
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
        Label5 = New Label()
        audioLimiterGain = New TextBox()
        Label1 = New Label()
        Label4 = New Label()
        audioLimiterReleaseTime = New TextBox()
        audioLimiterAttackTime = New TextBox()
        Label2 = New Label()
        audioLimiterThreshold = New TextBox()
        CheckBoxaudioLimiterEnable = New CheckBox()
        SuspendLayout()
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Segoe UI", 11F)
        Label5.ForeColor = SystemColors.ButtonFace
        Label5.Location = New Point(5, 120)
        Label5.Name = "Label5"
        Label5.Size = New Size(39, 20)
        Label5.TabIndex = 38
        Label5.Text = "Gain"
        ' 
        ' audioLimiterGain
        ' 
        audioLimiterGain.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioLimiterGain.BorderStyle = BorderStyle.None
        audioLimiterGain.Font = New Font("Segoe UI", 11F)
        audioLimiterGain.ForeColor = SystemColors.ButtonFace
        audioLimiterGain.Location = New Point(106, 121)
        audioLimiterGain.Name = "audioLimiterGain"
        audioLimiterGain.Size = New Size(64, 20)
        audioLimiterGain.TabIndex = 37
        audioLimiterGain.Text = "0"
        audioLimiterGain.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 11F)
        Label1.ForeColor = SystemColors.ButtonFace
        Label1.Location = New Point(5, 90)
        Label1.Name = "Label1"
        Label1.Size = New Size(97, 20)
        Label1.TabIndex = 36
        Label1.Text = "Release Time"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Segoe UI", 11F)
        Label4.ForeColor = SystemColors.ButtonFace
        Label4.Location = New Point(4, 60)
        Label4.Name = "Label4"
        Label4.Size = New Size(88, 20)
        Label4.TabIndex = 35
        Label4.Text = "Attack Time"
        ' 
        ' audioLimiterReleaseTime
        ' 
        audioLimiterReleaseTime.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioLimiterReleaseTime.BorderStyle = BorderStyle.None
        audioLimiterReleaseTime.Font = New Font("Segoe UI", 11F)
        audioLimiterReleaseTime.ForeColor = SystemColors.ButtonFace
        audioLimiterReleaseTime.Location = New Point(106, 91)
        audioLimiterReleaseTime.Name = "audioLimiterReleaseTime"
        audioLimiterReleaseTime.Size = New Size(64, 20)
        audioLimiterReleaseTime.TabIndex = 34
        audioLimiterReleaseTime.Text = "0"
        audioLimiterReleaseTime.TextAlign = HorizontalAlignment.Center
        ' 
        ' audioLimiterAttackTime
        ' 
        audioLimiterAttackTime.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioLimiterAttackTime.BorderStyle = BorderStyle.None
        audioLimiterAttackTime.Font = New Font("Segoe UI", 11F)
        audioLimiterAttackTime.ForeColor = SystemColors.ButtonFace
        audioLimiterAttackTime.Location = New Point(106, 61)
        audioLimiterAttackTime.Name = "audioLimiterAttackTime"
        audioLimiterAttackTime.Size = New Size(64, 20)
        audioLimiterAttackTime.TabIndex = 33
        audioLimiterAttackTime.Text = "0"
        audioLimiterAttackTime.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI", 11F)
        Label2.ForeColor = SystemColors.ButtonFace
        Label2.Location = New Point(4, 31)
        Label2.Name = "Label2"
        Label2.Size = New Size(74, 20)
        Label2.TabIndex = 31
        Label2.Text = "Threshold"
        ' 
        ' audioLimiterThreshold
        ' 
        audioLimiterThreshold.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioLimiterThreshold.BorderStyle = BorderStyle.None
        audioLimiterThreshold.Font = New Font("Segoe UI", 11F)
        audioLimiterThreshold.ForeColor = SystemColors.ButtonFace
        audioLimiterThreshold.Location = New Point(106, 32)
        audioLimiterThreshold.Name = "audioLimiterThreshold"
        audioLimiterThreshold.Size = New Size(64, 20)
        audioLimiterThreshold.TabIndex = 29
        audioLimiterThreshold.Text = "0"
        audioLimiterThreshold.TextAlign = HorizontalAlignment.Center
        ' 
        ' CheckBoxaudioLimiterEnable
        ' 
        CheckBoxaudioLimiterEnable.AutoSize = True
        CheckBoxaudioLimiterEnable.Font = New Font("Segoe UI", 11F)
        CheckBoxaudioLimiterEnable.ForeColor = SystemColors.ButtonFace
        CheckBoxaudioLimiterEnable.Location = New Point(8, 3)
        CheckBoxaudioLimiterEnable.Name = "CheckBoxaudioLimiterEnable"
        CheckBoxaudioLimiterEnable.Size = New Size(74, 24)
        CheckBoxaudioLimiterEnable.TabIndex = 28
        CheckBoxaudioLimiterEnable.Text = "Limiter"
        CheckBoxaudioLimiterEnable.TextAlign = ContentAlignment.MiddleRight
        CheckBoxaudioLimiterEnable.UseVisualStyleBackColor = True
        ' 
        ' ProgramAudioControl
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Controls.Add(Label5)
        Controls.Add(audioLimiterGain)
        Controls.Add(Label1)
        Controls.Add(Label4)
        Controls.Add(audioLimiterReleaseTime)
        Controls.Add(audioLimiterAttackTime)
        Controls.Add(Label2)
        Controls.Add(audioLimiterThreshold)
        Controls.Add(CheckBoxaudioLimiterEnable)
        Name = "ProgramAudioControl"
        Size = New Size(175, 181)
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label5 As Label
    Friend WithEvents audioLimiterGain As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents audioLimiterReleaseTime As TextBox
    Friend WithEvents audioLimiterAttackTime As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents audioLimiterThreshold As TextBox
    Friend WithEvents CheckBoxaudioLimiterEnable As CheckBox
End Class
