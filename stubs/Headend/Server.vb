' Stand-in for the headend device (stubs/Headend), not part of the program.
' Serves headend n on 127.0.0.1 port basePort+n over TCP (CR LF lines, many per connection) and
' UDP (one command per datagram, the reply as one datagram to the sender).

Public Class HeadendServer
    ''' <summary>Index 1-4; Nothing where headends.txt defines no headend.</summary>
    Public ReadOnly Headends As HeadendState()
    Public ReadOnly Transponders As List(Of Transponder)
    Public ReadOnly BasePort As Integer

    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Private ReadOnly listeners As New List(Of TcpListener)
    Private ReadOnly udps As New List(Of UdpClient)
    Private ReadOnly clients As New List(Of TcpClient)
    Private ReadOnly threads As New List(Of Thread)
    Private stopping As Boolean

    Private Sub New(headends As HeadendState(), transponders As List(Of Transponder), basePort As Integer)
        Me.Headends = headends
        Me.Transponders = transponders
        Me.BasePort = basePort
    End Sub

    ''' <summary>Loads headends.txt and transponders.txt from dataFolder and starts serving.</summary>
    Public Shared Function Start(dataFolder As String, Optional basePort As Integer = 11220) As HeadendServer
        Dim tps = LoadTransponders(Path.Combine(dataFolder, "transponders.txt"))
        Dim srv As New HeadendServer(LoadHeadends(Path.Combine(dataFolder, "headends.txt"), tps, basePort), tps, basePort)
        Try
            For n = 1 To 4
                If srv.Headends(n) IsNot Nothing Then srv.Serve(srv.Headends(n), basePort + n)
            Next
        Catch
            srv.Stop()
            Throw
        End Try
        Return srv
    End Function

    ''' <summary>Closes every socket and ends every thread; the ports are free again on return.</summary>
    Public Sub [Stop]()
        SyncLock threads
            stopping = True
        End SyncLock
        For Each l In listeners
            l.Stop()
        Next
        For Each u In udps
            u.Close()
        Next
        Dim all As List(Of Thread)
        SyncLock threads
            all = threads.ToList()
        End SyncLock
        For Each th In all
            th.Join(2000)
        Next
        SyncLock threads
            For Each c In clients
                c.Close()
            Next
            clients.Clear()
        End SyncLock
    End Sub

    Private Sub Serve(he As HeadendState, port As Integer)
        Dim ep As New IPEndPoint(IPAddress.Loopback, port)
        Dim tcp As New TcpListener(ep)
        tcp.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        tcp.Start()
        listeners.Add(tcp)
        Dim udp As New UdpClient(ep)
        udps.Add(udp)
        Run(Sub() AcceptLoop(he, tcp))
        Run(Sub() UdpLoop(he, udp))
    End Sub

    Private Sub Run(body As ThreadStart)
        Dim th As New Thread(body) With {.IsBackground = True}
        SyncLock threads
            If stopping Then Return
            threads.Add(th)
        End SyncLock
        th.Start()
    End Sub

    ''' <summary>Waits up to 100 ms for data; False once Stop has been called.</summary>
    Private Function WaitReadable(s As Socket) As Boolean
        Do Until stopping
            If s.Poll(100000, SelectMode.SelectRead) Then Return Not stopping
        Loop
        Return False
    End Function

    Private Sub AcceptLoop(he As HeadendState, tcp As TcpListener)
        Try
            Do While WaitReadable(tcp.Server)
                Dim c = tcp.AcceptTcpClient()
                SyncLock threads
                    clients.Add(c)
                End SyncLock
                Run(Sub() ClientLoop(he, c))
            Loop
        Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        End Try
    End Sub

    ''' <summary>Collects bytes into lines (a command may come in pieces) and answers each line.</summary>
    Private Sub ClientLoop(he As HeadendState, c As TcpClient)
        Dim pending As New StringBuilder
        Dim buf(4095) As Byte
        Try
            Dim stream = c.GetStream()
            Do While WaitReadable(c.Client)
                Dim n = stream.Read(buf, 0, buf.Length)
                If n <= 0 Then Exit Do
                pending.Append(Latin1.GetString(buf, 0, n))
                Do
                    Dim text = pending.ToString()
                    Dim eol = text.IndexOfAny({ControlChars.Cr, ControlChars.Lf})
                    If eol < 0 Then Exit Do
                    pending.Remove(0, eol + 1)
                    If eol = 0 Then Continue Do
                    Dim reply = Latin1.GetBytes(he.Execute(text.Substring(0, eol)))
                    stream.Write(reply, 0, reply.Length)
                Loop
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        Finally
            c.Close()
            SyncLock threads
                clients.Remove(c)
            End SyncLock
        End Try
    End Sub

    Private Sub UdpLoop(he As HeadendState, udp As UdpClient)
        Do
            Try
                If Not WaitReadable(udp.Client) Then Return
                Dim remote As New IPEndPoint(IPAddress.Any, 0)
                Dim data = udp.Receive(remote)
                Dim line = Latin1.GetString(data).TrimEnd(ControlChars.Cr, ControlChars.Lf)
                If line = "" Then Continue Do
                Dim reply = Latin1.GetBytes(he.Execute(line))
                udp.Send(reply, reply.Length, remote)
            Catch ex As SocketException
                ' e.g. the sender of an earlier datagram has gone: keep serving
            Catch ex As ObjectDisposedException
                Return
            End Try
        Loop
    End Sub
End Class

Public Module Program
    ''' <summary>Headend.exe [dataFolder [basePort]]: serves until killed.</summary>
    Public Function Main(args As String()) As Integer
        Dim folder = If(args.Length > 0, args(0), AppDomain.CurrentDomain.BaseDirectory)
        Dim basePort = If(args.Length > 1, CInt(args(1)), 11220)
        Dim srv As HeadendServer
        Try
            srv = HeadendServer.Start(folder, basePort)
        Catch ex As Exception
            Console.Error.WriteLine("Headend stand-in: " & ex.Message)
            Return 1
        End Try
        For n = 1 To 4
            Dim he = srv.Headends(n)
            If he Is Nothing Then Continue For
            Dim cards = he.Slots.Count(Function(c) c IsNot Nothing)
            Console.WriteLine("Headend " & n & " (" & cards & " cards) on 127.0.0.1:" & (basePort + n) & " TCP+UDP")
        Next
        Console.Out.Flush()
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function
End Module
