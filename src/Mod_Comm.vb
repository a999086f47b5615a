' Holds the shared vocabulary of the program's device communication: link timings and serial
' defaults, bit flags for the online status word, the numeric command codes that entries in
' gAsyncCmmdSend carry, and two lookups for the link error messages. The gcstOL flags are distinct
' powers of two, so several states live in one Integer; they are set with Or and tested with And.
' The gcstAsyncOL codes are grouped in numeric blocks by device, and many blocks open with a
' download-online code at xx01 and an upload at xx02. No two gcstAsyncOL constants share a value.
' The enums and the gCmmd names reuse those same values under the names particular screens use, so
' an entry queued under either name compares equal. Module fields such as networkStream and the
' two status labels are shared by every caller and hold Nothing until some code assigns them.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets
Imports System.Threading
Imports Garravel.FormPLC
Imports MathNet.Numerics.LinearAlgebra.Double
Imports MathNet.Numerics.LinearAlgebra


Partial Module Mod_Comm
    ''' <summary>
    ''' A Const in a Module with no access keyword is Private, so PORT_NUM is visible to every
    ''' Partial part of Mod_Comm but not outside it.
    ''' </summary>
    Const PORT_NUM As Integer = 6342

    ' Tempo s monitorados por segundo
    Public Const gcstMonPerSecMin As Single = 0.1 ' min sample every 10 s
    ''' <summary>
    ''' With the minimum of 0.1 samples per second, the gap between samples is 1 / 0.1 = 10 s. With
    ''' the maximum of 5 it is 1 / 5 = 0.2 s, so the allowed rates span a factor of 50. Single keeps
    ''' the fractional minimum, which an Integer could not hold.
    ''' </summary>
    Public Const gcstMonPerSecMax As Single = 5 ' max = 5 sample per second


    ''' <summary>
    ''' Parity is named by text. Only even and odd have constants here, so any other parity setting
    ''' needs its own value.
    ''' </summary>
    Public Const gcstPar As String = "EVEN"
    Public Const gcstImpar As String = "ODD"

    ''' <summary>
    ''' Default speed for the serial link; the Enet connection type has no baud rate.
    ''' </summary>
    Public Const gcstDefaultBR As Integer = 9600

    ''' <summary>
    ''' These three link timings are plain Integers whose unit is set by the call that receives
    ''' them. Read as milliseconds, as .NET socket timeouts and Thread.Sleep take them, they are 10
    ''' s to wait on the socket, 30 s before closing it and 2 s between reconnect attempts.
    ''' </summary>
    Public Const gcstTimeOutSocket As Integer = 10000

    Public Const gcstTimeCloseSocket As Integer = 30000

    Public Const gcstReconnectWaitTime As Integer = 2000

    'Modbus Header
    '   Transaction Identifier	2 Bytes	0x0000 (0-65535) Identification of a MODBUS
    '   Request / Response transaction.
    '   Protocol Identifier	2 Bytes	0x000 0 = Modbus protocol
    '   Length	2 Bytes	0x0000 MB_LENGTH
    '   Unit Identifier	1 Byte

    Public Const gcstModbusTCPHeaderSize As Byte = 6


    ''' <summary>
    ''' Module-level Integers start at 0 and are shared by every caller, so a value left by one
    ''' screen is seen by the next.
    ''' </summary>
    Public fillDataGrid As Integer
    Public sensorSignal As Integer

    ''' <summary>
    ''' These references to status-bar labels are Nothing until assigned, so any code that writes
    ''' into them must first check that they are set.
    ''' </summary>
    Public gbarLbl_Rx As System.Windows.Forms.ToolStripStatusLabel
    Public gbarLbl_Tx As System.Windows.Forms.ToolStripStatusLabel

    ' modelos de comunicação

    Public Const gintTypeOfCompilation As Integer = 1 ' 0-PRO33 1-WC100, 2-WC100 SIMULADO, 3-WC100-VISAO_HARDWARE

    'REVISÂO DE SOFTWARE
    Public Const gstrBuild As System.String = "240424"

    Public gtypCmdLook As cmdlook

    Public gtypMonitTxError As typMonitTxError

    ''' <summary>
    ''' Each status bit is a distinct power of two, from 2^0 = 1 up to 2^16 = 65536, so any set of
    ''' them fits in one Integer and combines without carry. Example: online while monitoring is 1
    ''' Or 2 = 3. Then (3 And gcstOLTrendState) = 0 shows trend is off, and (3 And gcstOnlineState)
    ''' &lt;&gt; 0 shows the link is on.
    ''' </summary>
    Public Const gcstOnlineState As Integer = 1
    Public Const gcstOLMonitoringState As Integer = 2
    Public Const gcstOLTrendState As Integer = 4
    Public Const gcstOLCalibration As Integer = 8
    Public Const gcstOLUpdateFormConfig As Integer = 16
    Public Const gcstOLUpdateStatusAlarm As Integer = 32
    Public Const gcstOLMonitoringCalibration As Integer = 64
    ''' <summary>
    ''' From here the bits name per-device monitoring or metering modes. Each must stay a single
    ''' unused bit: a value that is not a power of two, or one already taken, would make And tests
    ''' report states that were never set.
    ''' </summary>
    Public Const gcstOLMonitAllWMB101 As Integer = 128
    Public Const gcstOLWUC401_Meter As Integer = 256
    Public Const gcstOLAnimation As Integer = 512
    Public Const gcstOLMonitAllWBT306 As Integer = 1024
    Public Const gcstOLMonitAllWUI101 As Integer = 2048
    Public Const gcstOLMonitAllWUC211 As Integer = 4096
    Public Const gcstOLMonitAllWUI301 As Integer = 8192
    Public Const gcstOLMonitAllWCC201 As Integer = 16384
    Public Const gcstOLMonitAllWTC211 As Integer = 32768
    ''' <summary>
    ''' 65536 is bit 16, so the next flag would be 131072. An Integer holds positive single bits up
    ''' to bit 30 before the sign bit.
    ''' </summary>
    Public Const gcstOLMonitAllWMT305 As Integer = 65536

    ''' <summary>
    ''' gintOnLineStatus as the screens test it: CommOpen is the online bit, gcstOnlineState.
    ''' </summary>
    Public Enum EnumOnLineStatus
        ''' <summary>
        ''' Because CommOpen equals gcstOnlineState (1), a status word can be tested with either
        ''' name, as in (status And EnumOnLineStatus.CommOpen) &lt;&gt; 0.
        ''' </summary>
        CommOpen = gcstOnlineState
    End Enum

    ''' <summary>
    ''' CommandIndex of the entries that frmWMP511 queues in gAsyncCmmdSend: the gcstAsyncOL codes
    ''' under the names that screen gives them.
    ''' </summary>
    Public Enum EnumAsyncCmmd
        ''' <summary>
        ''' Each member has exactly the value of the gcstAsyncOL constant it names, so SendSpanAD is
        ''' 13 and ReadSerial is 42. The values are not consecutive: 6, 13 to 15, and 40 to 43.
        ''' </summary>
        SPLocalWMP511 = gcstAsyncOLSendAlterarSpWMP511
        SendSpanAD = gcstAsyncOLSendCmdCalibrarSpanAD
        SendZeroAD1 = gcstAsyncOLSendCmdCalibrarZeroAD1
        SendSpanAD1 = gcstAsyncOLSendCmdCalibrarSpanAD1
        ZEROSAna = gcstAsyncOLSendCmdCalibrarZeroSAna
        SPANAna = gcstAsyncOLSendCmdCalibrarSpanSAna
        ReadSerial = gcstAsyncOLSendCmdCalibrarLerSerial
        WriteSerial = gcstAsyncOLSendCmdCalibrarEscreverSerial
    End Enum

    ''' <summary>
    ''' Values of gbytTipoConexao: Enet is the network link (Ethernet or WiFi); the values below it
    ''' use the serial port.
    ''' </summary>
    Public Enum CommConnectType
        ''' <summary>
        ''' Only the network value is named, as 2; any other value of gbytTipoConexao falls outside
        ''' this enum.
        ''' </summary>
        Enet = 2
    End Enum

    ''' <summary>
    ''' Messages of a link that could not be used: "not opened" text and its title (strings 102 and 103).
    ''' </summary>
    Public Function gc_strMsgCommNotOpened(ByVal pintLanguage As Integer) As String
        ' The language number is added to the string index, so pintLanguage 0 returns entry 102 of
        ' GetStrings.
        Return GetStrings(102 + pintLanguage)
    End Function
    ''' <summary>
    ''' Same scheme with base index 103, so pintLanguage 0 returns entry 103.
    ''' </summary>
    Public Function gc_strMsgCommConfigSoftDevice(ByVal pintLanguage As Integer) As String
        Return GetStrings(103 + pintLanguage)
    End Function

    ''' <summary>
    ''' Device ids of the WiMo line that the WUC711 upload tells apart. Only the WUC711 has a device
    ''' id in this program (Equipamento.EqId 2); the others get ids that no device here has, so
    ''' their cases are never taken.
    ''' </summary>
    Public Enum enuWiMoWUC711lp
        WUC711 = 2
    End Enum
    Public Enum enuWiMoCLD133lp
        ''' <summary>
        ''' The negative ids run -1 down to -6, one per enum in declaration order. None equals
        ''' another or a real EqId, so at most the WUC711 branch of a Select on the id can match.
        ''' </summary>
        WIMOCLD133_for_CO2_Disolvido = -1
    End Enum
    Public Enum enuWiMoCLD132lp
        WIMOCLD132 = -2
    End Enum
    Public Enum enuWiMoWIPI311lp
        wimoPHmV_WIPI311 = -3
    End Enum
    Public Enum enuWiMoWIMOCOND221lp
        wimocond221 = -4
    End Enum
    Public Enum enuWiMoWPD312lp
        WIMOWPD312 = -5
    End Enum
    Public Enum enuWiMoWPD313lp
        WIMOWPD313 = -6
    End Enum

    ''' <summary>
    ''' The WUI211 calibration commands under the names frmWUC711Calibration queues them with; the
    ''' values are the gcstAsyncOL codes of the same commands.
    ''' </summary>
    Public Enum eTabCommand
        ''' <summary>
        ''' Members start at 16 and follow the declaration order of their gcstAsyncOL constants.
        ''' Casting a code to eTabCommand gives a named member only for these 13 values.
        ''' </summary>
        WUI211_senhaCalibrar = gcstAsyncOLSendSenhaCalibWUI211
        WUI211_calibAD_Zero = gcstAsyncOLSendCalibWUI211Zero
        WUI211_calibAD_Span_10V = gcstAsyncOLSendCalibWUI211Span10V
        WUI211_calibAD_Span_176mV = gcstAsyncOLSendCalibWUI211Span176mV
        WUI211_calibAD_Span_88mV = gcstAsyncOLSendCalibWUI211Span88mV
        WUI211_calibAD_Span_44mV = gcstAsyncOLSendCalibWUI211Span44mV
        WUI211_calibAD_Span_5V = gcstAsyncOLSendCalibWUI211Span5V
        WUI211_calibAD_Zero_PT100_350mV = gcstAsyncOLSendCalibWUI211ZeroPT100_350mV
        WUI211_calibAD_Span_PT100_350mV = gcstAsyncOLSendCalibWUI211SpanPT100_350mV
        WUI211_calibAD_Span_Corrente_350mV = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA
        WUI211_calibDAC_Zero = gcstAsyncOLSendCalibWUI211ZeroSaidaAnalogica
        WUI211_calibDAC_Span_Corrente = gcstAsyncOLSendCalibWUI211SpanSAnaCorrente
        WUI211_calibDAC_Span_Tensao = gcstAsyncOLSendCalibWUI211SpanSAnaTensao
    End Enum

    ''' <summary>
    ''' One NetworkStream serves the whole program through the module. It is Nothing until a
    ''' connection assigns it, and a stream left here after Close throws ObjectDisposedException on
    ''' the next Read or Write.
    ''' </summary>
    Public networkStream As NetworkStream

    ' Monitor Analog Input - Send MODBUS Command
    Public gDwlStdModbus() As cmdDwlModbus

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until ReDim gives it a size. Each entry's
    ''' CommandIndex holds one of the codes below. This is why no two codes may share a value: a
    ''' duplicate would make two different commands look alike to whatever reads the queue.
    ''' </summary>
    Public gAsyncCmmdSend() As gtypOnLineAsyncStructure
    ''' <summary>
    ''' Codes 1 to 4 name monitoring, trending, online download and a communication test with no
    ''' device in the name; 5 to 10 carry WMP511 in their names.
    ''' </summary>
    Public Const gcstAsyncOLSendMonitoring As Integer = 1
    Public Const gcstAsyncOLSendTrending As Integer = 2
    Public Const gcstAsyncOLDownloadOnline As Integer = 3
    Public Const gcstAsyncOLSendCmdTestComm As Integer = 4
    Public Const gcstAsyncOLSendDownladWMP511 As Integer = 5
    Public Const gcstAsyncOLSendAlterarSpWMP511 As Integer = 6
    Public Const gcstAsyncOLSendSenhaCalibWMP511 As Integer = 7
    Public Const gcstAsyncOLSendChangeAutManual As Integer = 8
    Public Const gcstAsyncOLSendWMP_Reles As Integer = 9
    Public Const gcstAsyncOLSendSPLocal_WMP511 As Integer = 10
    Public Const gcstAsyncOLSendUploadWUI211 As Integer = 11

    ''' <summary>
    ''' Codes 12 to 15 are A/D zero and span steps for two inputs. 13, 14 and 15 also appear in
    ''' EnumAsyncCmmd as SendSpanAD, SendZeroAD1 and SendSpanAD1, while 12 has no enum member.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdCalibrarZeroAD As Integer = 12
    Public Const gcstAsyncOLSendCmdCalibrarSpanAD As Integer = 13
    Public Const gcstAsyncOLSendCmdCalibrarZeroAD1 As Integer = 14
    Public Const gcstAsyncOLSendCmdCalibrarSpanAD1 As Integer = 15
    ''' <summary>
    ''' Codes 16 to 34 hold the WUI211 calibration steps that eTabCommand names. No constant in this
    ''' module takes 19, 21, 23, 25, 28 or 30, so these codes cannot be walked with a step of 1.
    ''' </summary>
    Public Const gcstAsyncOLSendSenhaCalibWUI211 As Integer = 16
    Public Const gcstAsyncOLSendCalibWUI211Zero As Integer = 17
    Public Const gcstAsyncOLSendCalibWUI211Span10V As Integer = 18
    Public Const gcstAsyncOLSendCalibWUI211Span176mV As Integer = 20
    Public Const gcstAsyncOLSendCalibWUI211Span88mV As Integer = 22
    Public Const gcstAsyncOLSendCalibWUI211Span44mV As Integer = 24
    Public Const gcstAsyncOLSendCalibWUI211Span5V As Integer = 26

    ''' <summary>
    ''' 27/29 are the zero/span pair for PT100 at 350mV. The 620mV pair is 78/79, far from it in
    ''' number.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_350mV As Integer = 27
    Public Const gcstAsyncOLSendCalibWUI211SpanPT100_350mV As Integer = 29

    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA As Integer = 31

    Public Const gcstAsyncOLSendCalibWUI211ZeroSaidaAnalogica As Integer = 32
    Public Const gcstAsyncOLSendCalibWUI211SpanSAnaCorrente As Integer = 33
    Public Const gcstAsyncOLSendCalibWUI211SpanSAnaTensao As Integer = 34
    ''' <summary>
    ''' 36 follows 34; no constant in this module takes 35.
    ''' </summary>
    Public Const gcstAsyncOLSendWUI211TensaoRefAD As Integer = 36

    ''' <summary>
    ''' 37 saves the WUI211 calibration, and 38/39 reset relays 1 and 2. Relay resets recur per
    ''' device, for example 423/424 for I200 and 553/554 for WBT306.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUI211Salvar As Integer = 37
    Public Const gcstAsyncOLSendCmdWUI211ResetRele1 As Integer = 38
    Public Const gcstAsyncOLSendCmdWUI211ResetRele2 As Integer = 39

    Public Const gcstAsyncOLSendCmdCalibrarZeroSAna As Integer = 40
    Public Const gcstAsyncOLSendCmdCalibrarSpanSAna As Integer = 41
    Public Const gcstAsyncOLSendCmdCalibrarLerSerial As Integer = 42
    Public Const gcstAsyncOLSendCmdCalibrarEscreverSerial As Integer = 43

    ''' <summary>
    ''' Sixteen consecutive per-channel codes, C1 = 44 through C16 = 59, so channel n has code 43 +
    ''' n. Channel 5 is 48 and channel 16 is 59.
    ''' </summary>
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC1 As Integer = 44
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC2 As Integer = 45
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC3 As Integer = 46
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC4 As Integer = 47
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC5 As Integer = 48
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC6 As Integer = 49
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC7 As Integer = 50
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC8 As Integer = 51
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC9 As Integer = 52
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC10 As Integer = 53
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC11 As Integer = 54
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC12 As Integer = 55
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC13 As Integer = 56
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC14 As Integer = 57
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC15 As Integer = 58
    Public Const gcstAsyncOLSendWUI211CorrPT100mAC16 As Integer = 59


    ''' <summary>
    ''' 60 stands alone between two channel series.
    ''' </summary>
    Public Const gcstAsyncOLSendDMFile As Integer = 60


    ''' <summary>
    ''' SpanCorrente runs C1 = 61 to C16 = 76, so channel n is 60 + n and channel 12 is 72.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C1 As Integer = 61
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C2 As Integer = 62
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C3 As Integer = 63
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C4 As Integer = 64
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C5 As Integer = 65
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C6 As Integer = 66
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C7 As Integer = 67
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C8 As Integer = 68
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C9 As Integer = 69
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C10 As Integer = 70
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C11 As Integer = 71
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C12 As Integer = 72
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C13 As Integer = 73
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C14 As Integer = 74
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C15 As Integer = 75
    Public Const gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C16 As Integer = 76


    Public Const gcstAsyncOLSendCalibWUI211PT100Corrente_1 As Integer = 77

    ''' <summary>
    ''' 78 to 82 extend the PT100 steps: a 620mV zero/span pair, a line zero at 620mV, a line span
    ''' at 75mV, and 82 named for temperature.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_620mV As Integer = 78
    Public Const gcstAsyncOLSendCalibWUI211SpanPT100_620mV As Integer = 79
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_620mV_Linha As Integer = 80
    Public Const gcstAsyncOLSendCalibWUI211SpanPT100_75mV_Linha As Integer = 81
    Public Const gcstAsyncOLSendCalibWUI211PT100Temp As Integer = 82

    ''' <summary>
    ''' 83 carries Modbus function 03 in its name; 84 is the code named cmd11; and 85 is the WUI211
    ''' serial change.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdModbus03 As Integer = 83
    Public Const gcstAsyncOLSendcmd11 As Integer = 84
    Public Const gcstAsyncOLSendWUI211TrocaSerial As Integer = 85

    'COMANDOS MODBUS WUC711
    Public Const gcstAsyncOLDownloadOnlineWUC711 As Integer = 86
    ''' <summary>
    ''' 86 and 87 are the WUC711 download-online and upload pair.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWUC711 As Integer = 87

    ''' <summary>
    ''' ZeroCorrente runs C1 = 88 to C16 = 103, so channel n is 87 + n. Channel 16 is 103, just
    ''' below the series that starts at 104.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C1 As Integer = 88
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C2 As Integer = 89
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C3 As Integer = 90
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C4 As Integer = 91
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C5 As Integer = 92
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C6 As Integer = 93
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C7 As Integer = 94
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C8 As Integer = 95
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C9 As Integer = 96
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C10 As Integer = 97
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C11 As Integer = 98
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 As Integer = 99
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 As Integer = 100
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C14 As Integer = 101
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 As Integer = 102
    Public Const gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 As Integer = 103


    '---------CORRELAÇÃO PT-100 CORRENTE------------
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C1 As Integer = 104
    ''' <summary>
    ''' The ZeroPT100 current series is C1 = 104 to C16 = 119, so channel n is 103 + n.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C2 As Integer = 105
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C3 As Integer = 106
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C4 As Integer = 107
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C5 As Integer = 108
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C6 As Integer = 109
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C7 As Integer = 110
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C8 As Integer = 111
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C9 As Integer = 112
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C10 As Integer = 113
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C11 As Integer = 114
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C12 As Integer = 115
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C13 As Integer = 116
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C14 As Integer = 117
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C15 As Integer = 118
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_C16 As Integer = 119
    '---------CORRELAÇÃO PT-100 LINHA------------
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C1 As Integer = 120
    ''' <summary>
    ''' The line series is C1 = 120 to C16 = 135, so channel n is 119 + n and channel 10 gives 129.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C2 As Integer = 121
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C3 As Integer = 122
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C4 As Integer = 123
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C5 As Integer = 124
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C6 As Integer = 125
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C7 As Integer = 126
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C8 As Integer = 127
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C9 As Integer = 128
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C10 As Integer = 129
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C11 As Integer = 130
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 As Integer = 131
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C13 As Integer = 132
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C14 As Integer = 133
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C15 As Integer = 134
    Public Const gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C16 As Integer = 135
    '---------CORRELAÇÃO PT-100 800ºC------------
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C1 As Integer = 136
    ''' <summary>
    ''' The 800 series is C1 = 136 to C16 = 151. Together the four series from 88 to 151 are 64
    ''' consecutive codes, 16 each. So series s (0 = ZeroCorrente to 3 = X210) and channel n give 88
    ''' + 16 s + n - 1; series 2, channel 3 gives 88 + 32 + 2 = 122.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C2 As Integer = 137
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C3 As Integer = 138
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C4 As Integer = 139
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C5 As Integer = 140
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C6 As Integer = 141
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C7 As Integer = 142
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C8 As Integer = 143
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C9 As Integer = 144
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C10 As Integer = 145
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C11 As Integer = 146
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C12 As Integer = 147
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C13 As Integer = 148
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C14 As Integer = 149
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C15 As Integer = 150
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C16 As Integer = 151

    ''' <summary>
    ''' 152 reads the WUC711 communication parameters. 153 and 154 force relays 1 and 2 with no
    ''' device in their names.
    ''' </summary>
    Public Const gcstAsyncOLSendWUC711LeituraPrmComm As Integer = 152

    Public Const gcstAsyncOLSendCmdForceRele1 As Integer = 153
    Public Const gcstAsyncOLSendCmdForceRele2 As Integer = 154
    ''' <summary>
    ''' 155 to 157 are the Cu10 zero, line zero and span steps, the last codes below the WMB101
    ''' block.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUI211ZeroCu10 As Integer = 155
    Public Const gcstAsyncOLSendCalibWUI211ZeroCu10_Linha As Integer = 156
    Public Const gcstAsyncOLSendCalibWUI211SpanCu10 As Integer = 157

    ' Monitor All Trend - WMB101
    Public Const gcstAsyncOLDownloadOnlineWMB101 As Integer = 200
    ''' <summary>
    ''' The WMB101 block uses 200 to 216 with no gaps, opening with download (200) and upload (201).
    ''' The later blocks that have this pair open it at xx01 instead.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWMB101 As Integer = 201
    Public Const gcstAsyncOLSendCmdAutoManualWMB101 As Integer = 202
    Public Const gcstAsyncOLSendCmdSetResetWMB101 As Integer = 203
    Public Const gcstAsyncOLSendSenhaCalibWMB101 As Integer = 204
    Public Const gcstAsyncOLSendCalibWMB101Salvar As Integer = 205
    Public Const gcstAsyncOLSendCalibWMB101EntZeroV As Integer = 206
    Public Const gcstAsyncOLSendCalibWMB101Span5V As Integer = 207
    Public Const gcstAsyncOLSendCalibWMB101Span10V As Integer = 208
    Public Const gcstAsyncOLSendCalibWMB101Span4mA As Integer = 209
    Public Const gcstAsyncOLSendCalibWMB101Span20mA As Integer = 210
    Public Const gcstAsyncOLSendCalibWMB1011mAEntCorrente As Integer = 211
    Public Const gcstAsyncOLSendCalibWMB101SaidaV As Integer = 212
    Public Const gcstAsyncOLSendCalibWMB101SaidaA As Integer = 213
    Public Const gcstAsyncOLSendWMB101TrocaSerial As Integer = 214
    Public Const gcstAsyncOLSendCmdValorSaidaAna As Integer = 215
    Public Const gcstAsyncOLSendCalibWMB101PrmDefault As Integer = 216

    ' Monitor All Trend - WUC401
    Public Const gcstAsyncOLDownloadOnlineWUC401 As Integer = 301
    ''' <summary>
    ''' WUC401 uses 301 to 333. Its zero PT100 is 312, the two span PT100 codes 313 and 314 are
    ''' declared further down, and 315 follows, so the block has no gaps.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWUC401 As Integer = 302
    Public Const gcstAsyncOLSendCmdSetResetWUC401 As Integer = 303
    Public Const gcstAsyncOLSendSenhaCalibWUC401 As Integer = 304
    Public Const gcstAsyncOLSendCalibWUC401Zero As Integer = 305
    Public Const gcstAsyncOLSendCalibWUC401Span10V As Integer = 306
    Public Const gcstAsyncOLSendCalibWUC401Span5V As Integer = 307
    Public Const gcstAsyncOLSendCalibWUC401Span150mV As Integer = 308
    Public Const gcstAsyncOLSendCalibWUC401Span75mV As Integer = 309
    Public Const gcstAsyncOLSendCalibWUC401Span35mV As Integer = 310
    Public Const gcstAsyncOLSendCalibWUC401SpanCorrente_20mA As Integer = 311
    Public Const gcstAsyncOLSendCalibWUC401ZeroPT100_C1 As Integer = 312

    Public Const gcstAsyncOLSendWUC401CorrPT100mAC1 As Integer = 315
    Public Const gcstAsyncOLSendCalibWUC401Salvar As Integer = 316
    Public Const gcstAsyncOLSendWUC401TrocaSerial As Integer = 317
    Public Const gcstAsyncOLSendCalibWUC401ZeroCurr20mA As Integer = 318
    Public Const gcstAsyncOLSendCalibWUC401ZeroVcc As Integer = 319
    Public Const gcstAsyncOLSendCalibWUC401ZeroCurr5Ac As Integer = 320
    Public Const gcstAsyncOLSendCalibWUC401Span250Vcc As Integer = 321
    Public Const gcstAsyncOLSendCalibWUC401Span250Vca As Integer = 322
    Public Const gcstAsyncOLSendCalibWUC401ZeroPT100_Linha_C1 As Integer = 323
    Public Const gcstAsyncOLSendCalibWUC401ZeroPT100_35mV_Linha As Integer = 324
    Public Const gcstAsyncOLSendCalibWUC401ZeroVca As Integer = 325
    Public Const gcstAsyncOLSendWUC401CorrPT100_800C As Integer = 326
    Public Const gcstAsyncOLSendCalibWUC401Span5IAc As Integer = 327
    Public Const gcstAsyncOLSendCalibWUC401SpanS1AnaTensao As Integer = 328
    Public Const gcstAsyncOLSendCalibWUC401SpanS1AnaCorrente As Integer = 329
    Public Const gcstAsyncOLSendCalibWUC401SpanS2AnaTensao As Integer = 330
    Public Const gcstAsyncOLSendCalibWUC401SpanS2AnaCorrente As Integer = 331
    Public Const gcstAsyncOLSendCalibWUC401PT100Temp As Integer = 332 'NÃO UTILIZADO
    'COMANDOS DE CALIBRAÇÃO DA PT100 QUE NÃO FAZIAM PARTE DO DICIONÁRIO DE COMANDOS
    Public Const gcstAsyncOLSendCmdTrocaWUC401 As Integer = 333 'PARA otomatizar o canal
    ''' <summary>
    ''' 313 and 314 are declared after 333 but fill the gap between 312 and 315, so the place of a
    ''' constant in the source does not follow its value.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWUC401SpanPT100_75mV As Integer = 313
    Public Const gcstAsyncOLSendCalibWUC401SpanPT100_35mV_Linha As Integer = 314

    ''' <summary>
    ''' 401 is the WUI211 channel-swap code, kept outside the WUI211 codes of 1 to 157 and outside
    ''' every device block.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdTrocaWUI211 As Integer = 401        'PARA otomatizar o canal
    ' Monitor All Trend - I200
    Public Const gcstAsyncOLDownloadOnlineI200 As Integer = 421
    ''' <summary>
    ''' I200 uses 421 to 444 with no gaps.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadI200 As Integer = 422
    Public Const gcstAsyncOLSendCmdI200ResetRele1 As Integer = 423
    Public Const gcstAsyncOLSendCmdI200ResetRele2 As Integer = 424
    Public Const gcstAsyncOLSendSenhaCalibI200 As Integer = 425
    Public Const gcstAsyncOLSendCalibI200Salvar As Integer = 426
    Public Const gcstAsyncOLSendCalibI200Zero As Integer = 427
    Public Const gcstAsyncOLSendCalibI200ZeroCorrente_20mA As Integer = 428
    Public Const gcstAsyncOLSendCalibI200SpanCorrente_20mA As Integer = 429
    Public Const gcstAsyncOLSendCalibI200Span10V As Integer = 430
    Public Const gcstAsyncOLSendCalibI200Span5V As Integer = 431
    Public Const gcstAsyncOLSendCalibI200Span75mV As Integer = 432
    Public Const gcstAsyncOLSendCalibI200Span35mV As Integer = 433
    Public Const gcstAsyncOLSendCalibI200Span75mV_Bipolar As Integer = 434
    Public Const gcstAsyncOLSendCalibI200ZeroPT100_C1 As Integer = 435
    Public Const gcstAsyncOLSendCalibI200ZeroPT100_Linha_C1 As Integer = 436
    Public Const gcstAsyncOLSendCalibI200SpanPT100_700C As Integer = 437
    Public Const gcstAsyncOLSendI200TrocaSerial As Integer = 438
    Public Const gcstAsyncOLSendCalibI200ZeroSaidaAnalogica As Integer = 439
    Public Const gcstAsyncOLSendCalibI200PT100Temp As Integer = 440
    Public Const gcstAsyncOLSendCalibI200SpanSAnaCorrente As Integer = 441
    Public Const gcstAsyncOLSendCalibI200ZeroSaidaAnatensao As Integer = 442
    Public Const gcstAsyncOLSendCalibI200SpanSAnaTensao As Integer = 443
    Public Const gcstAsyncOLSendCmdLimpaTot As Integer = 444


    ' Monitor All Trend - WBT306
    Public Const gcstAsyncOLDownloadOnlineWBT306 = 501
    ''' <summary>
    ''' Like the later datalogger and WMT305 constants without an As clause, these take the type of
    ''' their whole-number literal, Integer.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWBT306 = 502
    Public Const gcstAsyncOLSendWBT306LeituraPrmComm = 503
    Public Const gcstAsyncOLSendSenhaCalibWBT306 = 504
    Public Const gcstAsyncOLSendCalibWBT306ZeroEscalaXS = 505
    Public Const gcstAsyncOLSendWBT306TrocaSerial = 506
    Public Const gcstAsyncOLSendCalibWBT306Salvar = 507
    Public Const gcstAsyncOLSendCalibWBT306SpanEscalaXS = 508
    Public Const gcstAsyncOLSendCalibWBT306ZeroEscalaRS = 509
    Public Const gcstAsyncOLSendCalibWBT306SpanEscalaRS = 510
    Public Const gcstAsyncOLSendCalibWBT306ZeroCurr20mA = 511
    Public Const gcstAsyncOLSendCalibWBT306SpanCurr20mA = 512
    Public Const gcstAsyncOLSendCalibWBT306ZeroAD1 = 513
    Public Const gcstAsyncOLSendCalibWBT306SpanAD1 = 514
    Public Const gcstAsyncOLSendCalibWBT306VC1DA = 515
    Public Const gcstAsyncOLSendCalibWBT306VC3DA = 516
    Public Const gcstAsyncOLSendCalibWBT306VC4DA = 517

    ''' <summary>
    ''' WBT306 uses 501 to 522, then resumes at 553; no constant in this module takes 523 to 552.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWBT306ZeroPT100 = 518
    Public Const gcstAsyncOLSendCalibWBT306SpanPT100 = 519
    Public Const gcstAsyncOLSendCalibWBT306SaidaCurr1 = 520
    Public Const gcstAsyncOLSendCalibWBT306SaidaCurr2 = 521
    Public Const gcstAsyncOLSendCalibWBT306SenhaLibReg = 522

    Public Const gcstAsyncOLSendCmdWBT306ResetRele1 = 553
    Public Const gcstAsyncOLSendCmdWBT306ResetRele2 = 554
    Public Const gcstAsyncOLSendCmdWBT306ForceRele1 = 555
    Public Const gcstAsyncOLSendCmdWBT306ForceRele2 = 556
    Public Const gcstAsyncOLSendCalibWBT306DA2 = 557
    ''' <summary>
    ''' 558 and 559 carry no device name but sit inside the WBT306 block.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdCTRL = 558
    Public Const gcstAsyncOLSendCmdDAs = 559
    Public Const gcstAsyncOLSendCalibWBT306Default = 560


    'Parametros WBT306
    Public Const gcstAsyncOLSendCmdWBT306Meta = 561
    ''' <summary>
    ''' 561 to 566 are WBT306 parameter codes. 566 (DA2 parameter) is a different code from 557 (DA2
    ''' calibration).
    ''' </summary>
    Public Const gcstAsyncOLSendCmdWBT306Canal1DA1 = 562
    Public Const gcstAsyncOLSendCmdWBT306Canal4DA1 = 563
    Public Const gcstAsyncOLSendCmdWBT306FiltDef = 564
    Public Const gcstAsyncOLSendCmdWBT306ErrDef = 565
    Public Const gcstAsyncOLSendCmdWBT306DA2 = 566


    'Comando Todos os dataloggers
    Public Const gcstAsyncOLSendCmdIniciarRegra1 = 601
    ''' <summary>
    ''' Start rule n is 600 + n and stop rule n is 604 + n, so rule 3 starts with 603 and stops with
    ''' 607.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdIniciarRegra2 = 602
    Public Const gcstAsyncOLSendCmdIniciarRegra3 = 603
    Public Const gcstAsyncOLSendCmdIniciarRegra4 = 604

    Public Const gcstAsyncOLSendCmdPararRegra1 = 605
    Public Const gcstAsyncOLSendCmdPararRegra2 = 606
    Public Const gcstAsyncOLSendCmdPararRegra3 = 607
    Public Const gcstAsyncOLSendCmdPararRegra4 = 608

    ''' <summary>
    ''' 609 to 618 give each remaining datalogger operation its own code: battery, clock read, clock
    ''' sync, rule download and upload, memory read and format, and file download, delete and
    ''' download-all.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdLerBat = 609
    Public Const gcstAsyncOLSendCmdLerRelogio = 610

    Public Const gcstAsyncOLSendCmdSyncRelogio = 611

    Public Const gcstAsyncOLSendCmdDwlRegras = 612
    Public Const gcstAsyncOLSendCmdUplRegras = 613

    Public Const gcstAsyncOLSendCmdLerMemoria = 614
    Public Const gcstAsyncOLSendCmdFormatarMem = 615

    Public Const gcstAsyncOLSendCmdBaixarArquivo = 616
    Public Const gcstAsyncOLSendCmdApagarArquivo = 617
    Public Const gcstAsyncOLSendCmdBaixarTodosArquivos = 618

    ' The same codes under the names frmWED701_Comm queues them with.
    Public Const gCmmd611_DL200_Acerta_Relogio = gcstAsyncOLSendCmdSyncRelogio
    ''' <summary>
    ''' Each alias has the same value as the constant it names, and the number in the alias name
    ''' matches it (611, 614 to 618). Queue entries built with either name therefore compare equal.
    ''' </summary>
    Public Const gCmmd614_DL200_EXPLORADOR_ARQUIVOS = gcstAsyncOLSendCmdLerMemoria
    Public Const gCmmd615_DL200_FORMATA_MEMORIA = gcstAsyncOLSendCmdFormatarMem
    Public Const gCmmd616_DL200_BAIXAR_ARQUIVO = gcstAsyncOLSendCmdBaixarArquivo
    Public Const gCmmd617_DL200_DEL_ARQUIVO = gcstAsyncOLSendCmdApagarArquivo
    Public Const gCmmd618_DL200_BAIXAR_TODOS_ARQUIVOS = gcstAsyncOLSendCmdBaixarTodosArquivos


    ' Monitor All Trend - C200
    Public Const gcstAsyncOLDownloadOnlineC200 As Integer = 701
    ''' <summary>
    ''' C200 has only download, upload and the two relay resets, 701 to 704.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadC200 As Integer = 702
    Public Const gcstAsyncOLSendCmdC200ResetRele1 As Integer = 703
    Public Const gcstAsyncOLSendCmdC200ResetRele2 As Integer = 704



    ' Monitor All Trend - WUI101
    Public Const gcstAsyncOLDownloadOnlineWUI101 As Integer = 801
    ''' <summary>
    ''' WUI101 uses 801 to 818 with no gaps. 817 and 818 are the default and Modbus default steps, a
    ''' pair repeated as 1217/1218 for WUC211, 1317/1318 for WUI301 and 1517/1518 for WCC201.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWUI101 As Integer = 802
    Public Const gcstAsyncOLSendCmdWUI101ResetRele1 As Integer = 803
    Public Const gcstAsyncOLSendCmdWUI101ResetRele2 As Integer = 804
    Public Const gcstAsyncOLSendCalibWUI101Zero As Integer = 805
    Public Const gcstAsyncOLSendCalibWUI101Span10V As Integer = 806
    Public Const gcstAsyncOLSendCalibWUI101Zero4mA As Integer = 807
    Public Const gcstAsyncOLSendSenhaCalibWUI101 As Integer = 808
    Public Const gcstAsyncOLSendCalibWUI101Salvar As Integer = 809
    Public Const gcstAsyncOLSendCalibWUI101Span5V As Integer = 810
    Public Const gcstAsyncOLSendCalibWUI101ZeroPT100 As Integer = 811
    Public Const gcstAsyncOLSendCalibWUI101SpanPT100 As Integer = 812
    Public Const gcstAsyncOLSendCalibWUI101Span100mV As Integer = 813
    Public Const gcstAsyncOLSendCalibWUI101SpanCorrente_20mA As Integer = 814
    Public Const gcstAsyncOLSendWUI101TrocaSerial As Integer = 815
    Public Const gcstAsyncOLSendCalibWUI101ZeroSpanSAnaCurr As Integer = 816
    Public Const gcstAsyncOLSendCalibWUI101Default As Integer = 817
    Public Const gcstAsyncOLSendCalibWUI101DefaultModbus As Integer = 818


    ''' <summary>
    ''' 901 and 902 are named Exe rather than Send or Download, and carry no device name.
    ''' </summary>
    Public Const gcstAsyncOLExeCmdSave As Integer = 901
    Public Const gcstAsyncOLExeCmdOnOffLine As Integer = 902

    ' Monitor All Trend - WUC211
    Public Const gcstAsyncOLDownloadOnlineWUC211 As Integer = 1201
    ''' <summary>
    ''' WUC211 uses 1201 to 1219. Its two analog-output current steps are 1210 and 1219, not
    ''' adjacent.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWUC211 As Integer = 1202
    Public Const gcstAsyncOLSendCmdWUC211ResetRele1 As Integer = 1203
    Public Const gcstAsyncOLSendCmdWUC211ForceRele1 As Integer = 1204
    Public Const gcstAsyncOLSendSenhaCalibWUC211 As Integer = 1205
    Public Const gcstAsyncOLSendCalibWUC211Salvar As Integer = 1206
    Public Const gcstAsyncOLSendCalibWUC211Zero As Integer = 1207
    Public Const gcstAsyncOLSendCalibWUC211Span10V As Integer = 1208
    Public Const gcstAsyncOLSendCalibWUC211Span5V As Integer = 1209
    Public Const gcstAsyncOLSendCalibWUC211ZeroSpanSAnaCurr1 As Integer = 1210
    Public Const gcstAsyncOLSendCalibWUC211Span100mV As Integer = 1211
    Public Const gcstAsyncOLSendCalibWUC211SpanPT100 As Integer = 1212
    Public Const gcstAsyncOLSendCalibWUC211ZeroPT100 As Integer = 1213
    Public Const gcstAsyncOLSendWUC211TrocaSerial As Integer = 1214
    Public Const gcstAsyncOLSendCalibWUC211SpanCorrente_20mA As Integer = 1215
    Public Const gcstAsyncOLSendCalibWUC211Zero4mA As Integer = 1216
    Public Const gcstAsyncOLSendCalibWUC211Default As Integer = 1217
    Public Const gcstAsyncOLSendCalibWUC211DefaultModbus As Integer = 1218
    Public Const gcstAsyncOLSendCalibWUC211ZeroSpanSAnaCurr2 As Integer = 1219

    ' Monitor All Trend - WUI301
    Public Const gcstAsyncOLDownloadOnlineWUI301 As Integer = 1301
    ''' <summary>
    ''' WUI301 numbers every step exactly as WUI101 does, shifted by 500. For example, 805 and 1305
    ''' are both Zero, and 818 and 1318 are both DefaultModbus.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWUI301 As Integer = 1302
    Public Const gcstAsyncOLSendCmdWUI301ResetRele1 As Integer = 1303
    Public Const gcstAsyncOLSendCmdWUI301ResetRele2 As Integer = 1304
    Public Const gcstAsyncOLSendCalibWUI301Zero As Integer = 1305
    Public Const gcstAsyncOLSendCalibWUI301Span10V As Integer = 1306
    Public Const gcstAsyncOLSendCalibWUI301Zero4mA As Integer = 1307
    Public Const gcstAsyncOLSendSenhaCalibWUI301 As Integer = 1308
    Public Const gcstAsyncOLSendCalibWUI301Salvar As Integer = 1309
    Public Const gcstAsyncOLSendCalibWUI301Span5V As Integer = 1310
    Public Const gcstAsyncOLSendCalibWUI301ZeroPT100 As Integer = 1311
    Public Const gcstAsyncOLSendCalibWUI301SpanPT100 As Integer = 1312
    Public Const gcstAsyncOLSendCalibWUI301Span100mV As Integer = 1313
    Public Const gcstAsyncOLSendCalibWUI301SpanCorrente_20mA As Integer = 1314
    Public Const gcstAsyncOLSendWUI301TrocaSerial As Integer = 1315
    Public Const gcstAsyncOLSendCalibWUI301ZeroSpanSAnaCurr As Integer = 1316
    Public Const gcstAsyncOLSendCalibWUI301Default As Integer = 1317
    Public Const gcstAsyncOLSendCalibWUI301DefaultModbus As Integer = 1318


    ' Monitor All Trend - WUC712
    Public Const gcstAsyncOLDownloadOnlineWUC712 As Integer = 1401
    ''' <summary>
    ''' WUC712 has only three codes, 1401 to 1403.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWUC712 As Integer = 1402
    Public Const gcstAsyncOLSendWUC712LeituraPrmComm As Integer = 1403

    ' Monitor All Trend - WCC201
    Public Const gcstAsyncOLDownloadOnlineWCC201 As Integer = 1501
    ''' <summary>
    ''' Codes 1501 to 1519 repeat the WUC211 steps 1201 to 1219 in the same order, shifted by 300;
    ''' 1507 and 1207 are both Zero.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadWCC201 As Integer = 1502
    Public Const gcstAsyncOLSendCmdWCC201ResetRele1 As Integer = 1503
    Public Const gcstAsyncOLSendCmdWCC201ForceRele1 As Integer = 1504
    Public Const gcstAsyncOLSendSenhaCalibWCC201 As Integer = 1505
    Public Const gcstAsyncOLSendCalibWCC201Salvar As Integer = 1506
    Public Const gcstAsyncOLSendCalibWCC201Zero As Integer = 1507
    Public Const gcstAsyncOLSendCalibWCC201Span10V As Integer = 1508
    Public Const gcstAsyncOLSendCalibWCC201Span5V As Integer = 1509
    Public Const gcstAsyncOLSendCalibWCC201ZeroSpanSAnaCurr1 As Integer = 1510
    Public Const gcstAsyncOLSendCalibWCC201Span100mV As Integer = 1511
    Public Const gcstAsyncOLSendCalibWCC201SpanPT100 As Integer = 1512
    Public Const gcstAsyncOLSendCalibWCC201ZeroPT100 As Integer = 1513
    Public Const gcstAsyncOLSendWCC201TrocaSerial As Integer = 1514
    Public Const gcstAsyncOLSendCalibWCC201SpanCorrente_20mA As Integer = 1515
    Public Const gcstAsyncOLSendCalibWCC201Zero4mA As Integer = 1516
    Public Const gcstAsyncOLSendCalibWCC201Default As Integer = 1517
    Public Const gcstAsyncOLSendCalibWCC201DefaultModbus As Integer = 1518
    Public Const gcstAsyncOLSendCalibWCC201ZeroSpanSAnaCurr2 As Integer = 1519
    ''' <summary>
    ''' 1520 to 1528 extend the WCC201 block past the steps it shares with WUC211. 1521 carries XJ10
    ''' in its name but falls inside this block.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWCC201SpamCelula As Integer = 1520
    Public Const gcstAsyncOLSendCalibXJ10PesoPadrao As Integer = 1521
    Public Const gcstAsyncOLSendCalibWCC201SpamEscalaPesoPadrao As Integer = 1522
    Public Const gcstAsyncOLSendCalibWCC201PontoDecimal As Integer = 1523
    Public Const gcstAsyncOLSendCalibWCC201ZeroSaidaAnalog As Integer = 1524
    Public Const gcstAsyncOLSendCalibWCC201SpamSaidaAnalog As Integer = 1525
    Public Const gcstAsyncOLSendCmdWCC201Tara As Integer = 1526
    Public Const gcstAsyncOLSendCmdWCC201ResetPeso As Integer = 1527
    Public Const gcstAsyncOLSendCalibWCC201ValorTensaoCel As Integer = 1528


    ' Monitor All Trend - WTC211
    Public Const gcstAsyncOLSendSenhaCalibWTC211 As Integer = 1701
    ''' <summary>
    ''' WTC211 opens with its calibration steps at 1701 and puts download and upload at the end, as
    ''' 1728 and 1729.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWTC211SpanPT100 As Integer = 1702
    Public Const gcstAsyncOLSendCalibWTC211Default As Integer = 1703
    Public Const gcstAsyncOLSendCalibWTC211Salvar As Integer = 1704
    Public Const gcstAsyncOLSendWTC211TrocaSerial As Integer = 1705
    Public Const gcstAsyncOLSendCalibWTC211DefaultModbus As Integer = 1706
    ''' <summary>
    ''' These per-channel series count from C0: Zero C0 to C4 is 1707 to 1711, so channel n is 1707
    ''' + n. The SpanPT100, ZeroMV and SpanMV series follow in blocks of 5 starting at 1712, 1717
    ''' and 1722, so ZeroMV channel 3 is 1720.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWTC211Zero_C0 As Integer = 1707
    Public Const gcstAsyncOLSendCalibWTC211Zero_C1 As Integer = 1708
    Public Const gcstAsyncOLSendCalibWTC211Zero_C2 As Integer = 1709
    Public Const gcstAsyncOLSendCalibWTC211Zero_C3 As Integer = 1710
    Public Const gcstAsyncOLSendCalibWTC211Zero_C4 As Integer = 1711
    Public Const gcstAsyncOLSendCalibWTC211SpanPT100_C0 As Integer = 1712
    Public Const gcstAsyncOLSendCalibWTC211SpanPT100_C1 As Integer = 1713
    Public Const gcstAsyncOLSendCalibWTC211SpanPT100_C2 As Integer = 1714
    Public Const gcstAsyncOLSendCalibWTC211SpanPT100_C3 As Integer = 1715
    Public Const gcstAsyncOLSendCalibWTC211SpanPT100_C4 As Integer = 1716
    Public Const gcstAsyncOLSendCalibWTC211ZeroMV_C0 As Integer = 1717
    Public Const gcstAsyncOLSendCalibWTC211ZeroMV_C1 As Integer = 1718
    Public Const gcstAsyncOLSendCalibWTC211ZeroMV_C2 As Integer = 1719
    Public Const gcstAsyncOLSendCalibWTC211ZeroMV_C3 As Integer = 1720
    Public Const gcstAsyncOLSendCalibWTC211ZeroMV_C4 As Integer = 1721
    Public Const gcstAsyncOLSendCalibWTC211SpanMV_C0 As Integer = 1722
    Public Const gcstAsyncOLSendCalibWTC211SpanMV_C1 As Integer = 1723
    Public Const gcstAsyncOLSendCalibWTC211SpanMV_C2 As Integer = 1724
    Public Const gcstAsyncOLSendCalibWTC211SpanMV_C3 As Integer = 1725
    Public Const gcstAsyncOLSendCalibWTC211SpanMV_C4 As Integer = 1726
    Public Const gcstAsyncOLSendCalibWTC211TesteLedFrontal As Integer = 1727
    Public Const gcstAsyncOLDownloadOnlineWTC211 As Integer = 1728
    Public Const gcstAsyncOLSendUploadWTC211 As Integer = 1729
    ''' <summary>
    ''' 1730 to 1733 reset and then force relays 1 and 2, in the same order as WBT306 at 553 to 556
    ''' and WMT305 at 1904 to 1907.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdWTC211ResetRele1 As Integer = 1730
    Public Const gcstAsyncOLSendCmdWTC211ResetRele2 As Integer = 1731
    Public Const gcstAsyncOLSendCmdForceRele1WTC211 As Integer = 1732
    Public Const gcstAsyncOLSendCmdForceRele2WTC211 As Integer = 1733

    ' Monitor All Trend - WMT305
    Public Const gcstAsyncOLSendCalibWMT305SenhaLibReg = 1901
    ''' <summary>
    ''' WMT305 runs from 1901 to 1984 with no gaps. Its download is 1902 and its upload 1909, so it
    ''' does not follow the xx01/xx02 pattern.
    ''' </summary>
    Public Const gcstAsyncOLDownloadOnlineWMT305 = 1902
    Public Const gcstAsyncOLSendWMT305TrocaSerial = 1903
    Public Const gcstAsyncOLSendCmdWMT305ResetRele1 = 1904
    Public Const gcstAsyncOLSendCmdWMT305ResetRele2 = 1905
    Public Const gcstAsyncOLSendCmdWMT305ForceRele1 = 1906
    Public Const gcstAsyncOLSendCmdWMT305ForceRele2 = 1907
    Public Const gcstAsyncOLSendWMT305LeituraPrmComm = 1908
    Public Const gcstAsyncOLSendUploadWMT305 = 1909
    Public Const gcstAsyncOLSendCalibWMT305Default = 1910
    Public Const gcstAsyncOLSendCalibWMT305DefaultModbus = 1911
    Public Const gcstAsyncOLSendCalibWMT305ZeroSaidaAnalog1 = 1912
    Public Const gcstAsyncOLSendCalibWMT305SpamSaidaAnalog1 = 1913
    Public Const gcstAsyncOLSendCalibWMT305Salvar = 1914
    Public Const gcstAsyncOLSendSenhaCalibWMT305 = 1915
    ''' <summary>
    ''' 1916 and 1917 write and read the value named ID_PA.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdAlterarID_PA = 1916
    Public Const gcstAsyncOLSendCmdLerID_PA = 1917

    Public Const gcstAsyncOLSendCalibWMT305ZeroPT100 As Integer = 1918
    Public Const gcstAsyncOLSendCalibWMT305SpanPT100 As Integer = 1919
    ''' <summary>
    ''' Output 1 zero and span are written with 1912/1913 and read back with 1920/1921, eight apart.
    ''' </summary>
    Public Const gcstAsyncOLSendLerZeroSaidaAnalogica1 As Integer = 1920
    Public Const gcstAsyncOLSendLerSpanSaidaAnalogica1 As Integer = 1921
    ''' <summary>
    ''' 1922/1923 write then read temperature compensation, while 1924/1925 read then write
    ''' coefficient 1. The read/write order differs between pairs, so a write code cannot be found
    ''' from a read code by one fixed offset.
    ''' </summary>
    Public Const gcstAsyncOLSendWriteTempCompen As Integer = 1922
    Public Const gcstAsyncOLSendReadTempCompen As Integer = 1923
    Public Const gcstAsyncOLSendReadCoefCompTemp_1 As Integer = 1924
    Public Const gcstAsyncOLSendWriteCoefCompTemp_1 As Integer = 1925
    Public Const gcstAsyncOLSendCalibWMT305SetPointAr As Integer = 1926
    Public Const gcstAsyncOLSendCalibWMT305FreqAr As Integer = 1927
    Public Const gcstAsyncOLSendCalibWMT305LerFreqAr As Integer = 1928
    Public Const gcstAsyncOLSendCalibWMT305LerSetPointAr As Integer = 1929
    Public Const gcstAsyncOLSendReadTempCompenDATALOGGER As Integer = 1930
    Public Const gcstAsyncOLSendReadCoefCompTempDATALOGGER As Integer = 1931
    ''' <summary>
    ''' The date-time parts MINUTE to YEAR are consecutive, 1932 to 1936, so part k (0 = minute) is
    ''' 1932 + k.
    ''' </summary>
    Public Const gcstAsyncOLSend_WMT305_MINUTE As Integer = 1932
    Public Const gcstAsyncOLSend_WMT305_HOUR As Integer = 1933
    Public Const gcstAsyncOLSend_WMT305_DAY As Integer = 1934
    Public Const gcstAsyncOLSend_WMT305_MONTH As Integer = 1935
    Public Const gcstAsyncOLSend_WMT305_YEAR As Integer = 1936
    ''' <summary>
    ''' On-FIFO 1937 and off-FIFO 1940 enclose on-datalogger 1938 and off-datalogger 1939, so each
    ''' off code is 3877 minus its on code.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdWM305_LIGAR_FIFO As Integer = 1937
    Public Const gcstAsyncOLSendCmdWM305_LIGAR_DATALOGGER As Integer = 1938
    Public Const gcstAsyncOLSendCmdWM305_DESLIGAR_DATALOGGER As Integer = 1939
    Public Const gcstAsyncOLSendCmdWM305_DESLIGAR_FIFO As Integer = 1940
    ''' <summary>
    ''' 1941 to 1943 are the packet count, the log interval and the datalogger upload.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdWM305_QtdePacotes As Integer = 1941
    Public Const gcstAsyncOLSendCmdWM305_IntervaloLog As Integer = 1942
    Public Const gcstAsyncOLSendUploadWMT305DataLogger As Integer = 1943
    ''' <summary>
    ''' The RF1 and RF2 default pairs are read then write (1944/1945, 1946/1947). The attenuation
    ''' pairs are write then read for RF1 (1948/1949) but read then write for RF2 (1950/1951), so
    ''' each code must be taken by name.
    ''' </summary>
    Public Const gcstAsyncOLSendReadFreqDef_RF1 As Integer = 1944
    Public Const gcstAsyncOLSendWriteFreqDef_RF1 As Integer = 1945
    Public Const gcstAsyncOLSendReadFreqDef_RF2 As Integer = 1946
    Public Const gcstAsyncOLSendWriteFreqDef_RF2 As Integer = 1947
    Public Const gcstAsyncOLSendWriteFreqAten_RF1 As Integer = 1948
    Public Const gcstAsyncOLSendReadFreqAten_RF1 As Integer = 1949
    Public Const gcstAsyncOLSendReadFreqAten_RF2 As Integer = 1950
    Public Const gcstAsyncOLSendWriteFreqAten_RF2 As Integer = 1951
    ''' <summary>
    ''' Coefficients come in groups of five (A, B, C, D, Media): F1 write 1952 to 1956, F1 read 1957
    ''' to 1961, F2 read 1962 to 1966, F2 write 1967 to 1971. Within a group, letter k (A = 0) is
    ''' base + k. From read to write the offset is -5 for F1 and +5 for F2, so F1_C is read as 1959
    ''' and written as 1954, and F2_C is read as 1964 and written as 1969.
    ''' </summary>
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F1_A As Integer = 1952
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F1_B As Integer = 1953
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F1_C As Integer = 1954
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F1_D As Integer = 1955
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F1_Media As Integer = 1956
    Public Const gcstAsyncOLSendReadCoefCompTemp_F1_A As Integer = 1957
    Public Const gcstAsyncOLSendReadCoefCompTemp_F1_B As Integer = 1958
    Public Const gcstAsyncOLSendReadCoefCompTemp_F1_C As Integer = 1959
    Public Const gcstAsyncOLSendReadCoefCompTemp_F1_D As Integer = 1960
    Public Const gcstAsyncOLSendReadCoefCompTemp_F1_Media As Integer = 1961
    Public Const gcstAsyncOLSendReadCoefCompTemp_F2_A As Integer = 1962
    Public Const gcstAsyncOLSendReadCoefCompTemp_F2_B As Integer = 1963
    Public Const gcstAsyncOLSendReadCoefCompTemp_F2_C As Integer = 1964
    Public Const gcstAsyncOLSendReadCoefCompTemp_F2_D As Integer = 1965
    Public Const gcstAsyncOLSendReadCoefCompTemp_F2_Media As Integer = 1966
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F2_A As Integer = 1967
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F2_B As Integer = 1968
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F2_C As Integer = 1969
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F2_D As Integer = 1970
    Public Const gcstAsyncOLSendWriteCoefCompTemp_F2_Media As Integer = 1971
    ''' <summary>
    ''' Output 2 interleaves write and read: zero write 1972, zero read 1973, span write 1974, span
    ''' read 1975. This order differs from output 1.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibWMT305ZeroSaidaAnalog2 As Integer = 1972
    Public Const gcstAsyncOLSendLerZeroSaidaAnalogica2 As Integer = 1973
    Public Const gcstAsyncOLSendCalibWMT305SpamSaidaAnalog2 As Integer = 1974
    Public Const gcstAsyncOLSendLerSpanSaidaAnalogica2 As Integer = 1975
    ''' <summary>
    ''' 1976 to 1983 are four read/write pairs, with the read on the even code and the write on the
    ''' next odd one: coefficient 1976/1977, reference temperature 1978/1979, filter threshold
    ''' 1980/1981 and filter points 1982/1983.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdLerCoefTemp As Integer = 1976
    Public Const gcstAsyncOLSendCmdEscritaCoefTemp As Integer = 1977
    Public Const gcstAsyncOLSendCmdLerTempRef As Integer = 1978
    Public Const gcstAsyncOLSendCmdenviarTempRef As Integer = 1979
    Public Const gcstAsyncOLSendCmdLerTresholdFiltro As Integer = 1980
    Public Const gcstAsyncOLSendCmdEscritaThresholdFiltro As Integer = 1981
    Public Const gcstAsyncOLSendCmdLerNumPtsFiltro As Integer = 1982
    Public Const gcstAsyncOLSendCmdEscritaNumPtsFiltro As Integer = 1983
    ' The clock read of frmWMT305_Config (MINUTE .. YEAR in one read), after the screen's read/write pairs.
    Public Const gcstAsyncOLSendCmdWM305_LerDataHora As Integer = 1984

End Module
