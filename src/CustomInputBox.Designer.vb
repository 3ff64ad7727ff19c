Partial Class CustomInputBox
    Inherits System.Windows.Forms.Form

    Private txtInput As TextBox
    Private btnOK As Button
    Private btnCancel As Button

End Class
