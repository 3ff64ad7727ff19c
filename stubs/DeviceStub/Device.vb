' Stand-in for the GoStream device (the device itself is not rebuilt). It keeps the device's state,
' read from stubs/device-state.json, and answers the program's framed JSON requests from it on TCP
' port 19010.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.Json.Nodes
Imports System.Threading

Public Class Device

    Public Const Port As Integer = 19010

    ' Each id holds its value array, or, for an indexed id, an object of one setting an index.
    Public ReadOnly State As JsonObject
    ' Every request received, in order.
    Public ReadOnly Requests As New List(Of JsonObject)
    Private Const MacroRunTime As Integer = 1500

    Private listener As TcpListener
    Private ReadOnly clients As New List(Of NetworkStream)

    Public Sub New(stateFile As String)
        State = JsonNode.Parse(File.ReadAllText(stateFile)).AsObject()
    End Sub

    Public Sub Start(address As String)
        listener = New TcpListener(IPAddress.Parse(address), Port)
        listener.Start()
        Task.Run(AddressOf AcceptLoop)
    End Sub

    Public Sub [Stop]()
        listener.Stop()
        SyncLock clients
            For Each client In clients
                client.Close()
            Next
            clients.Clear()
        End SyncLock
    End Sub

    Private Async Function AcceptLoop() As Task
        Try
            Do
                Dim client As TcpClient = Await listener.AcceptTcpClientAsync()
                Dim stream As NetworkStream = client.GetStream()
                SyncLock clients
                    clients.Add(stream)
                End SyncLock
                Dim unused = Task.Run(Function() ReadLoop(stream))
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Function

    ' Frame: EB A6 00, 2-byte little-endian length (payload + 2), payload, CRC-16/MODBUS of all before.
    Private Async Function ReadLoop(stream As NetworkStream) As Task
        Dim buffer As New List(Of Byte)
        Dim chunk(1023) As Byte
        Try
            Do
                Dim count As Integer = Await stream.ReadAsync(chunk, 0, chunk.Length)
                If count = 0 Then Exit Do
                buffer.AddRange(chunk.Take(count))
                Do While buffer.Count >= 5
                    If buffer(0) <> &HEB OrElse buffer(1) <> &HA6 Then
                        buffer.RemoveAt(0)
                        Continue Do
                    End If
                    Dim total As Integer = 5 + buffer(3) + buffer(4) * 256
                    If buffer.Count < total Then Exit Do
                    Dim frame As Byte() = buffer.GetRange(0, total).ToArray()
                    buffer.RemoveRange(0, total)
                    If Crc16(frame, total - 2) = frame(total - 2) + frame(total - 1) * 256 Then
                        Handle(stream, JsonNode.Parse(Encoding.UTF8.GetString(frame, 5, total - 7)).AsObject())
                    End If
                Loop
            Loop
        Catch ex As Exception
            ' The connection was closed.
        End Try
        SyncLock clients
            clients.Remove(stream)
        End SyncLock
    End Function

    Private Sub Handle(stream As NetworkStream, request As JsonObject)
        Dim id As String = request("id").GetValue(Of String)()
        Dim type As String = request("type").GetValue(Of String)()
        Dim value As JsonArray = TryCast(request("value"), JsonArray)
        Console.WriteLine(request.ToJsonString())
        SyncLock State
            Requests.Add(request)
            Select Case id
                Case "cutTransition", "autoTransition"
                    Dim program As JsonNode = State("pgmIndex")
                    State("pgmIndex") = State("pvwIndex").DeepClone()
                    State("pvwIndex") = program.DeepClone()
                    Send(stream, "pgmIndex", type, State("pgmIndex"))
                    Send(stream, "pvwIndex", type, State("pvwIndex"))
                Case "getMacroInfoAll"
                    For Each macro In State("macroInfo").AsObject()
                        Send(stream, "macroInfo", type, New JsonArray(Integer.Parse(macro.Key), macro.Value.DeepClone()))
                    Next
                Case Else
                    Dim indexed As JsonObject = TryCast(State(id), JsonObject)
                    If indexed IsNot Nothing AndAlso value IsNot Nothing Then
                        Dim index As String = value(0).ToJsonString()
                        If type = "set" Then indexed(index) = value(1).DeepClone()
                        Send(stream, id, type, New JsonArray(Integer.Parse(index), indexed(index).DeepClone()))
                    Else
                        If type = "set" Then State(id) = value.DeepClone()
                        If State(id) IsNot Nothing Then Send(stream, id, type, State(id))
                        If id = "macroRun" AndAlso type = "set" AndAlso value(0).GetValue(Of Integer)() = 1 Then EndMacro(stream, value(1).GetValue(Of Integer)())
                    End If
            End Select
        End SyncLock
    End Sub

    ' A macro runs for MacroRunTime ms, then the device reports it stopped.
    Private Async Sub EndMacro(stream As NetworkStream, number As Integer)
        Await Task.Delay(MacroRunTime)
        SyncLock State
            State("macroRun") = New JsonArray(0, number)
            Send(stream, "macroRun", "set", State("macroRun"))
        End SyncLock
    End Sub

    Private Sub Send(stream As NetworkStream, id As String, type As String, value As JsonNode)
        Dim reply As New JsonObject From {{"id", id}, {"type", type}, {"value", value.DeepClone()}}
        Dim payload As Byte() = Encoding.UTF8.GetBytes(reply.ToJsonString())
        Dim frame(payload.Length + 6) As Byte
        frame(0) = &HEB
        frame(1) = &HA6
        frame(3) = CByte((payload.Length + 2) And &HFF)
        frame(4) = CByte((payload.Length + 2) >> 8)
        payload.CopyTo(frame, 5)
        Dim crc As Integer = Crc16(frame, frame.Length - 2)
        frame(frame.Length - 2) = CByte(crc And &HFF)
        frame(frame.Length - 1) = CByte(crc >> 8)
        Try
            stream.Write(frame, 0, frame.Length)
        Catch ex As Exception
            ' The program has disconnected.
        End Try
    End Sub

    ' CRC-16/MODBUS: init FFFF, reflected polynomial A001, no final XOR.
    Private Shared Function Crc16(data As Byte(), length As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To length - 1
            crc = crc Xor data(i)
            For bit As Integer = 0 To 7
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function

End Class
