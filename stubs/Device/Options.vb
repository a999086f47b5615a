' Part of the stand-in for the instruments (stubs/Device): its command line, and the models it can be.
Imports System.IO

Public Class Options

    Public Const Usage As String =
        "Usage: mono Device.exe [--model NAME[/Vn] | --id N] [--address N] [--host IP] [--port N] [--rtu-port N]" & vbLf &
        "                       [--wed-port N] [--udp-port N] [--firmware A.B.C] [--serial N] [--baud N]" & vbLf &
        "                       [--parity NONE|EVEN|ODD] [--files DIR] [--gateway-type N] [--log FILE]" & vbLf &
        "  --model     the model to report (Nome/Versao of the Equipamento table; default WUC211, i.e. WUC211/V1)" & vbLf &
        "  --id        the same by its Equipamento Id (24 = WUC211/V1)" & vbLf &
        "  --address   Modbus address of the device (default 1)" & vbLf &
        "  --host      address to listen on (default 127.0.0.1)" & vbLf &
        "  --port      Modbus/TCP port (default 502; 0 = off)" & vbLf &
        "  --rtu-port  Modbus RTU over a TCP stream, for socat's pseudo-terminal (default 0 = off)" & vbLf &
        "  --wed-port  WED701 ""DL200"" text commands, and Modbus/TCP (default 6342; 0 = off)" & vbLf &
        "  --udp-port  gateway discovery "" RequestIP"" (default 4048; 0 = off)" & vbLf &
        "  --firmware  firmware version reported (default 2.8.16)" & vbLf &
        "  --serial    serial number reported (default 1)" & vbLf &
        "  --baud, --parity  the link settings held in the device's port registers (default 9600, NONE)" & vbLf &
        "  --files     the WED701's memory card: a folder (default <temp>/garravel-wed701)" & vbLf &
        "  --gateway-type  the type code of the discovery answer (default 21 for WED701, 26 for WUC712, else 16)" & vbLf &
        "  --log       append the wire log to FILE (default: standard output)"

    ''' <summary>The models the program routes by Equipamento Id (frmOnline, Mod_Comm.16): Nome, Versao, Id.</summary>
    Public Shared ReadOnly Models As Object()() = {
        New Object() {"WUI211", 1, 1}, New Object() {"WUC711", 1, 2}, New Object() {"WMP511", 1, 4},
        New Object() {"WUI211-16", 2, 5}, New Object() {"WUI211", 2, 6}, New Object() {"WMB101", 1, 11},
        New Object() {"WUC401", 1, 12}, New Object() {"WUC401", 2, 13}, New Object() {"WUC401", 3, 14},
        New Object() {"WUC401", 4, 15}, New Object() {"WBT306", 1, 19}, New Object() {"WED701", 1, 21},
        New Object() {"WUI101", 1, 22}, New Object() {"WUC211", 1, 24}, New Object() {"WUC211", 2, 25},
        New Object() {"WUC712", 1, 26}, New Object() {"WUI301", 1, 27}, New Object() {"WCC201", 1, 30},
        New Object() {"WTC211", 1, 31}, New Object() {"WBT306", 2, 34}, New Object() {"WMT305", 1, 36},
        New Object() {"WMT306", 1, 37}, New Object() {"WMT305", 2, 38}, New Object() {"WMT306", 2, 39},
        New Object() {"WUI101", 2, 40}, New Object() {"WMT305", 3, 41}, New Object() {"WMT306", 3, 42}}

    Public ModelId As Integer = 24
    Public Address As Integer = 1
    Public Host As String = "127.0.0.1"
    Public TcpPort As Integer = 502
    Public RtuPort As Integer = 0
    Public WedPort As Integer = 6342
    Public UdpPort As Integer = 4048
    Public Firmware As String = "2.8.16"
    Public FirmwareParts As Integer() = {2, 8, 16}
    Public Serial As Integer = 1
    Public Baud As Integer = 9600
    Public Parity As String = "NONE"
    Public FilesDir As String = Path.Combine(Path.GetTempPath(), "garravel-wed701")
    Public GatewayType As Integer = -1
    Public LogFile As String = ""

    Public ReadOnly Property ModelName As String
        Get
            For Each m In Models
                If CInt(m(2)) = ModelId Then Return CStr(m(0)) & "/V" & CStr(m(1))
            Next
            Return "Id " & ModelId
        End Get
    End Property

    Public Shared Function Parse(ByVal args As String()) As Options
        Dim o As New Options
        Dim i As Integer = 0
        Do While i < args.Length
            Dim name As String = args(i).ToLowerInvariant()
            If i + 1 >= args.Length Then Throw New ArgumentException("missing value for " & args(i))
            Dim value As String = args(i + 1)
            Select Case name
                Case "--model" : o.ModelId = FindModel(value)
                Case "--id" : o.ModelId = Number(value, 0, 65535)
                Case "--address" : o.Address = Number(value, 1, 247)
                Case "--host" : o.Host = value
                Case "--port" : o.TcpPort = Number(value, 0, 65535)
                Case "--rtu-port" : o.RtuPort = Number(value, 0, 65535)
                Case "--wed-port" : o.WedPort = Number(value, 0, 65535)
                Case "--udp-port" : o.UdpPort = Number(value, 0, 65535)
                Case "--firmware"
                    Dim parts As String() = value.Split("."c)
                    If parts.Length <> 3 Then Throw New ArgumentException("--firmware takes A.B.C")
                    o.FirmwareParts = New Integer() {Number(parts(0), 0, 255), Number(parts(1), 0, 255), Number(parts(2), 0, 255)}
                    o.Firmware = value
                Case "--serial" : o.Serial = Number(value, 0, 65535)
                Case "--baud" : o.Baud = Number(value, 1200, 115200)
                Case "--parity"
                    o.Parity = value.ToUpperInvariant()
                    If o.Parity <> "NONE" AndAlso o.Parity <> "EVEN" AndAlso o.Parity <> "ODD" Then Throw New ArgumentException("--parity takes NONE, EVEN or ODD")
                Case "--files" : o.FilesDir = value
                Case "--gateway-type" : o.GatewayType = Number(value, 0, 65535)
                Case "--log" : o.LogFile = value
                Case Else : Throw New ArgumentException("unknown option " & args(i))
            End Select
            i += 2
        Loop
        If o.GatewayType < 0 Then o.GatewayType = If(o.ModelId = 21, 21, If(o.ModelId = 26, 26, 16))
        Return o
    End Function

    ''' <summary>"WUC211" is its first version, "WUC211/V2" the second, as the program shows them.</summary>
    Private Shared Function FindModel(ByVal value As String) As Integer
        Dim name As String = value
        Dim version As Integer = 1
        Dim slash As Integer = value.IndexOf("/V", StringComparison.OrdinalIgnoreCase)
        If slash > 0 Then
            name = value.Substring(0, slash)
            version = Number(value.Substring(slash + 2), 0, 99)
        End If
        For Each m In Models
            If String.Equals(CStr(m(0)), name, StringComparison.OrdinalIgnoreCase) AndAlso CInt(m(1)) = version Then Return CInt(m(2))
        Next
        Throw New ArgumentException("unknown model " & value)
    End Function

    Private Shared Function Number(ByVal value As String, ByVal min As Integer, ByVal max As Integer) As Integer
        Dim n As Integer
        If Not Integer.TryParse(value, n) OrElse n < min OrElse n > max Then Throw New ArgumentException("not a number from " & min & " to " & max & ": " & value)
        Return n
    End Function

End Class
