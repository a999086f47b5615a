' Holds the application's shared state and general helpers: global DAO database handles, fixed
' Min/Max bound pairs, INI key names, data structures, and routines for byte conversion, localized
' strings, form lookup and placement, work-database creation, chart-history export and error
' logging. sub_CriaDBTrab copies the template database into the work file and opens it as gdbTrab.
' Sub_AtualizaArray and Sub_AskToSaveGraPh read and clear gdbTrab, so sub_CriaDBTrab must run
' before either. User-facing text goes through GetStrings, which looks up an ID in gdtLinguagem
' after the caller adds gintLanguage, the offset Sub_GetLanguage takes from the registry.
' Mod_ShowFormMessageError passes its text to the message form through the shared gstrMessageError
' and appends the same text to a log file.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Math
Imports MathNet.Numerics.LinearAlgebra
Imports Microsoft.VisualBasic.Compatibility

Module Mod_General

    Public fMainForm As frmMain

    Public gblnMDI_Loaded As Boolean

    Public gstructDadosTrend As strTrendFile

    ''' <summary>
    ''' Shared DAO database handles. gdbTrab is the work database that sub_CriaDBTrab creates and
    ''' opens, and this module reads and clears it. Nothing in this module opens the other handles.
    ''' </summary>
    Public gdbTrab As DAO.Database
    Public gdbConst As DAO.Database
    Public gdbBranco As DAO.Database
    Public gdbADLog As DAO.Database
    Public gdbUsers As DAO.Database

    ''' <summary>
    ''' Min/Max bound pairs, grouped by the equipment prefix in each name and stored as plain
    ''' integers. This module never compares against them. Each Min is less than or equal to its
    ''' Max, so a pair defines a closed range to test a raw reading against.
    ''' </summary>
    Public Const WUI101Zero10VMin As Integer = 39
    Public Const WUI101Zero10VMax As Integer = 98
    Public Const WUI101Zero5VMin As Integer = 71
    Public Const WUI101Zero5VMax As Integer = 190
    Public Const WUI101Zero100mVMin As Integer = 269
    Public Const WUI101Zero100mVMax As Integer = 756
    Public Const WUI101ZeroCurr0mAMin As Integer = 15
    Public Const WUI101ZeroCurr0mAMax As Integer = 32
    Public Const WUI101ZeroCurr4mAMin As Integer = 25220
    Public Const WUI101ZeroCurr4mAMax As Integer = 29722
    Public Const WUI101Span10VMin As Integer = 113688
    Public Const WUI101Span10VMax As Integer = 114976
    Public Const WUI101Span5VMin As Integer = 109934
    Public Const WUI101Span5VMax As Integer = 111557
    Public Const WUI101Span100mVMin As Integer = 34748
    Public Const WUI101Span100mVMax As Integer = 40239
    Public Const WUI101SpanCurr20mAMin As Integer = 126298
    Public Const WUI101SpanCurr20mAMax As Integer = 126659
    Public Const WUI101ZeroSpanSAnalogCurrMin As Integer = 26946
    Public Const WUI101ZeroSpanSAnalogCurrMax As Integer = 27397
    Public Const WUI101ZeroPT100Min As Integer = 6171
    Public Const WUI101ZeroPT100Max As Integer = 6351
    Public Const WUI101SpanPT100Min As Integer = 20792
    Public Const WUI101SpanPT100Max As Integer = 21364

    ''' <summary>
    ''' Some of these pairs have Min equal to Max, for example WMB101SaidaTensao, where both are 10.
    ''' Such a range admits exactly one value.
    ''' </summary>
    Public Const WMB101ZeroEntTensaoMin As Integer = 0
    Public Const WMB101ZeroEntTensaoMax As Integer = 0
    Public Const WMB101EntCorrente1mAMin As Integer = 0
    Public Const WMB101EntCorrente1mAMax As Integer = 0
    Public Const WMB101SaidaTensaoMin As Integer = 10
    Public Const WMB101SaidaTensaoMax As Integer = 10
    Public Const WMB101SpanEntCurr20mAMin As Integer = 59762
    Public Const WMB101SpanEntCurr20mAMax As Integer = 60368
    Public Const WMB101SpanEntCurr4mAMin As Integer = 11908
    Public Const WMB101SpanEntCurr4mAMax As Integer = 12055
    Public Const WMB101Span10VMin As Integer = 62739
    Public Const WMB101Span10VMax As Integer = 63645
    Public Const WMB101Span5VMin As Integer = 60779
    Public Const WMB101Span5VMax As Integer = 62210
    Public Const WMB101SaidaCorrenteMin As Integer = 20
    Public Const WMB101SaidaCorrenteMax As Integer = 20

    Public Const WUC201Zero10VMin As Integer = 82
    Public Const WUC201Zero10VMax As Integer = 97
    Public Const WUC201Zero5VMin As Integer = 162
    Public Const WUC201Zero5VMax As Integer = 189
    Public Const WUC201Zero100mVMin As Integer = 660
    Public Const WUC201Zero100mVMax As Integer = 757
    Public Const WUC201ZeroCurr0mAMin As Integer = 27
    Public Const WUC201ZeroCurr0mAMax As Integer = 32
    Public Const WUC201ZeroCurr4mAMin As Integer = 24667
    Public Const WUC201ZeroCurr4mAMax As Integer = 28633
    Public Const WUC201Span10VMin As Integer = 113666
    Public Const WUC201Span10VMax As Integer = 114768
    Public Const WUC201Span5VMin As Integer = 109936
    Public Const WUC201Span5VMax As Integer = 111261
    Public Const WUC201Span100mVMin As Integer = 39019
    Public Const WUC201Span100mVMax As Integer = 40008
    Public Const WUC201SpanCurr20mAMin As Integer = 126248
    Public Const WUC201SpanCurr20mAMax As Integer = 130903
    Public Const WUC201SpanSAnalogCurr1Min As Integer = 26958
    Public Const WUC201SpanSAnalogCurr1Max As Integer = 28118
    Public Const WUC201ZeroPT100Min As Integer = 6127
    Public Const WUC201ZeroPT100Max As Integer = 6307
    Public Const WUC201SpanPT100Min As Integer = 20833
    Public Const WUC201SpanPT100Max As Integer = 21167

    Public Const WUC211SpanSAnalogCurr2Min As Integer = 27052
    Public Const WUC211SpanSAnalogCurr2Max As Integer = 28174

    ''' <summary>
    ''' All five channels, C0 to C4, share identical bounds for each quantity. Changing one
    ''' channel's limit does not change the others; each constant must be edited on its own.
    ''' </summary>
    Public Const WTC211ZeroPT100C0Min As Integer = 15620
    Public Const WTC211ZeroPT100C0Max As Integer = 17268
    Public Const WTC211ZeroPT100C1Min As Integer = 15620
    Public Const WTC211ZeroPT100C1Max As Integer = 17268
    Public Const WTC211ZeroPT100C2Min As Integer = 15620
    Public Const WTC211ZeroPT100C2Max As Integer = 17268
    Public Const WTC211ZeroPT100C3Min As Integer = 15620
    Public Const WTC211ZeroPT100C3Max As Integer = 17268
    Public Const WTC211ZeroPT100C4Min As Integer = 15620
    Public Const WTC211ZeroPT100C4Max As Integer = 17268
    Public Const WTC211SpanPT100C0Min As Integer = 9543
    Public Const WTC211SpanPT100C0Max As Integer = 10352
    Public Const WTC211SpanPT100C1Min As Integer = 9543
    Public Const WTC211SpanPT100C1Max As Integer = 10352
    Public Const WTC211SpanPT100C2Min As Integer = 9543
    Public Const WTC211SpanPT100C2Max As Integer = 10352
    Public Const WTC211SpanPT100C3Min As Integer = 9543
    Public Const WTC211SpanPT100C3Max As Integer = 10352
    Public Const WTC211SpanPT100C4Min As Integer = 9543
    Public Const WTC211SpanPT100C4Max As Integer = 10352
    Public Const WTC211ZeromVC0Min As Integer = 45056
    Public Const WTC211ZeromVC0Max As Integer = 64512
    Public Const WTC211ZeromVC1Min As Integer = 45056
    Public Const WTC211ZeromVC1Max As Integer = 64512
    Public Const WTC211ZeromVC2Min As Integer = 45056
    Public Const WTC211ZeromVC2Max As Integer = 64512
    Public Const WTC211ZeromVC3Min As Integer = 45056
    Public Const WTC211ZeromVC3Max As Integer = 64512
    Public Const WTC211ZeromVC4Min As Integer = 45056
    Public Const WTC211ZeromVC4Max As Integer = 64512
    Public Const WTC211SpanmVC0Min As Integer = 16118
    Public Const WTC211SpanmVC0Max As Integer = 16507
    Public Const WTC211SpanmVC1Min As Integer = 16118
    Public Const WTC211SpanmVC1Max As Integer = 16507
    Public Const WTC211SpanmVC2Min As Integer = 16118
    Public Const WTC211SpanmVC2Max As Integer = 16507
    Public Const WTC211SpanmVC3Min As Integer = 16118
    Public Const WTC211SpanmVC3Max As Integer = 16507
    Public Const WTC211SpanmVC4Min As Integer = 16118
    Public Const WTC211SpanmVC4Max As Integer = 16507

    Public Const WUI301Zero10VMin As Integer = 91
    Public Const WUI301Zero10VMax As Integer = 94
    Public Const WUI301Zero5VMin As Integer = 177
    Public Const WUI301Zero5VMax As Integer = 184
    Public Const WUI301Zero100mVMin As Integer = 714
    Public Const WUI301Zero100mVMax As Integer = 738
    Public Const WUI301ZeroCurr0mAMin As Integer = 29
    Public Const WUI301ZeroCurr0mAMax As Integer = 31
    Public Const WUI301ZeroCurr4mAMin As Integer = 25268
    Public Const WUI301ZeroCurr4mAMax As Integer = 25307
    Public Const WUI301Span10VMin As Integer = 113926
    Public Const WUI301Span10VMax As Integer = 114367
    Public Const WUI301Span5VMin As Integer = 110341
    Public Const WUI301Span5VMax As Integer = 110707
    Public Const WUI301Span100mVMin As Integer = 39271
    Public Const WUI301Span100mVMax As Integer = 39539
    Public Const WUI301SpanCurr20mAMin As Integer = 126401
    Public Const WUI301SpanCurr20mAMax As Integer = 126500
    Public Const WUI301ZeroSpanSAnalogCurrMin As Integer = 27085
    Public Const WUI301ZeroSpanSAnalogCurrMax As Integer = 27302
    Public Const WUI301ZeroPT100Min As Integer = 6195
    Public Const WUI301ZeroPT100Max As Integer = 6242
    Public Const WUI301SpanPT100Min As Integer = 20846
    Public Const WUI301SpanPT100Max As Integer = 21026

    ''' <summary>
    ''' The sixteen SpanCurr20mA channel pairs all hold 31573 to 31897, while only channel 1 has a
    ''' Zero pair.
    ''' </summary>
    Public Const WUC711Zero10VMin As Integer = 2
    Public Const WUC711Zero10VMax As Integer = 10
    Public Const WUC711Zero5VMin As Integer = 2
    Public Const WUC711Zero5VMax As Integer = 25
    Public Const WUC711Zero88mVMin As Integer = 8
    Public Const WUC711Zero88mVMax As Integer = 79
    Public Const WUC711Zero44mVMin As Integer = 0
    Public Const WUC711Zero44mVMax As Integer = 148
    Public Const WUC711Span44mVMin As Integer = 29512
    Public Const WUC711Span44mVMax As Integer = 29694
    Public Const WUC711Span88mVMin As Integer = 31623
    Public Const WUC711Span88mVMax As Integer = 31756
    Public Const WUC711Span10VMin As Integer = 30909
    Public Const WUC711Span10VMax As Integer = 31177
    Public Const WUC711Span5VMin As Integer = 30902
    Public Const WUC711Span5VMax As Integer = 31162
    Public Const WUC711ZeroCurr20mAC1Min As Integer = 2
    Public Const WUC711ZeroCurr20mAC1Max As Integer = 24
    Public Const WUC711SpanCurr20mAC1Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC1Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC2Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC2Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC3Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC3Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC4Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC4Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC5Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC5Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC6Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC6Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC7Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC7Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC8Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC8Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC9Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC9Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC10Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC10Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC11Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC11Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC12Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC12Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC13Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC13Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC14Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC14Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC15Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC15Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC16Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC16Max As Integer = 31897
    Public Const WUC711ZeroPT100Min As Integer = 5177
    Public Const WUC711ZeroPT100Max As Integer = 5211
    Public Const WUC711SpanPT100Min As Integer = 17837
    Public Const WUC711SpanPT100Max As Integer = 17891

    ''' <summary>
    ''' These two PT100 pairs hold the same numbers as the WUI101 PT100 pairs but are separate
    ''' constants.
    ''' </summary>
    Public Const WMT305ZeroPT100Min As Integer = 6171
    Public Const WMT305ZeroPT100Max As Integer = 6351
    Public Const WMT305SpanPT100Min As Integer = 20792
    Public Const WMT305SpanPT100Max As Integer = 21364

    ''' <summary>
    ''' Fixed file-name parts and folder names. sub_CriaDBTrab uses the literal names "Trab.mdb" and
    ''' "Branco.mdb" rather than these constants, so editing gcstTrab, gcstBranco or gcstExtMDB does
    ''' not change the files that routine creates.
    ''' </summary>
    Public Const gcstTrab As String = "Trab"
    Public Const gcstExtMDB As String = ".mdb"
    Public Const gcstConst As String = "Constante"
    Public Const gcstBranco As String = "Branco"
    Public Const gcsWorking As String = "Working"
    Public Const gcstExtWBS As String = ".wbs"
    Public Const gcstTNInformation As String = "Information"
    Public Const gcstOffSetSerialWMP511 As Integer = 22222

    Public gintFlagControl As Int16

    Public gstrEquip As String = ""

    ''' <summary>
    ''' Application folder paths. Callers append file and folder names directly, as in gstrAppPath
    ''' &amp; "Working" and gstrAppPath &amp; "dbHistTemp.mdb", so each value must end with a path
    ''' separator.
    ''' </summary>
    Public gstrAppPath As String = ""
    Public gstrAppPathDB As String = ""

 
    Public strADLogDBPath As String = ""
    Public gstrArquivoConfigAtual As String = ""
    Public gstrEquipConfigAtual As String = ""
    Public gstrENIP As String = ""

    ''' <summary>
    ''' Initialized from the assembly's product name when the module is first used, unlike the
    ''' constant INI key names around it.
    ''' </summary>
    Public gcstINIAppName As String = My.Application.Info.ProductName

    Public gcstINIDeviceID As String
    Public gcstINIBaudRate As String
    Public gcstINIParity As String
    Public Const gcstExtINI As String = ".INI"
    Public Const gcstINIRS232 As String = "RS232"
    Public Const gcstINIRS485 As String = "RS485"
    Public Const gcstINIPort As String = "Port"
    Public Const gcstINITimeOutUser As String = "Time Out User"
    Public Const gcstINIConnecttype As String = "Connection Type"
    Public Const gcstINITimesOfRetry As String = "Times of Retry"
    Public Const gcstINIENAdd As String = "EN Address"
    Public Const gcstINIENIP As String = "EN IP"
    Public Const gcstINIENPort As String = "EN Port"
    Public Const gcstRTS_CTS_TimeOut As String = "RTS CTS TimeOut"
    Public Const gcstINIMonitorPeriod As String = "Monitor Period"
    Public Const gcstINIADLogPath As String = "ADLog.mdb File Path"
    Public Const gcstINIFileHistoryPath As String = "File History Path"
    Public Const gcstINIFileHistoryName As String = "File History Name"
    Public gstrFileHistoryName() As String
    Public gstrFileHistoryPath() As String

    Public Const gstrEmptyDescr As String = "..."

    Public gcstDNUntitled As String = "Untitled"
    Public gstrFilePathLOG As String = ""

    Public Const gcstMaxLength As Byte = 23
    Public Const gcstDrive As Byte = 3
    Public Const gcstAbbr As Byte = 3
    Public Const gcstTotalRecentFile As Byte = 4
    Public gArrayHist(,) As String
    Public gArrayScan() As String
    ''' <summary>
    ''' The public backing field and the property read and write the same value. A write through
    ''' either name is visible through the other, and the property adds no checks.
    ''' </summary>
    Public _blnCancelTransfData As Boolean = False
    Public Property gblnCancelTransfData As Boolean
        Get
            Return _blnCancelTransfData
        End Get
        Set(value As Boolean)
            _blnCancelTransfData = value
        End Set

    End Property

    Public gblnGeraArqCaliDM As Boolean = False
    Public gblnComesFromUpdWMP As Boolean = False
    Public gintSenhaCalibWUI211 As Integer = 0
    Public gintSenhaCalibWMB101 As Integer = 0
    Public gintSenhaCalibWUC401 As Integer = 0
    Public gintSenhaCalibI200 As Integer = 0
    Public gintSenhaCalibWBT306 As Integer = 0
    Public gintSenhaCalibWUI101 As Integer = 0
    Public gintSenhaCalibWUI301 As Integer = 0
    Public gintSenhaCalibWUC211 As Integer = 0
    Public gintSenhaCalibWCC201 As Integer = 0
    Public gintSenhaCalibWTC211 As Integer = 0
    Public gintENGDP_WCC201 As Integer = 0
    Public gintSenhaCalibWMT305 As Integer = 0
    Public gblnIsChanged As Boolean = False

    Public DefColorError As System.Drawing.Color = System.Drawing.Color.OrangeRed
    Public DefColorOK As System.Drawing.Color = System.Drawing.Color.GreenYellow

    Public gstrIP_InterfaceSel As String = ""

    ''' <summary>
    ''' Per-channel parameter record. gStrParamCanal stays Nothing until another routine ReDims it.
    ''' </summary>
    Public Structure gtypPrmCanal
        Public TipoSensor As Integer
        Public Offset As Decimal
        Public PDecimal As Integer
        Public IndicMin As Decimal
        Public IndicMax As Decimal
        Public Alarme_1 As Integer
        Public Alarme_2 As Integer
        Public Tipo_Retrans_PV As Integer
        Public Tipo_Retrans_LHigh As Decimal
        Public Tipo_Retrans_LLow As Decimal
        Public Retrans_AutoOuLocal As Integer
        Public Canal_Inicial As Integer
        Public Tempo_Varredura As Integer
        Public Modo_Rele As Integer
    End Structure

    Public gStrParamCanal() As gtypPrmCanal


    Public Structure gytpPrmAlarme
        Public Histerese As Decimal
        Public CondAlarme As Integer
        Public Espera As Integer
        Public SetPoint As Decimal
    End Structure

    ''' <summary>
    ''' Two-dimensional alarm parameter table. Like gStrParamCanal, it has no storage until it is
    ''' ReDimmed.
    ''' </summary>
    Public gStrParamAlarm(,) As gytpPrmAlarme

    Public Structure gtypEscalaY
        Public ValoMaxY As Integer
        Public ValorMinY As Integer
        Public QtdeDivY As Integer
    End Structure

    Public Structure gtypGridTrend
        Public GridX As Boolean
        Public GridY As Boolean
    End Structure

    Public gStrBlnTrendGrid As gtypGridTrend
    Public gstrEscalaY As gtypEscalaY
    Public gintIndexNode As Short

    Public gstrucChart As gtypSetChart

    Public Structure gtypSetChart
        Public Varredura As Integer
        Public PontosJanela As Integer
        Public VerMarcador As Boolean
        Public VerValor As Boolean
        Public TipoChart As String
        Public TipoEscala As Integer
        Public EsUsVMaxY As Decimal
        Public EsUsVMinY As Decimal
        Public EsUsDivY As Decimal
        Public VerGridX As Boolean
        Public VerGridY As Boolean
        Public TPontosHis As Integer
        Public PlotPontoInicial As Integer
        Public PlotPontoFinal As Integer
        Public CorFundo As System.Drawing.Color
    End Structure

    ''' <summary>
    ''' Shared hand-off for Mod_ShowFormMessageError: the routine fills this value before it shows
    ''' frmMessageError.
    ''' </summary>
    Public gstrMessageError As gtypeMessageError

    Public Structure gtypeMessageError

        Public MessageError As String
        Public Dica As String
        Public TipoAction As Integer

    End Structure



    ''' <summary>
    ''' Declared with bounds (3, 0), so the array holds four DataCurrent records, indexed (0,0) to
    ''' (3,0), from the start.
    ''' </summary>
    Public typDataCurrent(3, 0) As DataCurrent

    Public Structure DataCurrent
        Public ID As Integer
        Public IP As String
        Public Mac As String
        Public Mask As String
        Public BR As Int16
        Public TimeOut As Integer
        Public Parity As Int16
        Public serial As Integer
        Public FirmV As FirmVersion
        Public EndInit As Integer
        Public EndFinal As Integer
        Public FlagByPass As Integer
        Public Gateway As String
        Public OffsetCmd As Long
        Public KeepAlive As Integer
    End Structure

    Public Structure FirmVersion
        Public Major As Short
        Public Minor As Short
        Public Revision As Short
    End Structure


    ''' <summary>
    ''' Filled by Sub_AtualizaArray, with one slot per Indice value read from the TelasDef table.
    ''' </summary>
    Public gstrucPropTela() As typPropTela
    Public frmGeneralCalibration As Form

    Public Structure typPropTela
        Public sstrNomeTela As String
        Public sstrDescTela As String
        Public frmTela As Form
        Public run As Boolean
    End Structure

    Public Structure strTrendFile
        Public strPathFileHistoricoTrend As String
        Public sintHistoricoSequencia As Integer
        Public sintSizeSequencia As Integer
        Public sstrNameTabela As String
        Public sintIdTabela As Integer
    End Structure

    Public Structure strPrmLeitura
        Public valor As Single
        Public datatime As DateTime
    End Structure

    Public Structure typSelectedControl
        Public sintTipoControl As Integer
        Public sintInstancia As Integer
        Public Tela As Integer
    End Structure

    Public gstrucSelectedControl As typSelectedControl

    ''' <summary>
    ''' A structure array field starts as Nothing. Initialize must be called before Bytes is
    ''' indexed; it allocates four elements, 0 to 3.
    ''' </summary>
    Public Structure Cnv4Bytes

        Public Bytes() As Byte

        Public Sub Initialize()
            ReDim Bytes(3)
        End Sub

    End Structure

    ''' <summary>
    ''' The VBFixedArray(1) attribute declares a two-element fixed size for VB file I/O. The array
    ''' itself still exists only after Initialize allocates elements 0 and 1.
    ''' </summary>
    Public Structure Cnv2Bytes

        <VBFixedArray(1)> Public Bytes() As Byte

        Public Sub Initialize()
            ReDim Bytes(1)
        End Sub

    End Structure

    Public Structure CnvInteger

        Public intVar As Int16

    End Structure

    Public Structure CnvSingle

        Public sngVar As Single

    End Structure

    ''' <summary>
    ''' Entry point. It shows the main form first, then the splash screen. Refresh paints the splash
    ''' at once, before the message loop gets a chance to.
    ''' </summary>
    Public Sub Main()
        frmMain.Show()
        frmSplash.Show()
        frmSplash.Refresh()
    End Sub

    ''' <summary>
    ''' BitConverter writes the bytes in the host's byte order, shown by
    ''' BitConverter.IsLittleEndian. On a little-endian host, 1.0F becomes 00 00 80 3F. pByte is
    ''' replaced by a new four-byte array.
    ''' </summary>
    Public Function FunBln_Convert_FloatTo4Bytes(ByVal psngValue As Single, ByRef pByte() As Byte) As Boolean
        pByte = BitConverter.GetBytes(psngValue)
    End Function

    Public Function FunBln_Convert_Int32To4Bytes(ByVal pintValue As Int32, ByRef pByte() As Byte) As Boolean
        pByte = BitConverter.GetBytes(pintValue)
    End Function

    ''' <summary>
    ''' Reads bytes 0 to 3 in the host's byte order. A shorter array makes BitConverter throw.
    ''' </summary>
    Public Function FunBln_Convert_4BytesToFloat(ByVal bytes() As Byte, ByRef psngValue As Single) As Boolean
        psngValue = BitConverter.ToSingle(bytes, 0)
    End Function
    ''' <summary>
    ''' Reads bytes 0 to 3 as a signed Int32 and widens the result to Double. On a little-endian
    ''' host, FF FF FF FF gives -1.
    ''' </summary>
    Public Function FunBln_Convert_4BytesToInt32(ByVal bytes() As Byte, ByRef pdblValue As Double) As Boolean
        pdblValue = BitConverter.ToInt32(bytes, 0)
    End Function

    ''' <summary>
    ''' Rebuilds gstrucPropTela from the TelasDef table in gdbTrab, using each row's Indice as the
    ''' array index. With indices 0 and 2, the array ends with three slots, and slot 1 keeps default
    ''' values. If two rows share an index, the later row overwrites the earlier one. An empty table
    ''' leaves the array Nothing.
    ''' </summary>
    Public Sub Sub_AtualizaArray()

        Dim sstrSQL As String

        Dim sstrNomeTela As String

        Dim sintIndice As Integer
        Dim sstrComentario As String
        Dim sblnRun As Boolean

        gstrucPropTela = Nothing

        sstrSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"

        ' The ascending ORDER BY is needed because each ReDim Preserve sets the upper bound to the
        ' current row's Indice. Read out of order, a smaller index would truncate slots already
        ' filled.
        Dim Rst As DAO.Recordset = gdbTrab.OpenRecordset(sstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not Rst.EOF Then
            While Not Rst.EOF
                sstrNomeTela = CStr(Rst.Fields("Nome").Value)
                sintIndice = CInt(Rst.Fields("Indice").Value)
                sstrComentario = CStr(Rst.Fields("Comentario").Value)
                sblnRun = CBool(Rst.Fields("Run").Value)

                ReDim Preserve gstrucPropTela(sintIndice)
                ' Every slot gets the same default frmScreen instance. Rows differ only in name,
                ' description and the Run flag.
                gstrucPropTela(sintIndice).frmTela = frmScreen
                gstrucPropTela(sintIndice).sstrNomeTela = sstrNomeTela
                gstrucPropTela(sintIndice).sstrDescTela = sstrComentario
                gstrucPropTela(sintIndice).run = sblnRun

                Rst.MoveNext()
            End While
        End If
        Rst.Close()
    End Sub

    ''' <summary>
    ''' Acts only while bit value 1 of gintOnLineStatus is set, and then sets or clears bit value
    ''' 512 without touching other bits. For example, a status of 1 becomes 513 when pblnActive is
    ''' True, and goes back to 1 when it is False. With bit 1 clear, the status is left unchanged.
    ''' </summary>
    Public Sub Sub_RunAnimation(ByVal pblnActive As Boolean)

        If (gintOnLineStatus And 1) Then
            If pblnActive Then
                gintOnLineStatus = (gintOnLineStatus Or 512)
            Else
                gintOnLineStatus = (gintOnLineStatus And Not (512))
            End If
        End If

    End Sub

    ''' <summary>
    ''' The open-form scan only decides whether to save. The save itself runs on the default
    ''' instance frmWUC711AlarmeConfig, not on lstrForm, and uses that form's fintCanal.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWUC711()
        Dim lstrForm As Form
        For Each lstrForm In My.Application.OpenForms
            If lstrForm.Name = "frmWUC711AlarmeConfig" Then
                With frmWUC711AlarmeConfig
                    If frmWUC711AlarmeConfig.panelConfigCanal.Visible Then   '<<<<<<<<<<<<<<< se panelConfigCanal estiver visivel deu alterações a salvar.
                        .FunBlnSalvarBDDadosCanal(.fintCanal)
                    End If
                End With
            End If
        Next lstrForm
    End Sub

    Public Sub Mod_AtualizaDBCanalWUC712()
        Dim lstrForm As Form
        For Each lstrForm In My.Application.OpenForms
            If lstrForm.Name = "frmWUC712AlarmeConfig" Then
                With frmWUC712AlarmeConfig
                    If frmWUC712AlarmeConfig.panelConfigCanal.Visible Then   '<<<<<<<<<<<<<<< se panelConfigCanal estiver visivel deu alterações a salvar.
                        .FunBlnSalvarBDDadosCanal(.fintCanal)
                    End If
                End With
            End If
        Next lstrForm
    End Sub

    ''' <summary>
    ''' Unlike the WUC711 and WUC712 routines, this saves every time the form is open, with no
    ''' visibility check.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWMB101()

        Dim lstrForm As Form

        For Each lstrForm In My.Application.OpenForms
            If lstrForm.Name = "frmWMB101_ConfigR" Then
                With frmWMB101_ConfigR
                    Call .FunBlnSalvarConfigDB_WMB101()
                End With
            End If
        Next lstrForm
    End Sub

    ''' <summary>
    ''' Reads the language choice from a registry value under HKEY_LOCAL_MACHINE. A missing key or a
    ''' stored 0 leaves lintLinguagem at 0, so the routine writes "1" and reads the value again.
    ''' CreateSubKey requires write access to HKEY_LOCAL_MACHINE.
    ''' </summary>
    Public Sub Sub_GetLanguage()

        Dim lintLinguagem As Integer

        ' GetValue returns an Object. With Option Strict Off, the string "1" written below
        ' converts to the Integer 1 here.
        Using lKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Fenbenix\Garravel")
            If lKey IsNot Nothing Then
                lintLinguagem = lKey.GetValue("linguagem")
            End If
        End Using

        If lintLinguagem = 0 Then
            Using lKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("Software\Fenbenix\Garravel")
                lKey.SetValue("linguagem", "1")
            End Using
        End If

        Using lKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Fenbenix\Garravel")
            If lKey IsNot Nothing Then
                lintLinguagem = lKey.GetValue("linguagem")
            End If
        End Using

        ' The registry value maps to a string-ID offset: 1 selects English with offset 0, and 2
        ' selects Portuguese with offset 10000. For example, GetStrings(387 + gintLanguage) looks
        ' up ID 10387 in Portuguese. Any other value falls back to English. In each case only the
        ' matching language menu item is set to True.
        Select Case lintLinguagem

            Case 1

                gintLanguage = 0

                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            Case 2

                gintLanguage = 10000

                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

            Case Else

                gintLanguage = 0

                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        End Select

    End Sub

    ' Retorna TRUE se o formulário estiver aberto senão retorna FALSE
    Public Function MGE_CheckIsFormOpened(ByVal pstrForm As String) As Boolean
        ' -----------------------------------------------------------------
        '   Fonte: Procurando uma janela aberta (Janela Única)
        ' -----------------------------------------------------------------
        Dim frm As Form
        ' Returns True when any open form's Name matches pstrForm. String.Compare with True
        ' ignores case, so "FRMMAIN" matches frmMain.
        Dim blnFormOpened As Boolean

        blnFormOpened = False
        For Each frm In My.Application.OpenForms
            If String.Compare(frm.Name, pstrForm, True) = 0 Then
                ' Form found - Form já está aberto
                blnFormOpened = True
                Exit For
            End If
        Next frm

        MGE_CheckIsFormOpened = blnFormOpened

        frm = Nothing

    End Function

    ''' <summary>
    ''' Returns the first open form whose Name matches pstrForm, or Nothing if none does. Because of
    ''' Option Compare Text, the = comparison here also ignores case.
    ''' </summary>
    Public Function MGE_GetFormOpened(ByVal pstrForm As String) As Form
        Dim frm As Form
        Dim frmReturn As Form

        frmReturn = Nothing

        For Each frm In My.Application.OpenForms
            If frm.Name = pstrForm Then
                frmReturn = frm
                Exit For
            End If
        Next frm

        MGE_GetFormOpened = frmReturn

        frm = Nothing

    End Function

    ''' <summary>
    ''' Offset added to each string ID before lookup. Sub_GetLanguage sets it to 0 or 10000.
    ''' </summary>
    Public gintLanguage As Integer = 0
    ''' <summary>
    ''' Starts empty. It must be loaded with ID and String columns before the first GetStrings call;
    ''' otherwise every lookup falls into the error handler.
    ''' </summary>
    Public gdtLinguagem As New DataTable

    ''' <summary>
    ''' Filters gdtLinguagem on ID and returns the String column of the first matching row. If the
    ''' ID is missing, indexing sDataRow(0) throws. The handler then shows the error and the
    ''' function returns Nothing. With duplicate IDs, only the first row is used.
    ''' </summary>
    Public Function GetStrings(ByVal pintIndex As Integer) As String

        Dim sstrCriteria As String
        Dim sDataRow As DataRow()

        On Error GoTo GetStringsError

        sstrCriteria = "ID = " & pintIndex & ""

        sDataRow = gdtLinguagem.Select(sstrCriteria)
        GetStrings = sDataRow(0)("String")

        Exit Function

GetStringsError:

        MsgBox("Error: " & Err.Description, MsgBoxStyle.Critical)

    End Function

    ' Centraliza um Form dentro de outro Form
    ' OBSERVAÇÃO: Se pblnScale = False, não ajusta as dimensões, só move o Form de acordo com
    '             as flags pblnMoveLeft e pblnMoveTop. NÃO USAR OS ALGARISMOS 0 E 1 PARA FALSE E TRUE
    Public Sub MvcsSub_CenterControl(ByRef pctlControl As Form, ByRef pctlContainer As Form, ByVal pblnMoveLeft As Boolean, ByVal pblnMoveTop As Boolean, ByVal pblnScale As Boolean, Optional ByVal psglWidth As Object = Nothing, Optional ByVal psglHeight As Object = Nothing)
        ' Positions pctlControl relative to pctlContainer with SetBounds. When pblnScale is True,
        ' none of the branches below runs, so the form is left as it is. An omitted width or
        ' height keeps the control's current size.
        Dim singLeft As Single
        Dim singTop As Single

        ' A negative container Left or Top is clamped to 0 before it is used as the base for
        ' centering.
        If pctlContainer.Left < 0 Then
            singLeft = 0
        Else
            singLeft = pctlContainer.Left
        End If
        If pctlContainer.Top < 0 Then
            singTop = 0
        Else
            singTop = pctlContainer.Top
        End If

        If IsNothing(psglWidth) Then
            psglWidth = pctlControl.Width
        End If
        If IsNothing(psglHeight) Then
            psglHeight = pctlControl.Height
        End If

        ' Centering offset: container Left 100, container Width 800, control Width 400 gives Left
        ' 100 + (800 - 400) / 2 = 300. SetBounds takes Integers, so a result such as 200.5 rounds
        ' to the even value 200.
        If pblnScale = False Then
            ' ********** SÓ MOVIMENTA, NÃO AJUSTA O TAMANHO *********************************************
            If pblnMoveLeft And pblnMoveTop Then
                ' MOVIMENTA NOS DOIS EIXOS
                If pctlContainer.Width > pctlControl.Width And pctlContainer.Height > pctlControl.Height Then
                    ' PROCESSO 1. MOVIMENTA NOS DOIS EIXOS SE A LARGURA E ALTURA DO FORM
                    '             QUE CONTÉM FOR MAIOR DO QUE AS DO CONTROLE
                    ' PROCESSO 1-A. MUDA A POSIÇÃO DO LEFT PARA CENTRALIZÁ-LO NO CONTAINER HORIZONTALMENTE
                    ' PROCESSO 1-B. MUDA A POSIÇÃO DO TOP  PARA CENTRALIZÁ-LO NO CONTAINER VERTICALMENTE
                    pctlControl.SetBounds(singLeft + ((pctlContainer.Width - pctlControl.Width) / 2), singTop + ((pctlContainer.Height - pctlControl.Height) / 2), psglWidth, psglHeight)
                Else
                    ' PROCESSO 2. SE A LARGURA DO FORM QUE CONTÉM FOR MAIOR QUE A LARGURA DO CONTROLE, CENTRALIZA 
                    ' HORIZONTALMENTE NO FORM QUE CONTÉM. SE ALTURA DO FORM QUE CONTÉM FOR MAIOR DO QUE
                    ' ALTURA DO CONTROLE, CENTRALIZA VERTICALMENTE NO FORM QUE CONTÉM PRIMEIRO NA LARGURA
                    pctlControl.SetBounds(singLeft, pctlContainer.Top, psglWidth, psglHeight)
                    ' These checks run after the first SetBounds has applied psglWidth and
                    ' psglHeight, so they compare against the new size. They also use the
                    ' unclamped container Top.
                    If pctlContainer.Width > pctlControl.Width Then
                        pctlControl.SetBounds(singLeft + ((pctlContainer.Width - pctlControl.Width) / 2), pctlContainer.Top, pctlControl.Width, pctlControl.Height)
                    End If
                    If pctlContainer.Height > pctlControl.Height Then
                        pctlControl.SetBounds(pctlControl.Left, singTop + ((pctlContainer.Height - pctlControl.Height) / 2), pctlControl.Width, pctlControl.Height)
                    End If
                End If
            ElseIf pblnMoveLeft Then
                ' SÓ MOVIMENTA HORIZONTALMENTE SE A LARGURA DO FORM CONTÊINER FOR MAIOR DO QUE A DO
                ' CONTROLE
                ' CASO PRINCIPAL 2-A. MOVIMENTA HORIZONTALMENTE; LARGURA DO CONTAINER É MAIOR
                If pctlContainer.Width > pctlControl.Width Then
                    ' Here the offset counts from 0, not from the container's Left. With a
                    ' container Left of 100, Width 800 and a control Width of 400, Left becomes
                    ' 200.
                    pctlControl.SetBounds((pctlContainer.Width - pctlControl.Width) / 2, pctlControl.Top, psglWidth, psglHeight)
                End If
            ElseIf pblnMoveTop Then
                ' SÓ MOVIMENTA VERTICALMENTE SE ALTURA DO FORM QUE CONTÉM FOR MAIOR DO QUE A DO
                ' CONTROLE
                If pctlContainer.Height > pctlControl.Height Then
                    pctlControl.SetBounds(pctlControl.Left, (pctlContainer.Height - pctlControl.Height) / 2, psglWidth, psglHeight)
                End If
            Else
                ' NÃO MOVIMENTA NEM HORIZONTAL E NEM VERTICALMENTE MAS AJUSTA O TAMNHO PARA psglWidth E psglHeight
                pctlControl.SetBounds(pctlControl.Left, pctlControl.Top, psglWidth, psglHeight)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the current equipment's chart table to a user-chosen .his file, then empties the
    ''' table. Nothing is asked if the table is empty. If the user answers No, the rows are deleted
    ''' without saving. If the user cancels the dialog, the rows are kept.
    ''' </summary>
    Public Sub Sub_AskToSaveGraPh()

        Dim Criteria As String = ""
        Dim DatabaseAPPath As String = ""
        Dim DatabaseAPFile As String = ""

        ' VARIAVEL RECEBERA' O VALOR 1 SE O ENDEREÇO DO BANCO DE DADOS DE DESTINO EXISTIR 0 SE NAO EXISTIR 
        Dim ExistDBTo As Integer
        Dim TarIndex As Integer
        Dim EnderecoA As String
        Dim NomeArquivoA As String
        Dim PartesArquivoA() As String
        Dim PartesArquivoTarA() As String
        Dim TotalPartesA As Integer
        Dim TotalParteTarA As Integer = 0
        Dim CurrentFileA As String = ""
        Dim CurrentPathA As String = ""
        Dim fileBNameA As String
        Dim fileBPath As String
        Dim IsCheckAdLog As Boolean = False
        Dim ctldlgOpenFile As New SaveFileDialog
        Dim Opcao As Integer = 0
        Dim NomeEquip As String = ""
        Dim TabelaTrabalho As String = ""
        Dim gstrFormcolection As Object = Nothing

        ' Fills Opcao and NomeEquip, which choose the table name and the dialog owner in the
        ' Select Case below.
        Call Sub_GetIDandNomeEqui(Opcao, NomeEquip)
        gstrFormcolection = Nothing


        ' Options 1, 2, 5 and 6 use the equipment's own "<name>_Grafico" table with frmVBChart.
        ' Option 4 uses "WMP511_Grafico" with frmVBChartWMP511. Option 3 and any unlisted option
        ' show string 387 and return before touching the database.
        Select Case Opcao

            Case 1, 5, 6
                TabelaTrabalho = NomeEquip & "_Grafico"
                gstrFormcolection = frmVBChart

            Case 2
                TabelaTrabalho = NomeEquip & "_Grafico"
                gstrFormcolection = frmVBChart

            Case 3
                MsgBox(GetStrings(387 + gintLanguage), MsgBoxStyle.Critical)

                Exit Sub

            Case 4

                TabelaTrabalho = "WMP511" & "_Grafico"
                gstrFormcolection = frmVBChartWMP511

            Case Else
                MsgBox(GetStrings(387 + gintLanguage), MsgBoxStyle.Critical)

                Exit Sub

        End Select

        ' The table name is wrapped in brackets so a name built from NomeEquip stays one
        ' identifier in the SQL.
        Criteria = "SELECT * FROM " & "[" & TabelaTrabalho & "]" & " ;"

        Dim Rst As DAO.Recordset = gdbTrab.OpenRecordset(Criteria, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not Rst.EOF Then
            If MsgBox(GetStrings(137 + gintLanguage), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                Dim gdbTempDb As DAO.Database = Nothing
                Try
                    ctldlgOpenFile.InitialDirectory = gstrAppPath & gcsWorking
                    ctldlgOpenFile.Filter = "Files (*.his)|*.his"
                    ctldlgOpenFile.Title = GetStrings(138 + gintLanguage)

                    ' The chart form chosen above owns the dialog. The work table is cleared only
                    ' on OK and only after a successful export; an exception skips the Delete.
                    If ctldlgOpenFile.ShowDialog(gstrFormcolection) = Windows.Forms.DialogResult.OK Then

                        Dim NomeArquivoAsave = (ctldlgOpenFile.FileName)

                        'Criação BD de Desenvolvimento
                        Mod_DataBase.ModSub_CriaBancoDeDados(gstrAppPath, "dbHistTemp", True, IsCheckAdLog)

                        ' The temporary database receives a copy of the work table. It is
                        ' compacted into the chosen file below rather than being written there
                        ' directly.
                        gdbTempDb = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrAppPath & "dbHistTemp.mdb")

                        Mod_DataBase.ModSub_CopiaTabela(TabelaTrabalho, gdbTrab, gdbTempDb, gstrAppPath, "dbHistTemp.mdb", TabelaTrabalho)

                        DatabaseAPPath = gstrAppPath & "dbHistTemp.mdb"

                        DatabaseAPFile = NomeArquivoAsave

                        ' Dir$ returns just the file name if the file exists, or an empty string
                        ' if not. For C:\x\run1.his, the last Split part "run1.his" matches, and
                        ' the old file is deleted. DAO's CompactDatabase fails if the destination
                        ' already exists.
                        CurrentFileA = Dir$(DatabaseAPFile)

                        PartesArquivoA = NomeArquivoAsave.Split("\")

                        TotalParteTarA = PartesArquivoA.GetUpperBound(0)

                        CurrentPathA = PartesArquivoA(TotalParteTarA)
                        If StrComp(CurrentFileA, CurrentPathA, vbTextCompare) = 0 Then
                            Kill(DatabaseAPFile)
                        End If
                        ' The temporary database must be closed before it is compacted, since
                        ' compacting needs the file free.
                        gdbTempDb.Close()
                        gdbTempDb = Nothing
                        UpgradeSupport.DAODBEngine_definst.CompactDatabase(DatabaseAPPath, DatabaseAPFile)

                        'APAGA TODA A TABELA..
                        gdbTrab.Execute("Delete * From " & "[" & TabelaTrabalho & "]" & " ;")
                    End If

                Catch ex As Exception
                    ' On any failure the temporary handle is closed, if it was opened, so the next
                    ' export can rebuild dbHistTemp.
                    If gdbTempDb IsNot Nothing Then
                        gdbTempDb.Close()
                        gdbTempDb = Nothing
                    End If
                    MsgBox(GetStrings(388 + gintLanguage), MsgBoxStyle.Information)
                End Try
            Else
                gdbTrab.Execute("Delete * From " & "[" & TabelaTrabalho & "]" & " ;")
            End If

        End If

        Rst.Close()

    End Sub

    ''' <summary>
    ''' Appends one line, a [date][time] prefix followed by pstrPrintTxt, to a text log in
    ''' gstrAppPath. The date and time use the current culture's format.
    ''' </summary>
    Public Sub Mod_SubRegistraLogError(ByVal pstrPrintTxt As String)

        Dim vMyNumber As Integer = 0
        Dim strMyDate As String = ""

        'Formata a data
        strMyDate = "[" & CStr(Date.Today) & "]" & "[" & CStr(TimeOfDay) & "] - "

        ' FreeFile supplies an unused file number. Append mode creates the file if it is missing.
        ' OpenShare.Shared lets other handles open the file at the same time. No error handler is
        ' present, so an I/O failure reaches the caller.
        vMyNumber = FreeFile()
        FileOpen(vMyNumber, gstrAppPath & "GarravelLogError.txt", OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
        PrintLine(vMyNumber, strMyDate & pstrPrintTxt)
        FileClose(vMyNumber)

    End Sub


    ''' <summary>
    ''' Closes every MDI child of frmMain except those whose Name equals pstrForm, ignoring case.
    ''' MdiChildren returns an array, so closing forms does not disturb the loop.
    ''' </summary>
    Public Sub sub_CloseFormsAbertos(ByVal pstrForm As String)

        Dim i As Form

        For Each i In frmMain.MdiChildren
            If StrComp(i.Name, pstrForm, CompareMethod.Text) <> 0 Then
                i.Close()
            End If
        Next i

    End Sub

    Public gstrCopyTelaControl As String = ""
    Public ginSelectScreeen As Integer = 0
    Public gblnIsUserEscaleTrend As Boolean = False

    ''' <summary>
    ''' Rebuilds the work database: it deletes any existing Trab.mdb in gstrAppPathDB, copies
    ''' Branco.mdb there through CompactDatabase, and opens the copy as gdbTrab. Callers that read
    ''' gdbTrab depend on this running first.
    ''' </summary>
    Public Sub sub_CriaDBTrab()

        Dim sstrDBDefault As String = ""
        Dim sstrDBNew As String = ""

        On Error GoTo Sub_CriaDBTrabError

        ' The old file is deleted first because CompactDatabase refuses an existing destination.
        Dim CurrentFile = Dir$(gstrAppPathDB & "Trab.mdb")
        If StrComp(CurrentFile, "Trab.mdb", vbTextCompare) = 0 Then
            Kill(gstrAppPathDB & "Trab.mdb")
        End If

        sstrDBDefault = gstrAppPathDB & "Branco.mdb"

        sstrDBNew = gstrAppPathDB & "Trab.mdb"

        UpgradeSupport.DAODBEngine_definst.CompactDatabase(sstrDBDefault, sstrDBNew)

        gdbTrab = UpgradeSupport.DAODBEngine_definst.OpenDatabase(sstrDBNew)

        Exit Sub

Sub_CriaDBTrabError:

        ' Error 55 shows localized strings 402 and 403. Any other error shows its own description
        ' followed by 403. Either way gdbTrab is not reassigned.
        If Err.Number = 55 Then
            MsgBox(GetStrings(402 + gintLanguage) & " " & GetStrings(403 + gintLanguage), MsgBoxStyle.Critical)
        Else
            MsgBox(Err.Description & " " & GetStrings(403 + gintLanguage), MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Stores the message, tip and action type in gstrMessageError, shows or focuses the message
    ''' form, sets its title by action type, and logs the message.
    ''' </summary>
    Public Sub Mod_ShowFormMessageError(ByVal pstrMessageError As String, ByVal pstrDica As String, ByVal pintTipoAction As String)

        gstrMessageError.MessageError = pstrMessageError
        gstrMessageError.Dica = pstrDica
        gstrMessageError.TipoAction = pintTipoAction

        ' When the form is already open, it is focused instead of shown again.
        If Not MGE_CheckIsFormOpened("frmMessageError") Then
            frmMessageError.Show()
        Else
            frmMessageError.Focus()
        End If

        ' The Offline button is made visible on every call, so only action type 3 hides it, and a
        ' later call shows it again.
        frmMessageError.cmdOffline.Visible = True

        ' pintTipoAction is a String. Under Option Strict Off, "2" matches Case 2. A non-numeric
        ' value throws, both here and when it is assigned to TipoAction above. Types other than 2,
        ' 3 and 4 leave the title unchanged.
        Select Case pintTipoAction

            Case 2

                ' The title is string 408 followed by the current time in d/M/yy HH:mm:ss form.
                frmMessageError.Text = GetStrings(408 + gintLanguage) & " " & VB6.Format(DateTime.Now, "d/M/yy HH:mm:ss")

            Case 3

                frmMessageError.Text = "Configuração WMB101 "
                frmMessageError.cmdOffline.Visible = False

            Case 4

                frmMessageError.Text = "Configuração WED-701 "

        End Select

        ' The log line holds the text of string 408 followed by pstrMessageError and pstrDica.
        Mod_SubRegistraLogError(GetStrings(408 + gintLanguage) & " - " & pstrMessageError & " - " & pstrDica)

    End Sub

    ' Centraliza um Form dentro de outro Form
    Public Sub Mod_AjustaForm(ByRef pctlControl As Object, ByRef pctlContainer As Object, ByVal pblnMoveLeft As Boolean, ByVal pblnMoveTop As Boolean, ByVal pblnScale As Boolean, Optional ByVal psglWidth As Object = Nothing, Optional ByVal psglHeight As Object = Nothing)

        ' A late-bound counterpart of MvcsSub_CenterControl. It calls Move, which accepts two or
        ' four arguments, and it also handles pblnScale True. The objects must expose Left, Top,
        ' Width and Height at run time, plus ScaleWidth and ScaleHeight for the scale branch; a
        ' missing member throws when it is called.
        Dim singLeft As Single
        Dim singTop As Single

        If pctlContainer.Left < 0 Then
            singLeft = 0
        Else
            singLeft = pctlContainer.Left
        End If
        If pctlContainer.Top < 0 Then
            singTop = 0
        Else
            singTop = pctlContainer.Top
        End If

        If IsNothing(psglWidth) Then
            psglWidth = pctlControl.Width
        End If
        If IsNothing(psglHeight) Then
            psglHeight = pctlControl.Height
        End If

        If pblnScale = False Then
            ' ********** SÓ MOVIMENTA, NÃO AJUSTA O TAMANHO *********************************************
            If pblnMoveLeft And pblnMoveTop Then
                ' MOVIMENTA NOS DOIS EIXOS
                If pctlContainer.Width > pctlControl.Width And pctlContainer.Height > pctlControl.Height Then
                    ' PROCESSO 1. MOVIMENTA NOS DOIS EIXOS SE A LARGURA E ALTURA DO FORM
                    '             QUE CONTÉM FOR MAIOR DO QUE AS DO CONTROLE
                    ' PROCESSO 1-A. MUDA A POSIÇÃO DO LEFT PARA CENTRALIZÁ-LO NO CONTAINER HORIZONTALMENTE
                    ' PROCESSO 1-B. MUDA A POSIÇÃO DO TOP  PARA CENTRALIZÁ-LO NO CONTAINER VERTICALMENTE
                    pctlControl.Move(singLeft + ((pctlContainer.Width - pctlControl.Width) / 2), singTop + ((pctlContainer.Height - pctlControl.Height) / 2), psglWidth, psglHeight)
                Else
                    ' PROCESSO 2. SE A LARGURA DO FORM QUE CONTÉM FOR MAIOR QUE A LARGURA DO CONTROLE, CENTRALIZA 
                    ' HORIZONTALMENTE NO FORM QUE CONTÉM. SE ALTURA DO FORM QUE CONTÉM FOR MAIOR DO QUE
                    ' ALTURA DO CONTROLE, CENTRALIZA VERTICALMENTE NO FORM QUE CONTÉM PRIMEIRO NA LARGURA
                    pctlControl.Move(singLeft, pctlContainer.Top, psglWidth, psglHeight)
                    If pctlContainer.Width > pctlControl.Width Then
                        ' With two arguments, Move changes only the position and keeps the size
                        ' set just above.
                        pctlControl.Move(singLeft + ((pctlContainer.Width - pctlControl.Width) / 2), pctlContainer.Top)
                    End If
                    If pctlContainer.Height > pctlControl.Height Then
                        pctlControl.Move(pctlControl.Left, singTop + ((pctlContainer.Height - pctlControl.Height) / 2))
                    End If
                End If
            ElseIf pblnMoveLeft Then
                ' SÓ MOVIMENTA HORIZONTALMENTE SE A LARGURA DO FORM CONTÊINER FOR MAIOR DO QUE A DO
                ' CONTROLE
                ' CASO PRINCIPAL 2-A. MOVIMENTA HORIZONTALMENTE; LARGURA DO CONTAINER É MAIOR
                If pctlContainer.Width > pctlControl.Width Then
                    pctlControl.Move((pctlContainer.Width - pctlControl.Width) / 2, pctlControl.Top, psglWidth, psglHeight)
                End If
            ElseIf pblnMoveTop Then
                ' SÓ MOVIMENTA VERTICALMENTE SE ALTURA DO FORM QUE CONTÉM FOR MAIOR DO QUE A DO
                ' CONTROLE
                If pctlContainer.Height > pctlControl.Height Then
                    pctlControl.Move(pctlControl.Left, (pctlContainer.Height - pctlControl.Height) / 2, psglWidth, psglHeight)
                End If
            Else
                ' NÃO MOVIMENTA NEM HORIZONTAL E NEM VERTICALMENTE MAS AJUSTA O TAMNHO PARA psglWidth E psglHeight
                pctlControl.Move(pctlControl.Left, pctlControl.Top, psglWidth, psglHeight)
            End If
        Else
            ' MOVE USANDO A ÁREA INTERNA (SCALE) DO CONTAINER
            If pblnMoveLeft And pblnMoveTop Then
                ' In scale mode, offsets are measured inside the container from 0. A ScaleWidth of
                ' 1000 and a control Width of 400 give Left (1000 - 400) / 2 = 300, whatever the
                ' container's own Left.
                If pctlContainer.ScaleWidth > pctlControl.Width And pctlContainer.ScaleHeight > pctlControl.Height Then
                    pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, (pctlContainer.ScaleHeight - pctlControl.Height) / 2, psglWidth, psglHeight)
                Else
                    pctlControl.Move(singLeft, pctlContainer.Top, psglWidth, psglHeight)
                    If pctlContainer.ScaleWidth > pctlControl.Width Then
                        pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, pctlContainer.Top)
                    End If
                    If pctlContainer.ScaleHeight > pctlControl.Height Then
                        pctlControl.Move(singLeft, (pctlContainer.ScaleHeight - pctlControl.Height) / 2)
                    End If
                End If
            ElseIf pblnMoveLeft Then
                If pctlContainer.ScaleWidth > pctlControl.Width Then
                    pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, pctlControl.Top, psglWidth, psglHeight)
                End If
            ElseIf pblnMoveTop Then
                If pctlContainer.ScaleHeight > pctlControl.Height Then
                    pctlControl.Move(pctlControl.Left, (pctlContainer.ScaleHeight - pctlControl.Height) / 2, psglWidth, psglHeight)
                End If
            Else
                pctlControl.Move(pctlControl.Left, pctlControl.Top, psglWidth, psglHeight)
            End If
        End If
    End Sub

End Module
