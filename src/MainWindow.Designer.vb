Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        txtOutput = New TextBox()
        TextBoxIP = New TextBox()
        ButtonpgmIndex0 = New Button()
        ButtonpgmIndex1 = New Button()
        ButtonpgmIndex2 = New Button()
        ButtonpgmIndex3 = New Button()
        ButtonpvwIndex3 = New Button()
        ButtonpvwIndex2 = New Button()
        ButtonpvwIndex1 = New Button()
        ButtonpvwIndex0 = New Button()
        ButtonpvwIndex4 = New Button()
        ButtonpgmIndex4 = New Button()
        ButtonpvwIndex5 = New Button()
        ButtonpgmIndex5 = New Button()
        ButtonpvwIndex6 = New Button()
        ButtonpgmIndex6 = New Button()
        ButtonpvwIndex7 = New Button()
        ButtonpgmIndex7 = New Button()
        GroupBox1 = New GroupBox()
        LabelInterval = New Label()
        AutoCutButton = New Button()
        AutoCutRandomButton = New Button()
        AutoCutIntervalTextbox = New TextBox()
        AutoCutIntervalTextbox2 = New TextBox()
        AutoCutIntervalTextbox3 = New TextBox()
        AutoCutCheckBox0 = New CheckBox()
        AutoCutCheckBox1 = New CheckBox()
        AutoCutCheckBox2 = New CheckBox()
        AutoCutCheckBox3 = New CheckBox()
        AutoCutCheckBox4 = New CheckBox()
        AutoCutCheckBox5 = New CheckBox()
        AutoCutCheckBox6 = New CheckBox()
        AutoCutCheckBox7 = New CheckBox()
        RadioButtonIntervalFix = New RadioButton()
        RadioButtonIntervalRandom = New RadioButton()
        Label1 = New Label()
        Label2 = New Label()
        ConnectButton = New Button()
        HidenTXT = New TextBox()
        ButtonpvwIndex_Get = New Button()
        JSONSendTest = New Button()
        ButtonFTPDownload = New Button()
        LabelServer = New Label()
        ButtonMacros = New Button()
        chkAlwaysOnTop = New CheckBox()
        ButtonDevice = New Button()
        ButtonNewFirmware = New Button()
        GroupBox1.SuspendLayout()
        SuspendLayout()
        ' 
        ' txtOutput
        ' 
        txtOutput.BackColor = Color.Black
        txtOutput.BorderStyle = BorderStyle.None
        txtOutput.Font = New Font("Segoe UI", 9F)
        txtOutput.ForeColor = Color.LimeGreen
        txtOutput.Location = New Point(12, 413)
        txtOutput.Multiline = True
        txtOutput.Name = "txtOutput"
        txtOutput.ReadOnly = True
        txtOutput.ScrollBars = ScrollBars.Vertical
        txtOutput.Size = New Size(516, 90)
        txtOutput.TabIndex = 1
        ' 
        ' TextBoxIP
        ' 
        TextBoxIP.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        TextBoxIP.BorderStyle = BorderStyle.None
        TextBoxIP.Font = New Font("Segoe UI", 12F)
        TextBoxIP.ForeColor = SystemColors.ButtonFace
        TextBoxIP.Location = New Point(125, 47)
        TextBoxIP.MaximumSize = New Size(434, 25)
        TextBoxIP.MinimumSize = New Size(150, 25)
        TextBoxIP.Name = "TextBoxIP"
        TextBoxIP.Size = New Size(150, 25)
        TextBoxIP.TabIndex = 2
        TextBoxIP.Text = "192.168.0.12"
        TextBoxIP.TextAlign = HorizontalAlignment.Center
        ' 
        ' ButtonpgmIndex0
        ' 
        ButtonpgmIndex0.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpgmIndex0.BackgroundImage = My.Resources.Resources.button_alap
        ButtonpgmIndex0.FlatAppearance.BorderSize = 0
        ButtonpgmIndex0.FlatStyle = FlatStyle.Flat
        ButtonpgmIndex0.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpgmIndex0.ForeColor = SystemColors.ButtonFace
        ButtonpgmIndex0.Location = New Point(12, 86)
        ButtonpgmIndex0.Name = "ButtonpgmIndex0"
        ButtonpgmIndex0.Size = New Size(60, 35)
        ButtonpgmIndex0.TabIndex = 3
        ButtonpgmIndex0.Text = "1"
        ButtonpgmIndex0.UseVisualStyleBackColor = False
        ' 
        ' ButtonpgmIndex1
        ' 
        ButtonpgmIndex1.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpgmIndex1.BackgroundImage = CType(resources.GetObject("ButtonpgmIndex1.BackgroundImage"), Image)
        ButtonpgmIndex1.FlatAppearance.BorderSize = 0
        ButtonpgmIndex1.FlatStyle = FlatStyle.Flat
        ButtonpgmIndex1.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpgmIndex1.ForeColor = SystemColors.ButtonFace
        ButtonpgmIndex1.Location = New Point(77, 86)
        ButtonpgmIndex1.Name = "ButtonpgmIndex1"
        ButtonpgmIndex1.Size = New Size(60, 35)
        ButtonpgmIndex1.TabIndex = 4
        ButtonpgmIndex1.Text = "2"
        ButtonpgmIndex1.UseVisualStyleBackColor = False
        ' 
        ' ButtonpgmIndex2
        ' 
        ButtonpgmIndex2.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpgmIndex2.BackgroundImage = CType(resources.GetObject("ButtonpgmIndex2.BackgroundImage"), Image)
        ButtonpgmIndex2.FlatAppearance.BorderSize = 0
        ButtonpgmIndex2.FlatStyle = FlatStyle.Flat
        ButtonpgmIndex2.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpgmIndex2.ForeColor = SystemColors.ButtonFace
        ButtonpgmIndex2.Location = New Point(142, 86)
        ButtonpgmIndex2.Name = "ButtonpgmIndex2"
        ButtonpgmIndex2.Size = New Size(60, 35)
        ButtonpgmIndex2.TabIndex = 5
        ButtonpgmIndex2.Text = "3"
        ButtonpgmIndex2.UseVisualStyleBackColor = False
        ' 
        ' ButtonpgmIndex3
        ' 
        ButtonpgmIndex3.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpgmIndex3.BackgroundImage = CType(resources.GetObject("ButtonpgmIndex3.BackgroundImage"), Image)
        ButtonpgmIndex3.FlatAppearance.BorderSize = 0
        ButtonpgmIndex3.FlatStyle = FlatStyle.Flat
        ButtonpgmIndex3.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpgmIndex3.ForeColor = SystemColors.ButtonFace
        ButtonpgmIndex3.Location = New Point(207, 86)
        ButtonpgmIndex3.Name = "ButtonpgmIndex3"
        ButtonpgmIndex3.Size = New Size(60, 35)
        ButtonpgmIndex3.TabIndex = 6
        ButtonpgmIndex3.Text = "4"
        ButtonpgmIndex3.UseVisualStyleBackColor = False
        ' 
        ' ButtonpvwIndex3
        ' 
        ButtonpvwIndex3.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpvwIndex3.BackgroundImage = CType(resources.GetObject("ButtonpvwIndex3.BackgroundImage"), Image)
        ButtonpvwIndex3.FlatAppearance.BorderSize = 0
        ButtonpvwIndex3.FlatStyle = FlatStyle.Flat
        ButtonpvwIndex3.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpvwIndex3.ForeColor = SystemColors.ButtonFace
        ButtonpvwIndex3.Location = New Point(207, 127)
        ButtonpvwIndex3.Name = "ButtonpvwIndex3"
        ButtonpvwIndex3.Size = New Size(60, 35)
        ButtonpvwIndex3.TabIndex = 10
        ButtonpvwIndex3.Text = "4"
        ButtonpvwIndex3.UseVisualStyleBackColor = False
        ' 
        ' ButtonpvwIndex2
        ' 
        ButtonpvwIndex2.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpvwIndex2.BackgroundImage = CType(resources.GetObject("ButtonpvwIndex2.BackgroundImage"), Image)
        ButtonpvwIndex2.FlatAppearance.BorderSize = 0
        ButtonpvwIndex2.FlatStyle = FlatStyle.Flat
        ButtonpvwIndex2.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpvwIndex2.ForeColor = SystemColors.ButtonFace
        ButtonpvwIndex2.Location = New Point(142, 127)
        ButtonpvwIndex2.Name = "ButtonpvwIndex2"
        ButtonpvwIndex2.Size = New Size(60, 35)
        ButtonpvwIndex2.TabIndex = 9
        ButtonpvwIndex2.Text = "3"
        ButtonpvwIndex2.UseVisualStyleBackColor = False
        ' 
        ' ButtonpvwIndex1
        ' 
        ButtonpvwIndex1.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpvwIndex1.BackgroundImage = CType(resources.GetObject("ButtonpvwIndex1.BackgroundImage"), Image)
        ButtonpvwIndex1.FlatAppearance.BorderSize = 0
        ButtonpvwIndex1.FlatStyle = FlatStyle.Flat
        ButtonpvwIndex1.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpvwIndex1.ForeColor = SystemColors.ButtonFace
        ButtonpvwIndex1.Location = New Point(77, 127)
        ButtonpvwIndex1.Name = "ButtonpvwIndex1"
        ButtonpvwIndex1.Size = New Size(60, 35)
        ButtonpvwIndex1.TabIndex = 8
        ButtonpvwIndex1.Text = "2"
        ButtonpvwIndex1.UseVisualStyleBackColor = False
        ' 
        ' ButtonpvwIndex0
        ' 
        ButtonpvwIndex0.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpvwIndex0.BackgroundImage = CType(resources.GetObject("ButtonpvwIndex0.BackgroundImage"), Image)
        ButtonpvwIndex0.FlatAppearance.BorderSize = 0
        ButtonpvwIndex0.FlatStyle = FlatStyle.Flat
        ButtonpvwIndex0.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpvwIndex0.ForeColor = SystemColors.ButtonFace
        ButtonpvwIndex0.Location = New Point(12, 127)
        ButtonpvwIndex0.Name = "ButtonpvwIndex0"
        ButtonpvwIndex0.Size = New Size(60, 35)
        ButtonpvwIndex0.TabIndex = 7
        ButtonpvwIndex0.Text = "1"
        ButtonpvwIndex0.UseVisualStyleBackColor = False
        ' 
        ' ButtonpvwIndex4
        ' 
        ButtonpvwIndex4.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpvwIndex4.BackgroundImage = CType(resources.GetObject("ButtonpvwIndex4.BackgroundImage"), Image)
        ButtonpvwIndex4.FlatAppearance.BorderSize = 0
        ButtonpvwIndex4.FlatStyle = FlatStyle.Flat
        ButtonpvwIndex4.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpvwIndex4.ForeColor = SystemColors.ButtonFace
        ButtonpvwIndex4.Location = New Point(272, 127)
        ButtonpvwIndex4.Name = "ButtonpvwIndex4"
        ButtonpvwIndex4.Size = New Size(60, 35)
        ButtonpvwIndex4.TabIndex = 12
        ButtonpvwIndex4.Text = "Aux"
        ButtonpvwIndex4.UseVisualStyleBackColor = False
        ' 
        ' ButtonpgmIndex4
        ' 
        ButtonpgmIndex4.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpgmIndex4.BackgroundImage = CType(resources.GetObject("ButtonpgmIndex4.BackgroundImage"), Image)
        ButtonpgmIndex4.FlatAppearance.BorderSize = 0
        ButtonpgmIndex4.FlatStyle = FlatStyle.Flat
        ButtonpgmIndex4.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpgmIndex4.ForeColor = SystemColors.ButtonFace
        ButtonpgmIndex4.Location = New Point(272, 86)
        ButtonpgmIndex4.Name = "ButtonpgmIndex4"
        ButtonpgmIndex4.Size = New Size(60, 35)
        ButtonpgmIndex4.TabIndex = 11
        ButtonpgmIndex4.Text = "Aux"
        ButtonpgmIndex4.UseVisualStyleBackColor = False
        ' 
        ' ButtonpvwIndex5
        ' 
        ButtonpvwIndex5.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpvwIndex5.BackgroundImage = CType(resources.GetObject("ButtonpvwIndex5.BackgroundImage"), Image)
        ButtonpvwIndex5.FlatAppearance.BorderSize = 0
        ButtonpvwIndex5.FlatStyle = FlatStyle.Flat
        ButtonpvwIndex5.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpvwIndex5.ForeColor = SystemColors.ButtonFace
        ButtonpvwIndex5.Location = New Point(337, 127)
        ButtonpvwIndex5.Name = "ButtonpvwIndex5"
        ButtonpvwIndex5.Size = New Size(60, 35)
        ButtonpvwIndex5.TabIndex = 14
        ButtonpvwIndex5.Text = "S/SRC"
        ButtonpvwIndex5.UseVisualStyleBackColor = False
        ' 
        ' ButtonpgmIndex5
        ' 
        ButtonpgmIndex5.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpgmIndex5.BackgroundImage = CType(resources.GetObject("ButtonpgmIndex5.BackgroundImage"), Image)
        ButtonpgmIndex5.FlatAppearance.BorderSize = 0
        ButtonpgmIndex5.FlatStyle = FlatStyle.Flat
        ButtonpgmIndex5.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpgmIndex5.ForeColor = SystemColors.ButtonFace
        ButtonpgmIndex5.Location = New Point(337, 86)
        ButtonpgmIndex5.Name = "ButtonpgmIndex5"
        ButtonpgmIndex5.Size = New Size(60, 35)
        ButtonpgmIndex5.TabIndex = 13
        ButtonpgmIndex5.Text = "S/SRC"
        ButtonpgmIndex5.UseVisualStyleBackColor = False
        ' 
        ' ButtonpvwIndex6
        ' 
        ButtonpvwIndex6.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpvwIndex6.BackgroundImage = CType(resources.GetObject("ButtonpvwIndex6.BackgroundImage"), Image)
        ButtonpvwIndex6.FlatAppearance.BorderSize = 0
        ButtonpvwIndex6.FlatStyle = FlatStyle.Flat
        ButtonpvwIndex6.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpvwIndex6.ForeColor = SystemColors.ButtonFace
        ButtonpvwIndex6.Location = New Point(402, 127)
        ButtonpvwIndex6.Name = "ButtonpvwIndex6"
        ButtonpvwIndex6.Size = New Size(60, 35)
        ButtonpvwIndex6.TabIndex = 16
        ButtonpvwIndex6.Text = "STILL1"
        ButtonpvwIndex6.UseVisualStyleBackColor = False
        ' 
        ' ButtonpgmIndex6
        ' 
        ButtonpgmIndex6.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpgmIndex6.BackgroundImage = CType(resources.GetObject("ButtonpgmIndex6.BackgroundImage"), Image)
        ButtonpgmIndex6.FlatAppearance.BorderSize = 0
        ButtonpgmIndex6.FlatStyle = FlatStyle.Flat
        ButtonpgmIndex6.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpgmIndex6.ForeColor = SystemColors.ButtonFace
        ButtonpgmIndex6.Location = New Point(402, 86)
        ButtonpgmIndex6.Name = "ButtonpgmIndex6"
        ButtonpgmIndex6.Size = New Size(60, 35)
        ButtonpgmIndex6.TabIndex = 15
        ButtonpgmIndex6.Text = "STILL1"
        ButtonpgmIndex6.UseVisualStyleBackColor = False
        ' 
        ' ButtonpvwIndex7
        ' 
        ButtonpvwIndex7.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpvwIndex7.BackgroundImage = CType(resources.GetObject("ButtonpvwIndex7.BackgroundImage"), Image)
        ButtonpvwIndex7.FlatAppearance.BorderSize = 0
        ButtonpvwIndex7.FlatStyle = FlatStyle.Flat
        ButtonpvwIndex7.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpvwIndex7.ForeColor = SystemColors.ButtonFace
        ButtonpvwIndex7.Location = New Point(467, 127)
        ButtonpvwIndex7.Name = "ButtonpvwIndex7"
        ButtonpvwIndex7.Size = New Size(60, 35)
        ButtonpvwIndex7.TabIndex = 18
        ButtonpvwIndex7.Text = "STILL2"
        ButtonpvwIndex7.UseVisualStyleBackColor = False
        ' 
        ' ButtonpgmIndex7
        ' 
        ButtonpgmIndex7.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ButtonpgmIndex7.BackgroundImage = CType(resources.GetObject("ButtonpgmIndex7.BackgroundImage"), Image)
        ButtonpgmIndex7.FlatAppearance.BorderSize = 0
        ButtonpgmIndex7.FlatStyle = FlatStyle.Flat
        ButtonpgmIndex7.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        ButtonpgmIndex7.ForeColor = SystemColors.ButtonFace
        ButtonpgmIndex7.Location = New Point(467, 86)
        ButtonpgmIndex7.Name = "ButtonpgmIndex7"
        ButtonpgmIndex7.Size = New Size(60, 35)
        ButtonpgmIndex7.TabIndex = 17
        ButtonpgmIndex7.Text = "STILL2"
        ButtonpgmIndex7.UseVisualStyleBackColor = False
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(LabelInterval)
        GroupBox1.Controls.Add(AutoCutButton)
        GroupBox1.Controls.Add(AutoCutRandomButton)
        GroupBox1.Controls.Add(AutoCutIntervalTextbox)
        GroupBox1.Controls.Add(AutoCutIntervalTextbox2)
        GroupBox1.Controls.Add(AutoCutIntervalTextbox3)
        GroupBox1.Controls.Add(AutoCutCheckBox0)
        GroupBox1.Controls.Add(AutoCutCheckBox1)
        GroupBox1.Controls.Add(AutoCutCheckBox2)
        GroupBox1.Controls.Add(AutoCutCheckBox3)
        GroupBox1.Controls.Add(AutoCutCheckBox4)
        GroupBox1.Controls.Add(AutoCutCheckBox5)
        GroupBox1.Controls.Add(AutoCutCheckBox6)
        GroupBox1.Controls.Add(AutoCutCheckBox7)
        GroupBox1.Controls.Add(RadioButtonIntervalFix)
        GroupBox1.Controls.Add(RadioButtonIntervalRandom)
        GroupBox1.Controls.Add(Label1)
        GroupBox1.Controls.Add(Label2)
        GroupBox1.ForeColor = SystemColors.ButtonFace
        GroupBox1.Location = New Point(12, 170)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(515, 145)
        GroupBox1.TabIndex = 24
        GroupBox1.TabStop = False
        GroupBox1.Text = " Auto Cut/Transition "
        ' 
        ' LabelInterval
        ' 
        LabelInterval.AutoSize = True
        LabelInterval.BackColor = Color.Black
        LabelInterval.Font = New Font("Segoe UI", 10F)
        LabelInterval.ForeColor = Color.Lime
        LabelInterval.Location = New Point(240, 26)
        LabelInterval.MaximumSize = New Size(36, 25)
        LabelInterval.MinimumSize = New Size(36, 25)
        LabelInterval.Name = "LabelInterval"
        LabelInterval.Size = New Size(36, 25)
        LabelInterval.TabIndex = 40
        LabelInterval.Text = "-"
        LabelInterval.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' AutoCutButton
        ' 
        AutoCutButton.BackColor = Color.DimGray
        AutoCutButton.FlatAppearance.BorderColor = Color.Black
        AutoCutButton.FlatStyle = FlatStyle.Flat
        AutoCutButton.ForeColor = SystemColors.ButtonFace
        AutoCutButton.Location = New Point(15, 26)
        AutoCutButton.Name = "AutoCutButton"
        AutoCutButton.Size = New Size(215, 25)
        AutoCutButton.TabIndex = 32
        AutoCutButton.Text = "Auto loop"
        AutoCutButton.UseVisualStyleBackColor = False
        ' 
        ' AutoCutRandomButton
        ' 
        AutoCutRandomButton.BackColor = Color.DimGray
        AutoCutRandomButton.FlatAppearance.BorderColor = Color.Black
        AutoCutRandomButton.FlatStyle = FlatStyle.Flat
        AutoCutRandomButton.ForeColor = SystemColors.ButtonFace
        AutoCutRandomButton.Location = New Point(286, 26)
        AutoCutRandomButton.Name = "AutoCutRandomButton"
        AutoCutRandomButton.Size = New Size(215, 25)
        AutoCutRandomButton.TabIndex = 33
        AutoCutRandomButton.Text = "Random auto loop "
        AutoCutRandomButton.UseVisualStyleBackColor = False
        ' 
        ' AutoCutIntervalTextbox
        ' 
        AutoCutIntervalTextbox.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        AutoCutIntervalTextbox.BorderStyle = BorderStyle.None
        AutoCutIntervalTextbox.Font = New Font("Segoe UI", 10F)
        AutoCutIntervalTextbox.ForeColor = SystemColors.ButtonFace
        AutoCutIntervalTextbox.Location = New Point(122, 109)
        AutoCutIntervalTextbox.MinimumSize = New Size(43, 20)
        AutoCutIntervalTextbox.Name = "AutoCutIntervalTextbox"
        AutoCutIntervalTextbox.Size = New Size(43, 20)
        AutoCutIntervalTextbox.TabIndex = 25
        AutoCutIntervalTextbox.Text = "1"
        AutoCutIntervalTextbox.TextAlign = HorizontalAlignment.Center
        ' 
        ' AutoCutIntervalTextbox2
        ' 
        AutoCutIntervalTextbox2.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        AutoCutIntervalTextbox2.BorderStyle = BorderStyle.None
        AutoCutIntervalTextbox2.Font = New Font("Segoe UI", 10F)
        AutoCutIntervalTextbox2.ForeColor = SystemColors.ButtonFace
        AutoCutIntervalTextbox2.Location = New Point(369, 109)
        AutoCutIntervalTextbox2.MinimumSize = New Size(43, 20)
        AutoCutIntervalTextbox2.Name = "AutoCutIntervalTextbox2"
        AutoCutIntervalTextbox2.Size = New Size(43, 20)
        AutoCutIntervalTextbox2.TabIndex = 37
        AutoCutIntervalTextbox2.Text = "1"
        AutoCutIntervalTextbox2.TextAlign = HorizontalAlignment.Center
        ' 
        ' AutoCutIntervalTextbox3
        ' 
        AutoCutIntervalTextbox3.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        AutoCutIntervalTextbox3.BorderStyle = BorderStyle.None
        AutoCutIntervalTextbox3.Font = New Font("Segoe UI", 10F)
        AutoCutIntervalTextbox3.ForeColor = SystemColors.ButtonFace
        AutoCutIntervalTextbox3.Location = New Point(429, 109)
        AutoCutIntervalTextbox3.MinimumSize = New Size(43, 20)
        AutoCutIntervalTextbox3.Name = "AutoCutIntervalTextbox3"
        AutoCutIntervalTextbox3.Size = New Size(43, 20)
        AutoCutIntervalTextbox3.TabIndex = 38
        AutoCutIntervalTextbox3.Text = "60"
        AutoCutIntervalTextbox3.TextAlign = HorizontalAlignment.Center
        ' 
        ' AutoCutCheckBox0
        ' 
        AutoCutCheckBox0.AutoSize = True
        AutoCutCheckBox0.Checked = True
        AutoCutCheckBox0.CheckState = CheckState.Checked
        AutoCutCheckBox0.Font = New Font("Segoe UI", 11F)
        AutoCutCheckBox0.ForeColor = SystemColors.ButtonFace
        AutoCutCheckBox0.Location = New Point(16, 67)
        AutoCutCheckBox0.Name = "AutoCutCheckBox0"
        AutoCutCheckBox0.Size = New Size(48, 24)
        AutoCutCheckBox0.TabIndex = 26
        AutoCutCheckBox0.Text = "In1"
        AutoCutCheckBox0.UseVisualStyleBackColor = True
        ' 
        ' AutoCutCheckBox1
        ' 
        AutoCutCheckBox1.AutoSize = True
        AutoCutCheckBox1.Checked = True
        AutoCutCheckBox1.CheckState = CheckState.Checked
        AutoCutCheckBox1.Font = New Font("Segoe UI", 11F)
        AutoCutCheckBox1.ForeColor = SystemColors.ButtonFace
        AutoCutCheckBox1.Location = New Point(72, 67)
        AutoCutCheckBox1.Name = "AutoCutCheckBox1"
        AutoCutCheckBox1.Size = New Size(48, 24)
        AutoCutCheckBox1.TabIndex = 27
        AutoCutCheckBox1.Text = "In2"
        AutoCutCheckBox1.UseVisualStyleBackColor = True
        ' 
        ' AutoCutCheckBox2
        ' 
        AutoCutCheckBox2.AutoSize = True
        AutoCutCheckBox2.Checked = True
        AutoCutCheckBox2.CheckState = CheckState.Checked
        AutoCutCheckBox2.Font = New Font("Segoe UI", 11F)
        AutoCutCheckBox2.ForeColor = SystemColors.ButtonFace
        AutoCutCheckBox2.Location = New Point(130, 67)
        AutoCutCheckBox2.Name = "AutoCutCheckBox2"
        AutoCutCheckBox2.Size = New Size(48, 24)
        AutoCutCheckBox2.TabIndex = 28
        AutoCutCheckBox2.Text = "In3"
        AutoCutCheckBox2.UseVisualStyleBackColor = True
        ' 
        ' AutoCutCheckBox3
        ' 
        AutoCutCheckBox3.AutoSize = True
        AutoCutCheckBox3.Checked = True
        AutoCutCheckBox3.CheckState = CheckState.Checked
        AutoCutCheckBox3.Font = New Font("Segoe UI", 11F)
        AutoCutCheckBox3.ForeColor = SystemColors.ButtonFace
        AutoCutCheckBox3.Location = New Point(186, 67)
        AutoCutCheckBox3.Name = "AutoCutCheckBox3"
        AutoCutCheckBox3.Size = New Size(48, 24)
        AutoCutCheckBox3.TabIndex = 29
        AutoCutCheckBox3.Text = "In4"
        AutoCutCheckBox3.UseVisualStyleBackColor = True
        ' 
        ' AutoCutCheckBox4
        ' 
        AutoCutCheckBox4.AutoSize = True
        AutoCutCheckBox4.Checked = True
        AutoCutCheckBox4.CheckState = CheckState.Checked
        AutoCutCheckBox4.Font = New Font("Segoe UI", 11F)
        AutoCutCheckBox4.ForeColor = SystemColors.ButtonFace
        AutoCutCheckBox4.Location = New Point(242, 67)
        AutoCutCheckBox4.Name = "AutoCutCheckBox4"
        AutoCutCheckBox4.Size = New Size(53, 24)
        AutoCutCheckBox4.TabIndex = 30
        AutoCutCheckBox4.Text = "Aux"
        AutoCutCheckBox4.UseVisualStyleBackColor = True
        ' 
        ' AutoCutCheckBox5
        ' 
        AutoCutCheckBox5.AutoSize = True
        AutoCutCheckBox5.Checked = True
        AutoCutCheckBox5.CheckState = CheckState.Checked
        AutoCutCheckBox5.Font = New Font("Segoe UI", 11F)
        AutoCutCheckBox5.ForeColor = SystemColors.ButtonFace
        AutoCutCheckBox5.Location = New Point(303, 67)
        AutoCutCheckBox5.Name = "AutoCutCheckBox5"
        AutoCutCheckBox5.Size = New Size(68, 24)
        AutoCutCheckBox5.TabIndex = 34
        AutoCutCheckBox5.Text = "S/SRC"
        AutoCutCheckBox5.UseVisualStyleBackColor = True
        ' 
        ' AutoCutCheckBox6
        ' 
        AutoCutCheckBox6.AutoSize = True
        AutoCutCheckBox6.Checked = True
        AutoCutCheckBox6.CheckState = CheckState.Checked
        AutoCutCheckBox6.Font = New Font("Segoe UI", 11F)
        AutoCutCheckBox6.ForeColor = SystemColors.ButtonFace
        AutoCutCheckBox6.Location = New Point(379, 67)
        AutoCutCheckBox6.Name = "AutoCutCheckBox6"
        AutoCutCheckBox6.Size = New Size(61, 24)
        AutoCutCheckBox6.TabIndex = 35
        AutoCutCheckBox6.Text = "Still1"
        AutoCutCheckBox6.UseVisualStyleBackColor = True
        ' 
        ' AutoCutCheckBox7
        ' 
        AutoCutCheckBox7.AutoSize = True
        AutoCutCheckBox7.Checked = True
        AutoCutCheckBox7.CheckState = CheckState.Checked
        AutoCutCheckBox7.Font = New Font("Segoe UI", 11F)
        AutoCutCheckBox7.ForeColor = SystemColors.ButtonFace
        AutoCutCheckBox7.Location = New Point(447, 67)
        AutoCutCheckBox7.Name = "AutoCutCheckBox7"
        AutoCutCheckBox7.Size = New Size(61, 24)
        AutoCutCheckBox7.TabIndex = 36
        AutoCutCheckBox7.Text = "Still2"
        AutoCutCheckBox7.UseVisualStyleBackColor = True
        ' 
        ' RadioButtonIntervalFix
        ' 
        RadioButtonIntervalFix.AutoSize = True
        RadioButtonIntervalFix.Checked = True
        RadioButtonIntervalFix.Font = New Font("Segoe UI", 10F)
        RadioButtonIntervalFix.ForeColor = SystemColors.ButtonFace
        RadioButtonIntervalFix.Location = New Point(16, 107)
        RadioButtonIntervalFix.Name = "RadioButtonIntervalFix"
        RadioButtonIntervalFix.Size = New Size(107, 23)
        RadioButtonIntervalFix.TabIndex = 30
        RadioButtonIntervalFix.TabStop = True
        RadioButtonIntervalFix.Text = "Fixed interval"
        RadioButtonIntervalFix.UseVisualStyleBackColor = True
        ' 
        ' RadioButtonIntervalRandom
        ' 
        RadioButtonIntervalRandom.AutoSize = True
        RadioButtonIntervalRandom.ForeColor = SystemColors.ButtonFace
        RadioButtonIntervalRandom.Location = New Point(254, 110)
        RadioButtonIntervalRandom.Name = "RadioButtonIntervalRandom"
        RadioButtonIntervalRandom.Size = New Size(112, 19)
        RadioButtonIntervalRandom.TabIndex = 31
        RadioButtonIntervalRandom.Text = "Random interval"
        RadioButtonIntervalRandom.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 10F)
        Label1.Location = New Point(166, 109)
        Label1.Name = "Label1"
        Label1.Size = New Size(28, 19)
        Label1.TabIndex = 31
        Label1.Text = "sec"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI", 10F)
        Label2.Location = New Point(414, 109)
        Label2.Name = "Label2"
        Label2.Size = New Size(90, 19)
        Label2.TabIndex = 39
        Label2.Text = "-              sec"
        ' 
        ' ConnectButton
        ' 
        ConnectButton.BackColor = Color.DimGray
        ConnectButton.FlatAppearance.BorderColor = Color.Black
        ConnectButton.FlatStyle = FlatStyle.Flat
        ConnectButton.ForeColor = SystemColors.ButtonFace
        ConnectButton.Location = New Point(12, 46)
        ConnectButton.Name = "ConnectButton"
        ConnectButton.Size = New Size(98, 25)
        ConnectButton.TabIndex = 25
        ConnectButton.Text = "Connect "
        ConnectButton.UseVisualStyleBackColor = False
        ' 
        ' HidenTXT
        ' 
        HidenTXT.Location = New Point(12, 547)
        HidenTXT.Name = "HidenTXT"
        HidenTXT.Size = New Size(62, 23)
        HidenTXT.TabIndex = 26
        HidenTXT.Text = "HidenTXT"
        HidenTXT.Visible = False
        ' 
        ' ButtonpvwIndex_Get
        ' 
        ButtonpvwIndex_Get.Location = New Point(128, 514)
        ButtonpvwIndex_Get.Name = "ButtonpvwIndex_Get"
        ButtonpvwIndex_Get.Size = New Size(101, 23)
        ButtonpvwIndex_Get.TabIndex = 28
        ButtonpvwIndex_Get.Text = "pvw/pgm index"
        ButtonpvwIndex_Get.UseVisualStyleBackColor = True
        ' 
        ' JSONSendTest
        ' 
        JSONSendTest.Location = New Point(12, 514)
        JSONSendTest.Name = "JSONSendTest"
        JSONSendTest.Size = New Size(101, 23)
        JSONSendTest.TabIndex = 29
        JSONSendTest.Text = "JSON teszt"
        JSONSendTest.UseVisualStyleBackColor = True
        ' 
        ' ButtonFTPDownload
        ' 
        ButtonFTPDownload.BackColor = Color.DimGray
        ButtonFTPDownload.FlatAppearance.BorderColor = Color.Black
        ButtonFTPDownload.FlatStyle = FlatStyle.Flat
        ButtonFTPDownload.ForeColor = SystemColors.ButtonFace
        ButtonFTPDownload.Location = New Point(272, 329)
        ButtonFTPDownload.Name = "ButtonFTPDownload"
        ButtonFTPDownload.Size = New Size(256, 25)
        ButtonFTPDownload.TabIndex = 30
        ButtonFTPDownload.Text = "Video download"
        ButtonFTPDownload.UseVisualStyleBackColor = False
        ' 
        ' LabelServer
        ' 
        LabelServer.AutoSize = True
        LabelServer.BackColor = Color.Black
        LabelServer.Font = New Font("Segoe UI", 9F)
        LabelServer.ForeColor = Color.Lime
        LabelServer.Location = New Point(289, 47)
        LabelServer.MaximumSize = New Size(146, 25)
        LabelServer.MinimumSize = New Size(146, 25)
        LabelServer.Name = "LabelServer"
        LabelServer.Size = New Size(146, 25)
        LabelServer.TabIndex = 41
        LabelServer.Text = "Not connected"
        LabelServer.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' ButtonMacros
        ' 
        ButtonMacros.BackColor = Color.DimGray
        ButtonMacros.FlatAppearance.BorderColor = Color.Black
        ButtonMacros.FlatStyle = FlatStyle.Flat
        ButtonMacros.ForeColor = SystemColors.ButtonFace
        ButtonMacros.Location = New Point(12, 330)
        ButtonMacros.Name = "ButtonMacros"
        ButtonMacros.Size = New Size(254, 23)
        ButtonMacros.TabIndex = 42
        ButtonMacros.Text = "Macros"
        ButtonMacros.UseVisualStyleBackColor = False
        ' 
        ' chkAlwaysOnTop
        ' 
        chkAlwaysOnTop.AutoSize = True
        chkAlwaysOnTop.ForeColor = SystemColors.ButtonFace
        chkAlwaysOnTop.Location = New Point(448, 51)
        chkAlwaysOnTop.Name = "chkAlwaysOnTop"
        chkAlwaysOnTop.Size = New Size(84, 19)
        chkAlwaysOnTop.TabIndex = 43
        chkAlwaysOnTop.Text = "Always top"
        chkAlwaysOnTop.UseVisualStyleBackColor = True
        ' 
        ' ButtonDevice
        ' 
        ButtonDevice.Location = New Point(235, 514)
        ButtonDevice.Name = "ButtonDevice"
        ButtonDevice.Size = New Size(101, 23)
        ButtonDevice.TabIndex = 44
        ButtonDevice.Text = "Device ID"
        ButtonDevice.UseVisualStyleBackColor = True
        ' 
        ' ButtonNewFirmware
        ' 
        ButtonNewFirmware.BackColor = Color.DimGray
        ButtonNewFirmware.FlatAppearance.BorderColor = Color.Black
        ButtonNewFirmware.FlatStyle = FlatStyle.Flat
        ButtonNewFirmware.Font = New Font("Segoe UI", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
        ButtonNewFirmware.ForeColor = SystemColors.ButtonFace
        ButtonNewFirmware.Location = New Point(12, 364)
        ButtonNewFirmware.Name = "ButtonNewFirmware"
        ButtonNewFirmware.Size = New Size(516, 34)
        ButtonNewFirmware.TabIndex = 45
        ButtonNewFirmware.Text = "v2.2.0 firmware control"
        ButtonNewFirmware.UseVisualStyleBackColor = False
        ' 
        ' MainWindow
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(540, 410)
        Controls.Add(ButtonNewFirmware)
        Controls.Add(ButtonDevice)
        Controls.Add(chkAlwaysOnTop)
        Controls.Add(ButtonMacros)
        Controls.Add(LabelServer)
        Controls.Add(ButtonFTPDownload)
        Controls.Add(JSONSendTest)
        Controls.Add(ButtonpvwIndex_Get)
        Controls.Add(HidenTXT)
        Controls.Add(ConnectButton)
        Controls.Add(GroupBox1)
        Controls.Add(ButtonpvwIndex7)
        Controls.Add(ButtonpgmIndex7)
        Controls.Add(ButtonpvwIndex6)
        Controls.Add(ButtonpgmIndex6)
        Controls.Add(ButtonpvwIndex5)
        Controls.Add(ButtonpgmIndex5)
        Controls.Add(ButtonpvwIndex4)
        Controls.Add(ButtonpgmIndex4)
        Controls.Add(ButtonpvwIndex3)
        Controls.Add(ButtonpvwIndex2)
        Controls.Add(ButtonpvwIndex1)
        Controls.Add(ButtonpvwIndex0)
        Controls.Add(ButtonpgmIndex3)
        Controls.Add(ButtonpgmIndex2)
        Controls.Add(ButtonpgmIndex1)
        Controls.Add(ButtonpgmIndex0)
        Controls.Add(TextBoxIP)
        Controls.Add(txtOutput)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        KeyPreview = True
        MaximumSize = New Size(540, 685)
        MinimumSize = New Size(540, 365)
        Name = "MainWindow"
        Text = "GoStreamMonitor"
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
