Imports System.IO
Imports System.Reflection
Imports DeviceStub

' Starts the program as its own start does (the VB application framework on an STA thread), in a
' temporary working folder, with the device stand-in listening on 127.0.0.1.
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable

    Public Shared Window As MainWindow
    Public Shared Device As Device

    Shared Sub New()
        Console.SetOut(TextWriter.Null)
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        StartDevice()
        StartProgram()
    End Sub

    ' Ends the program as a user does, so that its UI thread is done before the test domain unloads.
    Public Sub Dispose() Implements IDisposable.Dispose
        UI(Sub() Window.Close())
        Device.Stop()
    End Sub

    Public Shared Sub StartDevice()
        Device = New Device(Path.Combine(Path.GetDirectoryName(GetType(Device).Assembly.Location), "device-state.json"))
        Device.Start("127.0.0.1")
    End Sub

    Private Shared ReadOnly startAgain As New AutoResetEvent(False)
    Private Shared uiThread As Thread

    ' Mono runs the continuations of a window's Async Subs on the first UI thread only, so a start
    ' after a close runs on that same thread.
    Public Shared Sub StartProgram()
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      Do
                                          Global.Gostream_vezerles.My.MyProject.Application.Run(New String() {})
                                          startAgain.WaitOne()
                                      Loop
                                  End Sub) With {.IsBackground = True}
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        Else
            startAgain.Set()
        End If
        WaitUntil(Function() If(OpenForm(Of MainWindow)()?.Controls.Find("CustomTitleLabel", True).Any(), False))
        Window = OpenForm(Of MainWindow)()
        ' Mono may run an Invoke from here while Load is still restoring the fields.
        Thread.Sleep(500)
    End Sub

    Public Shared Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible AndAlso f.IsHandleCreated AndAlso Not f.IsDisposed)
    End Function

    Public Shared Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            Assert.True(DateTime.Now < deadline, "timed out")
            Thread.Sleep(50)
        Loop
    End Sub

    ' Runs on the program's UI thread.
    Public Shared Sub UI(action As Action)
        Window.Invoke(action)
    End Sub

    Public Shared Function Read(Of T)(value As Func(Of T)) As T
        Return CType(Window.Invoke(value), T)
    End Function

    ' Raises a protected event raiser (OnKeyDown, OnMouseWheel, OnClick, OnEnter) as a user's input would.
    Public Shared Sub Raise(control As Control, name As String, args As EventArgs)
        UI(Sub() GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args}))
    End Sub

    Public Shared Sub Wheel(control As Control, delta As Integer)
        Raise(control, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta))
    End Sub

    Public Shared Sub Connect()
        If Read(Function() Window.ConnectButton.Text) = "Disconnect" Then Return
        Dim requests As Integer = Sent("getMacroInfoAll").Count
        UI(Sub()
               Window.TextBoxIP.Text = "127.0.0.1"
               Window.ConnectButton.PerformClick()
           End Sub)
        WaitUntil(Function() Read(Function() Window.ConnectButton.Text) = "Disconnect")
        WaitUntil(Function() Sent("getMacroInfoAll").Count > requests)
        Thread.Sleep(300)
    End Sub

    Public Shared Sub Disconnect()
        If Read(Function() Window.ConnectButton.Text) <> "Disconnect" Then Return
        UI(Sub() Window.ConnectButton.PerformClick())
        WaitUntil(Function() Read(Function() Window.ConnectButton.Text) = "Connect")
    End Sub

    ' The requests of one id that the stand-in has received, as their value arrays.
    Public Shared Function Sent(id As String, Optional type As String = Nothing) As List(Of String)
        SyncLock Device.State
            Return Device.Requests.Where(Function(r) r("id").ToString() = id AndAlso (type Is Nothing OrElse r("type").ToString() = type)) _
                                  .Select(Function(r) If(r("value")?.ToJsonString(), "")).ToList()
        End SyncLock
    End Function

    ' What the stand-in holds for an id, or for one index of an indexed id.
    Public Shared Function Held(id As String, Optional index As String = Nothing) As String
        SyncLock Device.State
            Return If(index Is Nothing, Device.State(id), Device.State(id)(index)).ToJsonString()
        End SyncLock
    End Function

    ' The colour of a button's background image: normal, preview or program.
    Public Shared Function Shade(button As Button) As Color
        Return Read(Function() CType(button.BackgroundImage, Bitmap).GetPixel(0, 0))
    End Function

End Class
