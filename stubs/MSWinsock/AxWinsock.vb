' Stand-in for the Microsoft Winsock ActiveX control (AxMSWinsockLib.AxWinsock and MSWinsockLib's
' constants), which can't be had here. It does the work over System.Net.Sockets: UDP bind, send,
' receive (DataArrival, then GetData) and close. Text goes out and comes back one byte a character in
' the ANSI code page, as the ActiveX control did. A datagram to the broadcast address 255.255.255.255
' goes to the host named by the environment variable GARRAVEL_BROADCAST_HOST, this machine
' (127.0.0.1) when it is not set. A failed bind or send raises the Winsock error number (Err.Number,
' e.g. 10049). Only the members the program calls are here.
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms

Namespace Global.MSWinsockLib

    Public Enum ProtocolConstants
        sckTCPProtocol = 0
        sckUDPProtocol = 1
    End Enum

End Namespace

Namespace Global.AxMSWinsockLib

    Public Class DMSWinsockControlEvents_DataArrivalEvent
        Inherits EventArgs

        Public bytesTotal As Integer

        Public Sub New(ByVal bytesTotal As Integer)
            Me.bytesTotal = bytesTotal
        End Sub
    End Class

    Public Class DMSWinsockControlEvents_ErrorEvent
        Inherits EventArgs

        Public number As Short
        Public description As String

        Public Sub New(ByVal number As Short, ByVal description As String)
            Me.number = number
            Me.description = description
        End Sub
    End Class

    Public Class AxWinsock
        Inherits Control
        Implements ISupportInitialize

        Public Event DataArrival As EventHandler(Of DMSWinsockControlEvents_DataArrivalEvent)
        Public Event [Error] As EventHandler(Of DMSWinsockControlEvents_ErrorEvent)
        Public Event ConnectEvent As EventHandler
        Public Event SendComplete As EventHandler

        Private mClient As UdpClient
        Private mContext As SynchronizationContext
        Private ReadOnly mReceived As New Queue(Of Byte())

        Public Sub New()
            Visible = False
        End Sub

        Public Property OcxState As AxHost.State
        Public Property Protocol As MSWinsockLib.ProtocolConstants
        Public Property RemoteHost As String = ""
        Public Property RemotePort As Integer
        Public Property LocalPort As Integer

        Public ReadOnly Property LocalHostName As String
            Get
                Return Dns.GetHostName()
            End Get
        End Property

        ''' <summary>Opens the UDP socket on the local port (and address, when one is given) and starts
        ''' listening for datagrams.</summary>
        Public Sub Bind(Optional ByVal localPort As Object = Nothing, Optional ByVal localIP As Object = Nothing)
            If localPort IsNot Nothing Then Me.LocalPort = CInt(localPort)
            Dim address As IPAddress = IPAddress.Any
            If localIP IsNot Nothing AndAlso CStr(localIP) <> "" Then address = IPAddress.Parse(CStr(localIP))
            Try
                mClient = New UdpClient(New IPEndPoint(address, Me.LocalPort)) With {.EnableBroadcast = True}
            Catch ex As SocketException
                Throw New COMException(ex.Message, ex.ErrorCode)
            End Try
            mContext = If(SynchronizationContext.Current, New SynchronizationContext)
            mClient.BeginReceive(AddressOf Received, mClient)
        End Sub

        Private Sub Received(ByVal result As IAsyncResult)
            Dim client = CType(result.AsyncState, UdpClient)
            Dim from As IPEndPoint = Nothing
            Try
                Dim data = client.EndReceive(result, from)
                mContext.Post(Sub() Arrived(client, data), Nothing)
            Catch ex As ObjectDisposedException
                Return
            Catch ex As SocketException
                mContext.Post(Sub() If client Is mClient Then RaiseEvent [Error](Me, New DMSWinsockControlEvents_ErrorEvent(CShort(ex.ErrorCode), ex.Message)), Nothing)
            End Try
            Try
                client.BeginReceive(AddressOf Received, client)
            Catch ex As ObjectDisposedException
            End Try
        End Sub

        Private Sub Arrived(ByVal client As UdpClient, ByVal data As Byte())
            If client IsNot mClient Then Return
            mReceived.Enqueue(data)
            RaiseEvent DataArrival(Me, New DMSWinsockControlEvents_DataArrivalEvent(data.Length))
        End Sub

        ''' <summary>Hands over the oldest datagram received, cut to maxLen bytes, as text.</summary>
        Public Sub GetData(ByRef data As Object, Optional ByVal type As Object = Nothing, Optional ByVal maxLen As Object = Nothing)
            Dim bytes As Byte() = If(mReceived.Count > 0, mReceived.Dequeue(), New Byte() {})
            Dim count As Integer = bytes.Length
            If maxLen IsNot Nothing Then count = Math.Min(count, CInt(maxLen))
            data = System.Text.Encoding.Default.GetString(bytes, 0, count)
        End Sub

        ''' <summary>Sends one datagram to RemoteHost:RemotePort, binding first when the socket is not open.</summary>
        Public Sub SendData(ByVal data As Object)
            If mClient Is Nothing Then Bind()
            Dim bytes As Byte() = If(TypeOf data Is Byte(), CType(data, Byte()), System.Text.Encoding.Default.GetBytes(CStr(data)))
            Dim host As String = RemoteHost
            Dim address As IPAddress = Nothing
            If IPAddress.TryParse(host, address) AndAlso address.Equals(IPAddress.Broadcast) Then
                host = Environment.GetEnvironmentVariable("GARRAVEL_BROADCAST_HOST")
                If String.IsNullOrEmpty(host) Then host = "127.0.0.1"
            End If
            Try
                mClient.Send(bytes, bytes.Length, host, RemotePort)
            Catch ex As SocketException
                Throw New COMException(ex.Message, ex.ErrorCode)
            End Try
            RaiseEvent SendComplete(Me, EventArgs.Empty)
        End Sub

        Public Sub Close()
            If mClient IsNot Nothing Then mClient.Close()
            mClient = Nothing
            mReceived.Clear()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
