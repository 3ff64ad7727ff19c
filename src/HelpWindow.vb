' Shows help text and lets the user drag the window by Panel1. On load, the text is looked up in
' the embedded resources using MainWindow.HelpValtozo as the key. Load also sets the text box's
' margins and wires the drag handlers. The mouse-down offset is kept in fields while dragging, and
' the window follows the mouse until the button is released.
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.Json

Public Class HelpWindow

    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function
    ''' <summary>
    ''' Win32 message that sets edit-control margins; the flags pass in wParam and choose which
    ''' margins change.
    ''' </summary>
    Private Const EM_SETMARGINS As Integer = 211
    Private Const EC_LEFTMARGIN As Integer = 1
    Private Const EC_RIGHTMARGIN As Integer = 2

    ''' <summary>
    ''' lParam packs the left margin into the low 16 bits and the right into the high 16 bits. For
    ''' example, 0 and 8 gives 8 &lt;&lt; 16 = 524288.
    ''' </summary>
    Private Sub SetRichTextBoxMargins(ByVal rtb As RichTextBox, ByVal leftMargin As Integer, ByVal rightMargin As Integer)
        ' Combine the left and right margins into a single lParam value
        Dim margins As Integer = leftMargin Or (rightMargin << 16)

        ' Send the EM_SETMARGINS message with both left and right margins set
        SendMessage(rtb.Handle, EM_SETMARGINS, EC_LEFTMARGIN Or EC_RIGHTMARGIN, margins)
    End Sub


    Private Sub HelpWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetRichTextBoxMargins(SugoSzoveg, 0, 8)
        AddHandler Panel1.MouseDown, AddressOf TitleBar_MouseDown
        AddHandler Panel1.MouseMove, AddressOf TitleBar_MouseMove
        AddHandler Panel1.MouseUp, AddressOf TitleBar_MouseUp
        Dim ResourceName As String = "Gostream_vezerles.HelpWindow"
        'Resource Manager:
        Dim rm As New Resources.ResourceManager(ResourceName, GetType(HelpWindow).Assembly)
        Dim FormName As String = MainWindow.HelpValtozo
        ' GetString returns Nothing for a missing key, so the else branch names the key instead.
        Dim HelpText As String = rm.GetString(FormName)
        If HelpText IsNot Nothing Then
            SugoSzoveg.Text = HelpText
        Else
            SugoSzoveg.Text = "No help text found for " & FormName
        End If
    End Sub

#Region "Help Winow"


    Private isDragging As Boolean = False
    Private startPoint As Point = New Point(0, 0)
    Private Sub TitleBar_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        isDragging = True
        ' Records where the press landed, so the window can keep that point under the cursor.
        startPoint = New Point(e.X, e.Y)
    End Sub
    Private Sub TitleBar_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If isDragging Then
            ' If the cursor maps to screen (500,300) and the press was at (10,5), the window moves
            ' to (490,295).
            Dim p As Point = PointToScreen(e.Location)
            Location = New Point(p.X - startPoint.X, p.Y - startPoint.Y)
        End If
    End Sub
    Private Sub TitleBar_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Later moves stop moving the window.
        isDragging = False
    End Sub
    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub
#End Region
End Class
