<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompressorControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Label5 = New Label()
        audioCompressorGain = New TextBox()
        Label1 = New Label()
        Label4 = New Label()
        audioCompressorReleaseTime = New TextBox()
        audioCompressorAttackTime = New TextBox()
        Label3 = New Label()
        Label2 = New Label()
        audioCompressorRatio = New TextBox()
        audioCompressorThreshold = New TextBox()
        CheckBoxaudioCompressorEnable = New CheckBox()
        SuspendLayout()
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Segoe UI", 11F)
        Label5.ForeColor = SystemColors.ButtonFace
        Label5.Location = New Point(4, 153)
        Label5.Name = "Label5"
        Label5.Size = New Size(39, 20)
        Label5.TabIndex = 27
        Label5.Text = "Gain"
        ' 
        ' audioCompressorGain
        ' 
        audioCompressorGain.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioCompressorGain.BorderStyle = BorderStyle.None
        audioCompressorGain.Font = New Font("Segoe UI", 11F)
        audioCompressorGain.ForeColor = SystemColors.ButtonFace
        audioCompressorGain.Location = New Point(105, 154)
        audioCompressorGain.Name = "audioCompressorGain"
        audioCompressorGain.Size = New Size(64, 20)
        audioCompressorGain.TabIndex = 26
        audioCompressorGain.Text = "0"
        audioCompressorGain.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 11F)
        Label1.ForeColor = SystemColors.ButtonFace
        Label1.Location = New Point(4, 123)
        Label1.Name = "Label1"
        Label1.Size = New Size(97, 20)
        Label1.TabIndex = 25
        Label1.Text = "Release Time"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Segoe UI", 11F)
        Label4.ForeColor = SystemColors.ButtonFace
        Label4.Location = New Point(3, 93)
        Label4.Name = "Label4"
        Label4.Size = New Size(88, 20)
        Label4.TabIndex = 24
        Label4.Text = "Attack Time"
        ' 
        ' audioCompressorReleaseTime
        ' 
        audioCompressorReleaseTime.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioCompressorReleaseTime.BorderStyle = BorderStyle.None
        audioCompressorReleaseTime.Font = New Font("Segoe UI", 11F)
        audioCompressorReleaseTime.ForeColor = SystemColors.ButtonFace
        audioCompressorReleaseTime.Location = New Point(105, 124)
        audioCompressorReleaseTime.Name = "audioCompressorReleaseTime"
        audioCompressorReleaseTime.Size = New Size(64, 20)
        audioCompressorReleaseTime.TabIndex = 23
        audioCompressorReleaseTime.Text = "0"
        audioCompressorReleaseTime.TextAlign = HorizontalAlignment.Center
        ' 
        ' audioCompressorAttackTime
        ' 
        audioCompressorAttackTime.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioCompressorAttackTime.BorderStyle = BorderStyle.None
        audioCompressorAttackTime.Font = New Font("Segoe UI", 11F)
        audioCompressorAttackTime.ForeColor = SystemColors.ButtonFace
        audioCompressorAttackTime.Location = New Point(105, 94)
        audioCompressorAttackTime.Name = "audioCompressorAttackTime"
        audioCompressorAttackTime.Size = New Size(64, 20)
        audioCompressorAttackTime.TabIndex = 22
        audioCompressorAttackTime.Text = "0"
        audioCompressorAttackTime.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Segoe UI", 11F)
        Label3.ForeColor = SystemColors.ButtonFace
        Label3.Location = New Point(4, 62)
        Label3.Name = "Label3"
        Label3.Size = New Size(44, 20)
        Label3.TabIndex = 21
        Label3.Text = "Ratio"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI", 11F)
        Label2.ForeColor = SystemColors.ButtonFace
        Label2.Location = New Point(3, 32)
        Label2.Name = "Label2"
        Label2.Size = New Size(74, 20)
        Label2.TabIndex = 20
        Label2.Text = "Threshold"
        ' 
        ' audioCompressorRatio
        ' 
        audioCompressorRatio.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioCompressorRatio.BorderStyle = BorderStyle.None
        audioCompressorRatio.Font = New Font("Segoe UI", 11F)
        audioCompressorRatio.ForeColor = SystemColors.ButtonFace
        audioCompressorRatio.Location = New Point(105, 63)
        audioCompressorRatio.Name = "audioCompressorRatio"
        audioCompressorRatio.Size = New Size(64, 20)
        audioCompressorRatio.TabIndex = 19
        audioCompressorRatio.Text = "0"
        audioCompressorRatio.TextAlign = HorizontalAlignment.Center
        ' 
        ' audioCompressorThreshold
        ' 
        audioCompressorThreshold.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        audioCompressorThreshold.BorderStyle = BorderStyle.None
        audioCompressorThreshold.Font = New Font("Segoe UI", 11F)
        audioCompressorThreshold.ForeColor = SystemColors.ButtonFace
        audioCompressorThreshold.Location = New Point(105, 33)
        audioCompressorThreshold.Name = "audioCompressorThreshold"
        audioCompressorThreshold.Size = New Size(64, 20)
        audioCompressorThreshold.TabIndex = 18
        audioCompressorThreshold.Text = "0"
        audioCompressorThreshold.TextAlign = HorizontalAlignment.Center
        ' 
        ' CheckBoxaudioCompressorEnable
        ' 
        CheckBoxaudioCompressorEnable.AutoSize = True
        CheckBoxaudioCompressorEnable.Font = New Font("Segoe UI", 11F)
        CheckBoxaudioCompressorEnable.ForeColor = SystemColors.ButtonFace
        CheckBoxaudioCompressorEnable.Location = New Point(7, 4)
        CheckBoxaudioCompressorEnable.Name = "CheckBoxaudioCompressorEnable"
        CheckBoxaudioCompressorEnable.Size = New Size(107, 24)
        CheckBoxaudioCompressorEnable.TabIndex = 17
        CheckBoxaudioCompressorEnable.Text = "Compressor"
        CheckBoxaudioCompressorEnable.TextAlign = ContentAlignment.MiddleRight
        CheckBoxaudioCompressorEnable.UseVisualStyleBackColor = True
        ' 
        ' CompressorControl
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Controls.Add(Label5)
        Controls.Add(audioCompressorGain)
        Controls.Add(Label1)
        Controls.Add(Label4)
        Controls.Add(audioCompressorReleaseTime)
        Controls.Add(audioCompressorAttackTime)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(audioCompressorRatio)
        Controls.Add(audioCompressorThreshold)
        Controls.Add(CheckBoxaudioCompressorEnable)
        Name = "CompressorControl"
        Size = New Size(175, 181)
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label5 As Label
    Friend WithEvents audioCompressorGain As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents audioCompressorReleaseTime As TextBox
    Friend WithEvents audioCompressorAttackTime As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents audioCompressorRatio As TextBox
    Friend WithEvents audioCompressorThreshold As TextBox
    Friend WithEvents CheckBoxaudioCompressorEnable As CheckBox

End Class
