' Stand-in for the instruments that Garravel talks to (WUI211, WUC711, WUC211, WMT305 ... and the WED701
' data logger and the WGE701 gateway), which can't be had here. A plain device on this machine: it answers
' from a bank of holding registers, as the program's own communication code (Mod_Comm and the screens that
' build frames) reads the replies. Started beside the program, it listens on 127.0.0.1 for:
'   - Modbus/TCP (the program's frame: five zero bytes, the length, the RTU frame without CRC), port 502;
'   - Modbus RTU (with CRC) on a TCP port that socat joins to a pseudo-terminal, the program's COM port;
'   - the WED701's "DL200 ..." text commands, port 6342 (DataLogger.vb);
'   - the gateways' UDP discovery (" RequestIP") and settings (" ChangeALL"), port 4048 (Gateway.vb).
' Each frame that crosses the wire is logged on one line, in hex. Its command line: Options.vb.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Device

    ''' <summary>One byte a character both ways (ISO-8859-1), as the program's Chr/Asc frames are.</summary>
    Public ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Private mLog As TextWriter = Console.Out
    Private ReadOnly mLogLock As New Object

    Function Main(ByVal args As String()) As Integer
        Dim opts As Options
        Try
            opts = Options.Parse(args)
        Catch ex As ArgumentException
            Console.Error.WriteLine(ex.Message)
            Console.Error.WriteLine(Options.Usage)
            Return 2
        End Try
        If opts.LogFile <> "" Then mLog = TextWriter.Synchronized(New StreamWriter(opts.LogFile, True, Latin1) With {.AutoFlush = True})

        Dim unit As New Instrument(opts)
        Dim host As IPAddress = IPAddress.Parse(opts.Host)
        Log("start", String.Format("model {0} (id {1}), address {2}, firmware {3}, serial {4}", opts.ModelName, opts.ModelId, opts.Address, opts.Firmware, opts.Serial))

        Dim logger As DataLogger = Nothing
        If opts.WedPort > 0 Then logger = New DataLogger(opts.FilesDir)
        If opts.TcpPort > 0 Then Listen(host, opts.TcpPort, Sub(c) ServeModbusTcp(c, unit, Nothing, "tcp:" & opts.TcpPort))
        If opts.RtuPort > 0 Then Listen(host, opts.RtuPort, Sub(c) ServeModbusRtu(c, unit, "rtu:" & opts.RtuPort))
        If opts.WedPort > 0 Then Listen(host, opts.WedPort, Sub(c) ServeModbusTcp(c, unit, logger, "wed:" & opts.WedPort))
        If opts.UdpPort > 0 Then Gateway.Start(host, opts.UdpPort, New Gateway(opts))

        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function

    ''' <summary>Writes one line of the wire log: time, channel, and the text (a frame in hex).</summary>
    Public Sub Log(ByVal channel As String, ByVal text As String)
        SyncLock mLogLock
            mLog.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & " " & channel & " " & text)
            mLog.Flush()
        End SyncLock
    End Sub

    ''' <summary>Logs a frame: direction (RX from the program, TX to it) and its bytes in hex; text
    ''' frames also show their printable form.</summary>
    Public Sub LogFrame(ByVal channel As String, ByVal direction As String, ByVal bytes As Byte(), ByVal count As Integer, Optional ByVal isText As Boolean = False)
        Dim sb As New StringBuilder(direction)
        For i As Integer = 0 To count - 1
            sb.Append(" "c).Append(bytes(i).ToString("X2"))
        Next
        If isText Then
            sb.Append("  |")
            For i As Integer = 0 To count - 1
                sb.Append(If(bytes(i) >= 32 AndAlso bytes(i) < 127, ChrW(bytes(i)), "."c))
            Next
            sb.Append("|"c)
        End If
        Log(channel, sb.ToString())
    End Sub

    ''' <summary>Accepts connections on host:port, each served on its own thread. A port that can't be
    ''' bound is reported and left out; the other services go on.</summary>
    Private Sub Listen(ByVal host As IPAddress, ByVal port As Integer, ByVal serve As Action(Of TcpClient))
        Dim listener As New TcpListener(host, port)
        Try
            listener.Start()
        Catch ex As SocketException
            Log("start", "cannot listen on " & host.ToString() & ":" & port & ": " & ex.Message)
            Return
        End Try
        Log("start", "listening on tcp " & host.ToString() & ":" & port)
        Dim t As New Thread(Sub() Accept(listener, serve)) With {.IsBackground = True}
        t.Start()
    End Sub

    ''' <summary>Serves each connection that comes in on its own thread, and closes it when done.</summary>
    Private Sub Accept(ByVal listener As TcpListener, ByVal serve As Action(Of TcpClient))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub()
                                         Try
                                             serve(client)
                                         Catch ex As IOException
                                         Catch ex As SocketException
                                         Catch ex As ObjectDisposedException
                                         Finally
                                             client.Close()
                                         End Try
                                     End Sub) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    ''' <summary>
    ''' Modbus/TCP as the program frames it (MCO_FunboolEnviaDado): a 6-byte header (transaction,
    ''' protocol, length) before the RTU frame without CRC. The reply carries the same header, its length
    ''' set. Frames to another unit get exception 0Bh (no answer from the target), as a gateway gives.
    ''' With a data logger (port 6342), text that starts with "DL200" is a logger command, sent with no
    ''' header (the WED701, id 21, while frmOnline is closed); its reply goes back as it is.
    ''' </summary>
    Private Sub ServeModbusTcp(ByVal client As TcpClient, ByVal unit As Instrument, ByVal logger As DataLogger, ByVal channel As String)
        Dim stream As NetworkStream = client.GetStream()
        Dim buffer As New List(Of Byte)
        Dim chunk(4095) As Byte
        Do
            Dim n As Integer = stream.Read(chunk, 0, chunk.Length)
            If n <= 0 Then Exit Do
            For i As Integer = 0 To n - 1
                buffer.Add(chunk(i))
            Next
            ' Text commands come without a terminator: what arrives in one burst is one command.
            If logger IsNot Nothing AndAlso buffer.Count >= 1 AndAlso buffer(0) = AscW("D"c) Then
                Do While stream.DataAvailable OrElse WaitData(client, 30)
                    n = stream.Read(chunk, 0, chunk.Length)
                    If n <= 0 Then Exit Do
                    For i As Integer = 0 To n - 1
                        buffer.Add(chunk(i))
                    Next
                Loop
                Dim request As Byte() = buffer.ToArray()
                buffer.Clear()
                LogFrame(channel, "RX", request, request.Length, True)
                Dim reply As Byte() = logger.Answer(request)
                LogFrame(channel, "TX", reply, reply.Length, True)
                stream.Write(reply, 0, reply.Length)
                Continue Do
            End If
            Do While buffer.Count >= 6
                Dim length As Integer = buffer(4) * 256 + buffer(5)
                If buffer.Count < 6 + length Then Exit Do
                Dim frame As Byte() = buffer.GetRange(0, 6 + length).ToArray()
                buffer.RemoveRange(0, 6 + length)
                LogFrame(channel, "RX", frame, frame.Length)
                If length < 2 Then Continue Do
                Dim request(length - 1) As Byte
                Array.Copy(frame, 6, request, 0, length)
                Dim answer As Byte()
                If request(0) <> unit.Address Then
                    answer = Instrument.Exception(request, Instrument.ExcGatewayTarget)
                Else
                    answer = unit.Answer(request)
                End If
                If answer Is Nothing Then Continue Do
                Dim reply(6 + answer.Length - 1) As Byte
                reply(0) = frame(0) : reply(1) = frame(1) : reply(2) = frame(2) : reply(3) = frame(3)
                reply(4) = CByte(answer.Length \ 256) : reply(5) = CByte(answer.Length Mod 256)
                Array.Copy(answer, 0, reply, 6, answer.Length)
                LogFrame(channel, "TX", reply, reply.Length)
                stream.Write(reply, 0, reply.Length)
            Loop
        Loop
    End Sub

    ''' <summary>
    ''' Modbus RTU as on the serial line (frame, then CRC-16 low byte first), carried by a TCP stream that
    ''' socat joins to the pseudo-terminal the program opens as its COM port. A frame ends when the line
    ''' stays quiet (3.5 characters at the slowest rate the program offers, rounded up to 40 ms); a frame
    ''' with a wrong CRC or for another address gets no reply, as on a bus.
    ''' </summary>
    Private Sub ServeModbusRtu(ByVal client As TcpClient, ByVal unit As Instrument, ByVal channel As String)
        Dim stream As NetworkStream = client.GetStream()
        Dim chunk(4095) As Byte
        Do
            Dim n As Integer = stream.Read(chunk, 0, chunk.Length)
            If n <= 0 Then Exit Do
            Dim frame As New List(Of Byte)
            For i As Integer = 0 To n - 1
                frame.Add(chunk(i))
            Next
            Do While stream.DataAvailable OrElse WaitData(client, 40)
                n = stream.Read(chunk, 0, chunk.Length)
                If n <= 0 Then Exit Do
                For i As Integer = 0 To n - 1
                    frame.Add(chunk(i))
                Next
            Loop
            Dim bytes As Byte() = frame.ToArray()
            LogFrame(channel, "RX", bytes, bytes.Length)
            If bytes.Length < 4 Then Continue Do
            Dim request(bytes.Length - 3) As Byte
            Array.Copy(bytes, request, request.Length)
            Dim crc As Integer = Crc16(request, request.Length)
            If bytes(bytes.Length - 2) <> (crc And &HFF) OrElse bytes(bytes.Length - 1) <> (crc >> 8) Then
                Log(channel, "CRC error, no reply")
                Continue Do
            End If
            If request(0) <> unit.Address Then Continue Do
            Dim answer As Byte() = unit.Answer(request)
            If answer Is Nothing Then Continue Do
            Dim reply(answer.Length + 1) As Byte
            Array.Copy(answer, reply, answer.Length)
            crc = Crc16(answer, answer.Length)
            reply(answer.Length) = CByte(crc And &HFF)
            reply(answer.Length + 1) = CByte(crc >> 8)
            LogFrame(channel, "TX", reply, reply.Length)
            stream.Write(reply, 0, reply.Length)
        Loop
    End Sub

    ''' <summary>True when data arrives on the connection within the given milliseconds.</summary>
    Private Function WaitData(ByVal client As TcpClient, ByVal milliseconds As Integer) As Boolean
        Return client.Client.Poll(milliseconds * 1000, SelectMode.SelectRead) AndAlso client.Available > 0
    End Function

    ''' <summary>CRC-16 of Modbus RTU (reflected polynomial A001h, start FFFFh), as MCO_Fun0GeraCRC.</summary>
    Public Function Crc16(ByVal bytes As Byte(), ByVal count As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To count - 1
            crc = crc Xor bytes(i)
            For bit As Integer = 1 To 8
                If (crc And 1) <> 0 Then
                    crc = (crc >> 1) Xor &HA001
                Else
                    crc >>= 1
                End If
            Next
        Next
        Return crc
    End Function

End Module
