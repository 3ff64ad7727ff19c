<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HPFControl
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
        Me.CheckBoxaudioHPFEnable = New System.Windows.Forms.CheckBox()
        Me.audioHPFFrequency = New System.Windows.Forms.TextBox()
        Me.audioHPFSlope = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CheckBoxaudioHPFEnable
        '
        Me.CheckBoxaudioHPFEnable.AutoSize = True
        Me.CheckBoxaudioHPFEnable.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.CheckBoxaudioHPFEnable.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.CheckBoxaudioHPFEnable.Location = New System.Drawing.Point(7, 4)
        Me.CheckBoxaudioHPFEnable.Name = "CheckBoxaudioHPFEnable"
        Me.CheckBoxaudioHPFEnable.Size = New System.Drawing.Size(130, 24)
        Me.CheckBoxaudioHPFEnable.TabIndex = 0
        Me.CheckBoxaudioHPFEnable.Text = "High-pass filter"
        Me.CheckBoxaudioHPFEnable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxaudioHPFEnable.UseVisualStyleBackColor = True
        '
        'audioHPFFrequency
        '
        Me.audioHPFFrequency.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.audioHPFFrequency.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.audioHPFFrequency.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.audioHPFFrequency.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.audioHPFFrequency.Location = New System.Drawing.Point(89, 33)
        Me.audioHPFFrequency.Name = "audioHPFFrequency"
        Me.audioHPFFrequency.Size = New System.Drawing.Size(64, 20)
        Me.audioHPFFrequency.TabIndex = 1
        Me.audioHPFFrequency.Text = "0"
        Me.audioHPFFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'audioHPFSlope
        '
        Me.audioHPFSlope.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.audioHPFSlope.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.audioHPFSlope.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.audioHPFSlope.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.audioHPFSlope.Location = New System.Drawing.Point(89, 63)
        Me.audioHPFSlope.Name = "audioHPFSlope"
        Me.audioHPFSlope.Size = New System.Drawing.Size(64, 20)
        Me.audioHPFSlope.TabIndex = 2
        Me.audioHPFSlope.Text = "0"
        Me.audioHPFSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label2.Location = New System.Drawing.Point(3, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Frequency"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label3.Location = New System.Drawing.Point(4, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Slope"
        '
        'HPFControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.audioHPFSlope)
        Me.Controls.Add(Me.audioHPFFrequency)
        Me.Controls.Add(Me.CheckBoxaudioHPFEnable)
        Me.Name = "HPFControl"
        Me.Size = New System.Drawing.Size(168, 106)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CheckBoxaudioHPFEnable As CheckBox
    Friend WithEvents audioHPFFrequency As TextBox
    Friend WithEvents audioHPFSlope As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
End Class
