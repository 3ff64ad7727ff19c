<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class VideoDownload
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
        ListBoxFiles = New ListBox()
        Label1 = New Label()
        TextBoxFolder = New TextBox()
        ButtonDownload = New Button()
        LabelDLStatus = New Label()
        SuspendLayout()
        ' 
        ' ListBoxFiles
        ' 
        ListBoxFiles.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        ListBoxFiles.BorderStyle = BorderStyle.None
        ListBoxFiles.Font = New Font("Segoe UI", 10F)
        ListBoxFiles.ForeColor = SystemColors.ButtonFace
        ListBoxFiles.Location = New Point(12, 42)
        ListBoxFiles.Name = "ListBoxFiles"
        ListBoxFiles.SelectionMode = SelectionMode.MultiExtended
        ListBoxFiles.Size = New Size(456, 220)
        ListBoxFiles.TabIndex = 0
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 10F)
        Label1.ForeColor = SystemColors.ButtonFace
        Label1.Location = New Point(12, 276)
        Label1.Name = "Label1"
        Label1.Size = New Size(83, 19)
        Label1.TabIndex = 1
        Label1.Text = "Local folder"
        ' 
        ' TextBoxFolder
        ' 
        TextBoxFolder.BackColor = Color.FromArgb(CByte(50), CByte(50), CByte(50))
        TextBoxFolder.BorderStyle = BorderStyle.None
        TextBoxFolder.Font = New Font("Segoe UI", 10F)
        TextBoxFolder.ForeColor = SystemColors.ButtonFace
        TextBoxFolder.Location = New Point(101, 276)
        TextBoxFolder.Name = "TextBoxFolder"
        TextBoxFolder.Size = New Size(367, 20)
        TextBoxFolder.TabIndex = 2
        ' 
        ' ButtonDownload
        ' 
        ButtonDownload.BackColor = Color.DimGray
        ButtonDownload.FlatAppearance.BorderColor = Color.Black
        ButtonDownload.FlatStyle = FlatStyle.Flat
        ButtonDownload.ForeColor = SystemColors.ButtonFace
        ButtonDownload.Location = New Point(12, 308)
        ButtonDownload.Name = "ButtonDownload"
        ButtonDownload.Size = New Size(98, 25)
        ButtonDownload.TabIndex = 3
        ButtonDownload.Text = "Download"
        ButtonDownload.UseVisualStyleBackColor = False
        ' 
        ' LabelDLStatus
        ' 
        LabelDLStatus.BackColor = Color.Black
        LabelDLStatus.Font = New Font("Segoe UI", 9F)
        LabelDLStatus.ForeColor = Color.Lime
        LabelDLStatus.Location = New Point(122, 308)
        LabelDLStatus.Name = "LabelDLStatus"
        LabelDLStatus.Size = New Size(346, 25)
        LabelDLStatus.TabIndex = 4
        LabelDLStatus.Text = "-"
        LabelDLStatus.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' VideoDownload
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(480, 345)
        Controls.Add(LabelDLStatus)
        Controls.Add(ButtonDownload)
        Controls.Add(TextBoxFolder)
        Controls.Add(Label1)
        Controls.Add(ListBoxFiles)
        FormBorderStyle = FormBorderStyle.None
        Name = "VideoDownload"
        Text = "Video download"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents ListBoxFiles As ListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxFolder As TextBox
    Friend WithEvents ButtonDownload As Button
    Friend WithEvents LabelDLStatus As Label
End Class
