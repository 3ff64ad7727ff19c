<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdateForm))
        lblMessage = New Label()
        LinkLabel = New LinkLabel()
        btnOK = New Button()
        SuspendLayout()
        ' 
        ' lblMessage
        ' 
        lblMessage.AutoSize = True
        lblMessage.Font = New Font("Segoe UI", 12F)
        lblMessage.ForeColor = SystemColors.ButtonFace
        lblMessage.Location = New Point(12, 43)
        lblMessage.Name = "lblMessage"
        lblMessage.Size = New Size(56, 21)
        lblMessage.TabIndex = 0
        lblMessage.Text = "Label1"
        ' 
        ' LinkLabel
        ' 
        LinkLabel.ActiveLinkColor = Color.FromArgb(CByte(128), CByte(255), CByte(255))
        LinkLabel.AutoSize = True
        LinkLabel.Font = New Font("Segoe UI", 12F)
        LinkLabel.ForeColor = SystemColors.ButtonFace
        LinkLabel.LinkColor = Color.FromArgb(CByte(128), CByte(255), CByte(255))
        LinkLabel.Location = New Point(12, 145)
        LinkLabel.Name = "LinkLabel"
        LinkLabel.Size = New Size(85, 21)
        LinkLabel.TabIndex = 1
        LinkLabel.TabStop = True
        LinkLabel.Text = "LinkLabel1"
        ' 
        ' btnOK
        ' 
        btnOK.BackColor = Color.DimGray
        btnOK.FlatStyle = FlatStyle.Flat
        btnOK.Location = New Point(282, 180)
        btnOK.Name = "btnOK"
        btnOK.Size = New Size(106, 28)
        btnOK.TabIndex = 2
        btnOK.Text = "OK"
        btnOK.UseVisualStyleBackColor = False
        ' 
        ' UpdateForm
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(400, 220)
        Controls.Add(btnOK)
        Controls.Add(LinkLabel)
        Controls.Add(lblMessage)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "UpdateForm"
        Text = "UpdateForm"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents lblMessage As Label
    Friend WithEvents LinkLabel As LinkLabel
    Friend WithEvents btnOK As Button
End Class
