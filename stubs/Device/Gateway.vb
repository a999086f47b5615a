' Part of the stand-in for the instruments (stubs/Device): the gateways' UDP answers (frmWGE701). The
' program's Find broadcasts " RequestIP from <host>" to port 4048 (the Winsock stand-in sends it to
' 127.0.0.1, or GARRAVEL_BROADCAST_HOST); the answer goes back to the sender, in the layout that
' frmWGE701.SckUDP_DataArrival reads for the device's type code. " ChangeALL" (and "2ChangeALL") carry new
' settings for the device whose MAC they name; the device takes them and echoes the command, whose
' bytes sit where the program reads the answer's.
Imports System.Net
Imports System.Net.Sockets

Public Class Gateway

    Private mType As Integer
    Private mIp As Byte()
    Private mMac As Byte() = {2, 0, 0, 0, 0, 1}
    Private mMask As Byte() = {255, 0, 0, 0}
    Private mGatewayIp As Byte() = {0, 0, 0, 0}
    ''' <summary>Port settings as the screen's lists number them: rate 0 = 9600 ... 4 = 115200;
    ''' parity 0 = NONE, 1 = ODD, 2 = EVEN.</summary>
    Private mBaud As Byte
    Private mTimeOut As Integer = 500
    Private mParity As Byte
    Private mSerial As Integer
    Private mFirmware As Integer()
    Private mByPass As Byte = 0
    Private mKeepAlive As Byte = 0

    Public Sub New(ByVal opts As Options)
        mType = opts.GatewayType
        mIp = IPAddress.Parse(opts.Host).GetAddressBytes()
        mBaud = CByte(Math.Max(0, Array.IndexOf(New Integer() {9600, 19200, 38400, 57600, 115200}, opts.Baud)))
        mParity = CByte(Array.IndexOf(New String() {"NONE", "ODD", "EVEN"}, opts.Parity))
        mSerial = opts.Serial
        mFirmware = opts.FirmwareParts
    End Sub

    ''' <summary>Answers datagrams on host:port, each to its sender.</summary>
    Public Shared Sub Start(ByVal host As IPAddress, ByVal port As Integer, ByVal gate As Gateway)
        Dim udp As UdpClient
        Try
            udp = New UdpClient(New IPEndPoint(host, port))
        Catch ex As SocketException
            Device.Log("start", "cannot listen on udp " & host.ToString() & ":" & port & ": " & ex.Message)
            Return
        End Try
        Device.Log("start", "listening on udp " & host.ToString() & ":" & port)
        Dim channel As String = "udp:" & port
        Dim t As New Threading.Thread(Sub()
                                          Do
                                              Dim from As New IPEndPoint(IPAddress.Any, 0)
                                              Dim request As Byte()
                                              Try
                                                  request = udp.Receive(from)
                                              Catch ex As SocketException
                                                  Continue Do
                                              End Try
                                              Device.LogFrame(channel, "RX", request, request.Length, True)
                                              Dim reply As Byte() = gate.Answer(request)
                                              If reply Is Nothing Then Continue Do
                                              Device.LogFrame(channel, "TX", reply, reply.Length, True)
                                              udp.Send(reply, reply.Length, from)
                                          Loop
                                      End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Function Answer(ByVal request As Byte()) As Byte()
        SyncLock Me
            Dim text As String = Device.Latin1.GetString(request)
            If text.StartsWith(" RequestIP") Then Return Discovery()
            If text.StartsWith(" ChangeALL") AndAlso request.Length >= 39 AndAlso SameMac(request) Then
                ' Old MAC 11-16, IP 17-20, MAC 21-26, mask 27-30, rate 31, time-out 32-33, parity 34,
                ' serial 35-36, firmware 37-39, then the mode byte (and keep-alive) where sent.
                mIp = Slice(request, 16, 4) : mMac = Slice(request, 20, 6) : mMask = Slice(request, 26, 4)
                If mType = 26 Then
                    If request.Length >= 44 Then mGatewayIp = Slice(request, request.Length - 4, 4)
                Else
                    mBaud = request(30) : mTimeOut = request(31) * 256 + request(32) : mParity = request(33)
                    If request.Length >= 40 Then mByPass = request(39)
                    If request.Length >= 41 Then mKeepAlive = request(40)
                End If
                mSerial = request(34) * 256 + request(35)
                Return CType(request.Clone(), Byte())
            End If
            If text.StartsWith("2ChangeALL") AndAlso request.Length >= 39 AndAlso SameMac(request) Then
                ' Old MAC, IP, MAC, mask, gateway 31-34, serial 35-36, firmware.
                mIp = Slice(request, 16, 4) : mMac = Slice(request, 20, 6) : mMask = Slice(request, 26, 4)
                mGatewayIp = Slice(request, 30, 4) : mSerial = request(34) * 256 + request(35)
                Return CType(request.Clone(), Byte())
            End If
            Return Nothing
        End SyncLock
    End Function

    Private Function SameMac(ByVal request As Byte()) As Boolean
        For i As Integer = 0 To 5
            If request(10 + i) <> mMac(i) Then Return False
        Next
        Return True
    End Function

    Private Shared Function Slice(ByVal bytes As Byte(), ByVal start As Integer, ByVal count As Integer) As Byte()
        Dim part(count - 1) As Byte
        Array.Copy(bytes, start, part, 0, count)
        Return part
    End Function

    ''' <summary>
    ''' The answer to Find. Types 16, 21, 32 and 35 (one port): " RequestIP", type, IP, MAC, mask, rate,
    ''' time-out, parity, serial, firmware, then the mode byte (and 35's command offset, 21's keep-alive)
    ''' where the screen reads them. Types 20 and 33: four ports of rate, time-out, parity and address
    ''' range. Type 26: "2RequestIP", a 2-byte type, IP, MAC, mask, gateway, serial and firmware.
    ''' </summary>
    Private Function Discovery() As Byte()
        Dim b As New List(Of Byte)
        Dim major As Integer = mFirmware(0), minor As Integer = mFirmware(1), revision As Integer = mFirmware(2)
        Dim firmware As Byte() = {CByte(major), CByte(minor), CByte(revision)}
        Dim serial As Byte() = {CByte(mSerial >> 8), CByte(mSerial And &HFF)}
        Dim timeOut As Byte() = {CByte(mTimeOut >> 8), CByte(mTimeOut And &HFF)}
        If mType = 26 Then
            b.AddRange(Device.Latin1.GetBytes("2RequestIP"))
            b.Add(0) : b.Add(26)
            b.AddRange(mIp) : b.AddRange(mMac) : b.AddRange(mMask)
            b.AddRange(If(major > 2 OrElse (major = 2 AndAlso minor >= 3), mGatewayIp, New Byte() {0, 0, 0, 0}))
            b.AddRange(serial) : b.AddRange(firmware)
            If Not (major > 2 OrElse (major = 2 AndAlso minor >= 3)) Then b.Add(0) : b.AddRange(mGatewayIp)
            Return b.ToArray()
        End If
        b.AddRange(Device.Latin1.GetBytes(" RequestIP"))
        b.Add(CByte(mType And &HFF))
        b.AddRange(mIp) : b.AddRange(mMac) : b.AddRange(mMask)
        b.Add(mBaud) : b.AddRange(timeOut) : b.Add(mParity) : b.AddRange(serial) : b.AddRange(firmware)
        If mType = 20 OrElse mType = 33 Then
            b.Add(0) : b.Add(0)
            For port As Integer = 1 To 3
                b.Add(mBaud) : b.AddRange(timeOut) : b.Add(mParity) : b.Add(0)
                If port < 3 Then b.Add(0)
            Next
            b.Add(mByPass)
            If mType = 33 Then b.Add(0)
        ElseIf mType = 21 Then
            If major > 1 OrElse (major = 1 AndAlso (minor > 0 OrElse revision >= 25)) Then b.Add(mByPass) : b.Add(mKeepAlive)
        Else
            If minor >= 2 OrElse mType = 35 Then b.Add(mByPass)
            If mType = 35 Then b.Add(0) : b.Add(0)
        End If
        Return b.ToArray()
    End Function

End Class
