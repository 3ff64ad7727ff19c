' Stand-in for the GoStream device (the device itself is not rebuilt): starts Device on the address
' given as the first argument (127.0.0.1 by default), port 19010, with the state of device-state.json.
Imports System.IO
Imports System.Threading

Module Program

    Sub Main(args As String())
        Dim address As String = If(args.Length > 0, args(0), "127.0.0.1")
        Dim device As New Device(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "device-state.json"))
        device.Start(address)
        Console.WriteLine($"GoStream stand-in listening on {address}:{Device.Port}")
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
