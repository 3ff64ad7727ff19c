<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NewFirmware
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxSuperSource = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxStill2Y = New System.Windows.Forms.TextBox()
        Me.TextBoxStill2X = New System.Windows.Forms.TextBox()
        Me.TextBoxStill1Y = New System.Windows.Forms.TextBox()
        Me.TextBoxStill1X = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ProgramAudioControl0 = New Gostream_vezerles.ProgramAudioControl()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CompressorControl6 = New Gostream_vezerles.CompressorControl()
        Me.CompressorControl5 = New Gostream_vezerles.CompressorControl()
        Me.CompressorControl4 = New Gostream_vezerles.CompressorControl()
        Me.CompressorControl3 = New Gostream_vezerles.CompressorControl()
        Me.CompressorControl2 = New Gostream_vezerles.CompressorControl()
        Me.CompressorControl1 = New Gostream_vezerles.CompressorControl()
        Me.CompressorControl0 = New Gostream_vezerles.CompressorControl()
        Me.GateControl6 = New Gostream_vezerles.GateControl()
        Me.GateControl5 = New Gostream_vezerles.GateControl()
        Me.GateControl4 = New Gostream_vezerles.GateControl()
        Me.GateControl3 = New Gostream_vezerles.GateControl()
        Me.GateControl2 = New Gostream_vezerles.GateControl()
        Me.GateControl1 = New Gostream_vezerles.GateControl()
        Me.GateControl0 = New Gostream_vezerles.GateControl()
        Me.HpfControl6 = New Gostream_vezerles.HPFControl()
        Me.HpfControl5 = New Gostream_vezerles.HPFControl()
        Me.HpfControl4 = New Gostream_vezerles.HPFControl()
        Me.HpfControl3 = New Gostream_vezerles.HPFControl()
        Me.HpfControl2 = New Gostream_vezerles.HPFControl()
        Me.HpfControl1 = New Gostream_vezerles.HPFControl()
        Me.HpfControl0 = New Gostream_vezerles.HPFControl()
        Me.ComboBoxaudioMixer = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.AutoSwitching0 = New Gostream_vezerles.AutoSwitching()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBoxSuperSource)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox1.Location = New System.Drawing.Point(12, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 64)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "  SuperSource  "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(11, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Style"
        '
        'ComboBoxSuperSource
        '
        Me.ComboBoxSuperSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ComboBoxSuperSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxSuperSource.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ComboBoxSuperSource.FormattingEnabled = True
        Me.ComboBoxSuperSource.Items.AddRange(New Object() {"Zoom out", "Crop-Zoom out", "Zoom out-Crop", "Crop", "Crop-Zoom out 1:2", "Zoom out-Crop 2:1"})
        Me.ComboBoxSuperSource.Location = New System.Drawing.Point(58, 25)
        Me.ComboBoxSuperSource.Name = "ComboBoxSuperSource"
        Me.ComboBoxSuperSource.Size = New System.Drawing.Size(158, 23)
        Me.ComboBoxSuperSource.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxStill2Y)
        Me.GroupBox2.Controls.Add(Me.TextBoxStill2X)
        Me.GroupBox2.Controls.Add(Me.TextBoxStill1Y)
        Me.GroupBox2.Controls.Add(Me.TextBoxStill1X)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox2.Location = New System.Drawing.Point(407, 41)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(353, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "  Still position  "
        '
        'TextBoxStill2Y
        '
        Me.TextBoxStill2Y.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.TextBoxStill2Y.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxStill2Y.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TextBoxStill2Y.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBoxStill2Y.Location = New System.Drawing.Point(291, 27)
        Me.TextBoxStill2Y.Name = "TextBoxStill2Y"
        Me.TextBoxStill2Y.Size = New System.Drawing.Size(45, 20)
        Me.TextBoxStill2Y.TabIndex = 6
        Me.TextBoxStill2Y.Text = "0"
        Me.TextBoxStill2Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxStill2X
        '
        Me.TextBoxStill2X.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.TextBoxStill2X.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxStill2X.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TextBoxStill2X.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBoxStill2X.Location = New System.Drawing.Point(225, 27)
        Me.TextBoxStill2X.Name = "TextBoxStill2X"
        Me.TextBoxStill2X.Size = New System.Drawing.Size(45, 20)
        Me.TextBoxStill2X.TabIndex = 5
        Me.TextBoxStill2X.Text = "0"
        Me.TextBoxStill2X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxStill1Y
        '
        Me.TextBoxStill1Y.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.TextBoxStill1Y.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxStill1Y.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TextBoxStill1Y.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBoxStill1Y.Location = New System.Drawing.Point(122, 27)
        Me.TextBoxStill1Y.Name = "TextBoxStill1Y"
        Me.TextBoxStill1Y.Size = New System.Drawing.Size(45, 20)
        Me.TextBoxStill1Y.TabIndex = 4
        Me.TextBoxStill1Y.Text = "0"
        Me.TextBoxStill1Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxStill1X
        '
        Me.TextBoxStill1X.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.TextBoxStill1X.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxStill1X.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TextBoxStill1X.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBoxStill1X.Location = New System.Drawing.Point(57, 27)
        Me.TextBoxStill1X.Name = "TextBoxStill1X"
        Me.TextBoxStill1X.Size = New System.Drawing.Size(45, 20)
        Me.TextBoxStill1X.TabIndex = 3
        Me.TextBoxStill1X.Text = "0"
        Me.TextBoxStill1X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(180, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Still2               x"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(11, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Still1               x"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ProgramAudioControl0)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.CompressorControl6)
        Me.GroupBox3.Controls.Add(Me.CompressorControl5)
        Me.GroupBox3.Controls.Add(Me.CompressorControl4)
        Me.GroupBox3.Controls.Add(Me.CompressorControl3)
        Me.GroupBox3.Controls.Add(Me.CompressorControl2)
        Me.GroupBox3.Controls.Add(Me.CompressorControl1)
        Me.GroupBox3.Controls.Add(Me.CompressorControl0)
        Me.GroupBox3.Controls.Add(Me.GateControl6)
        Me.GroupBox3.Controls.Add(Me.GateControl5)
        Me.GroupBox3.Controls.Add(Me.GateControl4)
        Me.GroupBox3.Controls.Add(Me.GateControl3)
        Me.GroupBox3.Controls.Add(Me.GateControl2)
        Me.GroupBox3.Controls.Add(Me.GateControl1)
        Me.GroupBox3.Controls.Add(Me.GateControl0)
        Me.GroupBox3.Controls.Add(Me.HpfControl6)
        Me.GroupBox3.Controls.Add(Me.HpfControl5)
        Me.GroupBox3.Controls.Add(Me.HpfControl4)
        Me.GroupBox3.Controls.Add(Me.HpfControl3)
        Me.GroupBox3.Controls.Add(Me.HpfControl2)
        Me.GroupBox3.Controls.Add(Me.HpfControl1)
        Me.GroupBox3.Controls.Add(Me.HpfControl0)
        Me.GroupBox3.Controls.Add(Me.ComboBoxaudioMixer)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox3.Location = New System.Drawing.Point(12, 115)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(748, 244)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "  Audio mixer  "
        '
        'ProgramAudioControl0
        '
        Me.ProgramAudioControl0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ProgramAudioControl0.Location = New System.Drawing.Point(563, 57)
        Me.ProgramAudioControl0.Name = "ProgramAudioControl0"
        Me.ProgramAudioControl0.Size = New System.Drawing.Size(179, 183)
        Me.ProgramAudioControl0.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label5.Location = New System.Drawing.Point(567, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 20)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "PGM"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(555, 70)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(2, 160)
        Me.Panel3.TabIndex = 29
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(364, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 160)
        Me.Panel2.TabIndex = 28
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(174, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(2, 160)
        Me.Panel1.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label4.Location = New System.Drawing.Point(11, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 20)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Audio channel"
        '
        'CompressorControl6
        '
        Me.CompressorControl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CompressorControl6.Location = New System.Drawing.Point(372, 56)
        Me.CompressorControl6.Name = "CompressorControl6"
        Me.CompressorControl6.Size = New System.Drawing.Size(175, 181)
        Me.CompressorControl6.TabIndex = 25
        '
        'CompressorControl5
        '
        Me.CompressorControl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CompressorControl5.Location = New System.Drawing.Point(372, 56)
        Me.CompressorControl5.Name = "CompressorControl5"
        Me.CompressorControl5.Size = New System.Drawing.Size(175, 181)
        Me.CompressorControl5.TabIndex = 24
        '
        'CompressorControl4
        '
        Me.CompressorControl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CompressorControl4.Location = New System.Drawing.Point(372, 56)
        Me.CompressorControl4.Name = "CompressorControl4"
        Me.CompressorControl4.Size = New System.Drawing.Size(175, 181)
        Me.CompressorControl4.TabIndex = 23
        '
        'CompressorControl3
        '
        Me.CompressorControl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CompressorControl3.Location = New System.Drawing.Point(372, 56)
        Me.CompressorControl3.Name = "CompressorControl3"
        Me.CompressorControl3.Size = New System.Drawing.Size(175, 181)
        Me.CompressorControl3.TabIndex = 22
        '
        'CompressorControl2
        '
        Me.CompressorControl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CompressorControl2.Location = New System.Drawing.Point(372, 56)
        Me.CompressorControl2.Name = "CompressorControl2"
        Me.CompressorControl2.Size = New System.Drawing.Size(175, 181)
        Me.CompressorControl2.TabIndex = 21
        '
        'CompressorControl1
        '
        Me.CompressorControl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CompressorControl1.Location = New System.Drawing.Point(372, 56)
        Me.CompressorControl1.Name = "CompressorControl1"
        Me.CompressorControl1.Size = New System.Drawing.Size(175, 181)
        Me.CompressorControl1.TabIndex = 20
        '
        'CompressorControl0
        '
        Me.CompressorControl0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CompressorControl0.Location = New System.Drawing.Point(372, 56)
        Me.CompressorControl0.Name = "CompressorControl0"
        Me.CompressorControl0.Size = New System.Drawing.Size(175, 181)
        Me.CompressorControl0.TabIndex = 19
        '
        'GateControl6
        '
        Me.GateControl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GateControl6.Location = New System.Drawing.Point(182, 56)
        Me.GateControl6.Name = "GateControl6"
        Me.GateControl6.Size = New System.Drawing.Size(175, 181)
        Me.GateControl6.TabIndex = 26
        '
        'GateControl5
        '
        Me.GateControl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GateControl5.Location = New System.Drawing.Point(182, 56)
        Me.GateControl5.Name = "GateControl5"
        Me.GateControl5.Size = New System.Drawing.Size(175, 181)
        Me.GateControl5.TabIndex = 18
        '
        'GateControl4
        '
        Me.GateControl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GateControl4.Location = New System.Drawing.Point(182, 56)
        Me.GateControl4.Name = "GateControl4"
        Me.GateControl4.Size = New System.Drawing.Size(175, 181)
        Me.GateControl4.TabIndex = 17
        '
        'GateControl3
        '
        Me.GateControl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GateControl3.Location = New System.Drawing.Point(182, 56)
        Me.GateControl3.Name = "GateControl3"
        Me.GateControl3.Size = New System.Drawing.Size(175, 181)
        Me.GateControl3.TabIndex = 16
        '
        'GateControl2
        '
        Me.GateControl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GateControl2.Location = New System.Drawing.Point(182, 56)
        Me.GateControl2.Name = "GateControl2"
        Me.GateControl2.Size = New System.Drawing.Size(175, 181)
        Me.GateControl2.TabIndex = 15
        '
        'GateControl1
        '
        Me.GateControl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GateControl1.Location = New System.Drawing.Point(182, 56)
        Me.GateControl1.Name = "GateControl1"
        Me.GateControl1.Size = New System.Drawing.Size(175, 181)
        Me.GateControl1.TabIndex = 14
        '
        'GateControl0
        '
        Me.GateControl0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GateControl0.Location = New System.Drawing.Point(182, 56)
        Me.GateControl0.Name = "GateControl0"
        Me.GateControl0.Size = New System.Drawing.Size(175, 181)
        Me.GateControl0.TabIndex = 13
        '
        'HpfControl6
        '
        Me.HpfControl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HpfControl6.Location = New System.Drawing.Point(8, 56)
        Me.HpfControl6.Name = "HpfControl6"
        Me.HpfControl6.Size = New System.Drawing.Size(168, 106)
        Me.HpfControl6.TabIndex = 12
        '
        'HpfControl5
        '
        Me.HpfControl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HpfControl5.Location = New System.Drawing.Point(8, 56)
        Me.HpfControl5.Name = "HpfControl5"
        Me.HpfControl5.Size = New System.Drawing.Size(168, 106)
        Me.HpfControl5.TabIndex = 11
        '
        'HpfControl4
        '
        Me.HpfControl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HpfControl4.Location = New System.Drawing.Point(8, 56)
        Me.HpfControl4.Name = "HpfControl4"
        Me.HpfControl4.Size = New System.Drawing.Size(168, 106)
        Me.HpfControl4.TabIndex = 10
        '
        'HpfControl3
        '
        Me.HpfControl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HpfControl3.Location = New System.Drawing.Point(8, 56)
        Me.HpfControl3.Name = "HpfControl3"
        Me.HpfControl3.Size = New System.Drawing.Size(168, 106)
        Me.HpfControl3.TabIndex = 9
        '
        'HpfControl2
        '
        Me.HpfControl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HpfControl2.Location = New System.Drawing.Point(8, 56)
        Me.HpfControl2.Name = "HpfControl2"
        Me.HpfControl2.Size = New System.Drawing.Size(168, 106)
        Me.HpfControl2.TabIndex = 8
        '
        'HpfControl1
        '
        Me.HpfControl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HpfControl1.Location = New System.Drawing.Point(8, 56)
        Me.HpfControl1.Name = "HpfControl1"
        Me.HpfControl1.Size = New System.Drawing.Size(168, 106)
        Me.HpfControl1.TabIndex = 7
        '
        'HpfControl0
        '
        Me.HpfControl0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HpfControl0.Location = New System.Drawing.Point(8, 56)
        Me.HpfControl0.Name = "HpfControl0"
        Me.HpfControl0.Size = New System.Drawing.Size(168, 106)
        Me.HpfControl0.TabIndex = 6
        '
        'ComboBoxaudioMixer
        '
        Me.ComboBoxaudioMixer.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ComboBoxaudioMixer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxaudioMixer.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ComboBoxaudioMixer.FormattingEnabled = True
        Me.ComboBoxaudioMixer.Items.AddRange(New Object() {"Mic1", "Mic2", "In1", "In2", "In3", "In4", "Aux"})
        Me.ComboBoxaudioMixer.Location = New System.Drawing.Point(121, 27)
        Me.ComboBoxaudioMixer.Name = "ComboBoxaudioMixer"
        Me.ComboBoxaudioMixer.Size = New System.Drawing.Size(436, 23)
        Me.ComboBoxaudioMixer.TabIndex = 5
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.AutoSwitching0)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox4.Location = New System.Drawing.Point(12, 368)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(748, 273)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "  Auto switching  "
        '
        'AutoSwitching0
        '
        Me.AutoSwitching0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AutoSwitching0.Location = New System.Drawing.Point(7, 22)
        Me.AutoSwitching0.Name = "AutoSwitching0"
        Me.AutoSwitching0.Size = New System.Drawing.Size(703, 233)
        Me.AutoSwitching0.TabIndex = 0
        '
        'NewFirmware
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(772, 655)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "NewFirmware"
        Me.Text = "NewFirmware"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ComboBoxSuperSource As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TextBoxStill1Y As TextBox
    Friend WithEvents TextBoxStill1X As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxStill2Y As TextBox
    Friend WithEvents TextBoxStill2X As TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ComboBoxaudioMixer As ComboBox
    Friend WithEvents HpfControl1 As HPFControl
    Friend WithEvents HpfControl0 As HPFControl
    Friend WithEvents HpfControl6 As HPFControl
    Friend WithEvents HpfControl5 As HPFControl
    Friend WithEvents HpfControl4 As HPFControl
    Friend WithEvents HpfControl3 As HPFControl
    Friend WithEvents HpfControl2 As HPFControl
    Friend WithEvents GateControl5 As GateControl
    Friend WithEvents GateControl4 As GateControl
    Friend WithEvents GateControl3 As GateControl
    Friend WithEvents GateControl2 As GateControl
    Friend WithEvents GateControl1 As GateControl
    Friend WithEvents GateControl0 As GateControl
    Friend WithEvents CompressorControl0 As CompressorControl
    Friend WithEvents CompressorControl4 As CompressorControl
    Friend WithEvents CompressorControl3 As CompressorControl
    Friend WithEvents CompressorControl2 As CompressorControl
    Friend WithEvents CompressorControl1 As CompressorControl
    Friend WithEvents CompressorControl6 As CompressorControl
    Friend WithEvents CompressorControl5 As CompressorControl
    Friend WithEvents GateControl6 As GateControl
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ProgramAudioControl0 As ProgramAudioControl
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents AutoSwitching0 As AutoSwitching
End Class
