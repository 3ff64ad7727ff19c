<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoSwitching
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.autoSwitchingAudioThreshold0 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxautoSwitchingEnable = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.autoSwitchingAudioThreshold1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxautoSwitchingVideoMapping0 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxautoSwitchingVideoMapping1 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxautoSwitchingVideoMapping2 = New System.Windows.Forms.ComboBox()
        Me.autoSwitchingVideoMapping3 = New System.Windows.Forms.ComboBox()
        Me.autoSwitchingVideoMapping4 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBoxautoSwitchingAudioSource0 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxautoSwitchingAudioSource1 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label4.Location = New System.Drawing.Point(3, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 20)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Threshold"
        '
        'autoSwitchingAudioThreshold0
        '
        Me.autoSwitchingAudioThreshold0.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.autoSwitchingAudioThreshold0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.autoSwitchingAudioThreshold0.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.autoSwitchingAudioThreshold0.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.autoSwitchingAudioThreshold0.Location = New System.Drawing.Point(105, 107)
        Me.autoSwitchingAudioThreshold0.Name = "autoSwitchingAudioThreshold0"
        Me.autoSwitchingAudioThreshold0.Size = New System.Drawing.Size(64, 20)
        Me.autoSwitchingAudioThreshold0.TabIndex = 42
        Me.autoSwitchingAudioThreshold0.Text = "0"
        Me.autoSwitchingAudioThreshold0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label2.Location = New System.Drawing.Point(3, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 20)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Audio Source"
        '
        'CheckBoxautoSwitchingEnable
        '
        Me.CheckBoxautoSwitchingEnable.AutoSize = True
        Me.CheckBoxautoSwitchingEnable.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.CheckBoxautoSwitchingEnable.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.CheckBoxautoSwitchingEnable.Location = New System.Drawing.Point(7, 3)
        Me.CheckBoxautoSwitchingEnable.Name = "CheckBoxautoSwitchingEnable"
        Me.CheckBoxautoSwitchingEnable.Size = New System.Drawing.Size(73, 24)
        Me.CheckBoxautoSwitchingEnable.TabIndex = 39
        Me.CheckBoxautoSwitchingEnable.Text = "Enable"
        Me.CheckBoxautoSwitchingEnable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxautoSwitchingEnable.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label1.Location = New System.Drawing.Point(4, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 20)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Audio A"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label3.Location = New System.Drawing.Point(215, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 20)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Audio B"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label5.Location = New System.Drawing.Point(425, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 20)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Video mapping"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label6.Location = New System.Drawing.Point(215, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 20)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Threshold"
        '
        'autoSwitchingAudioThreshold1
        '
        Me.autoSwitchingAudioThreshold1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.autoSwitchingAudioThreshold1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.autoSwitchingAudioThreshold1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.autoSwitchingAudioThreshold1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.autoSwitchingAudioThreshold1.Location = New System.Drawing.Point(317, 107)
        Me.autoSwitchingAudioThreshold1.Name = "autoSwitchingAudioThreshold1"
        Me.autoSwitchingAudioThreshold1.Size = New System.Drawing.Size(64, 20)
        Me.autoSwitchingAudioThreshold1.TabIndex = 50
        Me.autoSwitchingAudioThreshold1.Text = "0"
        Me.autoSwitchingAudioThreshold1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label7.Location = New System.Drawing.Point(215, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 20)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Audio Source"
        '
        'ComboBoxautoSwitchingVideoMapping0
        '
        Me.ComboBoxautoSwitchingVideoMapping0.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ComboBoxautoSwitchingVideoMapping0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxautoSwitchingVideoMapping0.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ComboBoxautoSwitchingVideoMapping0.FormattingEnabled = True
        Me.ComboBoxautoSwitchingVideoMapping0.Items.AddRange(New Object() {"In 1", "In 2", "In 3", "In 4", "Aux"})
        Me.ComboBoxautoSwitchingVideoMapping0.Location = New System.Drawing.Point(561, 71)
        Me.ComboBoxautoSwitchingVideoMapping0.Name = "ComboBoxautoSwitchingVideoMapping0"
        Me.ComboBoxautoSwitchingVideoMapping0.Size = New System.Drawing.Size(90, 23)
        Me.ComboBoxautoSwitchingVideoMapping0.TabIndex = 52
        '
        'ComboBoxautoSwitchingVideoMapping1
        '
        Me.ComboBoxautoSwitchingVideoMapping1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ComboBoxautoSwitchingVideoMapping1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxautoSwitchingVideoMapping1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ComboBoxautoSwitchingVideoMapping1.FormattingEnabled = True
        Me.ComboBoxautoSwitchingVideoMapping1.Items.AddRange(New Object() {"In 1", "In 2", "In 3", "In 4", "Aux"})
        Me.ComboBoxautoSwitchingVideoMapping1.Location = New System.Drawing.Point(561, 106)
        Me.ComboBoxautoSwitchingVideoMapping1.Name = "ComboBoxautoSwitchingVideoMapping1"
        Me.ComboBoxautoSwitchingVideoMapping1.Size = New System.Drawing.Size(90, 23)
        Me.ComboBoxautoSwitchingVideoMapping1.TabIndex = 53
        '
        'ComboBoxautoSwitchingVideoMapping2
        '
        Me.ComboBoxautoSwitchingVideoMapping2.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ComboBoxautoSwitchingVideoMapping2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxautoSwitchingVideoMapping2.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ComboBoxautoSwitchingVideoMapping2.FormattingEnabled = True
        Me.ComboBoxautoSwitchingVideoMapping2.Items.AddRange(New Object() {"In 1", "In 2", "In 3", "In 4", "Aux", "S/SRC"})
        Me.ComboBoxautoSwitchingVideoMapping2.Location = New System.Drawing.Point(561, 141)
        Me.ComboBoxautoSwitchingVideoMapping2.Name = "ComboBoxautoSwitchingVideoMapping2"
        Me.ComboBoxautoSwitchingVideoMapping2.Size = New System.Drawing.Size(90, 23)
        Me.ComboBoxautoSwitchingVideoMapping2.TabIndex = 54
        '
        'autoSwitchingVideoMapping3
        '
        Me.autoSwitchingVideoMapping3.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.autoSwitchingVideoMapping3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.autoSwitchingVideoMapping3.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.autoSwitchingVideoMapping3.FormattingEnabled = True
        Me.autoSwitchingVideoMapping3.Items.AddRange(New Object() {"Fast", "Normal", "Slow"})
        Me.autoSwitchingVideoMapping3.Location = New System.Drawing.Point(561, 175)
        Me.autoSwitchingVideoMapping3.Name = "autoSwitchingVideoMapping3"
        Me.autoSwitchingVideoMapping3.Size = New System.Drawing.Size(90, 23)
        Me.autoSwitchingVideoMapping3.TabIndex = 55
        '
        'autoSwitchingVideoMapping4
        '
        Me.autoSwitchingVideoMapping4.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.autoSwitchingVideoMapping4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.autoSwitchingVideoMapping4.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.autoSwitchingVideoMapping4.FormattingEnabled = True
        Me.autoSwitchingVideoMapping4.Items.AddRange(New Object() {"Low", "Balance", "High"})
        Me.autoSwitchingVideoMapping4.Location = New System.Drawing.Point(561, 209)
        Me.autoSwitchingVideoMapping4.Name = "autoSwitchingVideoMapping4"
        Me.autoSwitchingVideoMapping4.Size = New System.Drawing.Size(90, 23)
        Me.autoSwitchingVideoMapping4.TabIndex = 56
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label8.Location = New System.Drawing.Point(425, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 20)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "A Mapping"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label9.Location = New System.Drawing.Point(425, 105)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 20)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "B Mapping"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label10.Location = New System.Drawing.Point(425, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(102, 20)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "A+B Mapping"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label11.Location = New System.Drawing.Point(425, 174)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 20)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Switching Period"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label12.Location = New System.Drawing.Point(425, 208)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 20)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "AB Priority"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(208, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 190)
        Me.Panel2.TabIndex = 62
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(419, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(2, 190)
        Me.Panel1.TabIndex = 63
        '
        'ComboBoxautoSwitchingAudioSource0
        '
        Me.ComboBoxautoSwitchingAudioSource0.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ComboBoxautoSwitchingAudioSource0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxautoSwitchingAudioSource0.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ComboBoxautoSwitchingAudioSource0.FormattingEnabled = True
        Me.ComboBoxautoSwitchingAudioSource0.Items.AddRange(New Object() {"In 1", "In 2", "In 3", "In 4", "Aux", "Mic 1", "Mic 2"})
        Me.ComboBoxautoSwitchingAudioSource0.Location = New System.Drawing.Point(106, 68)
        Me.ComboBoxautoSwitchingAudioSource0.Name = "ComboBoxautoSwitchingAudioSource0"
        Me.ComboBoxautoSwitchingAudioSource0.Size = New System.Drawing.Size(90, 23)
        Me.ComboBoxautoSwitchingAudioSource0.TabIndex = 64
        '
        'ComboBoxautoSwitchingAudioSource1
        '
        Me.ComboBoxautoSwitchingAudioSource1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ComboBoxautoSwitchingAudioSource1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxautoSwitchingAudioSource1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ComboBoxautoSwitchingAudioSource1.FormattingEnabled = True
        Me.ComboBoxautoSwitchingAudioSource1.Items.AddRange(New Object() {"In 1", "In 2", "In 3", "In 4", "Aux", "Mic 1", "Mic 2"})
        Me.ComboBoxautoSwitchingAudioSource1.Location = New System.Drawing.Point(317, 70)
        Me.ComboBoxautoSwitchingAudioSource1.Name = "ComboBoxautoSwitchingAudioSource1"
        Me.ComboBoxautoSwitchingAudioSource1.Size = New System.Drawing.Size(90, 23)
        Me.ComboBoxautoSwitchingAudioSource1.TabIndex = 65
        '
        'AutoSwitching
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.ComboBoxautoSwitchingAudioSource1)
        Me.Controls.Add(Me.ComboBoxautoSwitchingAudioSource0)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.autoSwitchingVideoMapping4)
        Me.Controls.Add(Me.autoSwitchingVideoMapping3)
        Me.Controls.Add(Me.ComboBoxautoSwitchingVideoMapping2)
        Me.Controls.Add(Me.ComboBoxautoSwitchingVideoMapping1)
        Me.Controls.Add(Me.ComboBoxautoSwitchingVideoMapping0)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.autoSwitchingAudioThreshold1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.autoSwitchingAudioThreshold0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBoxautoSwitchingEnable)
        Me.Name = "AutoSwitching"
        Me.Size = New System.Drawing.Size(668, 239)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents autoSwitchingAudioThreshold0 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBoxautoSwitchingEnable As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents autoSwitchingAudioThreshold1 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ComboBoxautoSwitchingVideoMapping0 As ComboBox
    Friend WithEvents ComboBoxautoSwitchingVideoMapping1 As ComboBox
    Friend WithEvents ComboBoxautoSwitchingVideoMapping2 As ComboBox
    Friend WithEvents autoSwitchingVideoMapping3 As ComboBox
    Friend WithEvents autoSwitchingVideoMapping4 As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ComboBoxautoSwitchingAudioSource0 As ComboBox
    Friend WithEvents ComboBoxautoSwitchingAudioSource1 As ComboBox
End Class
