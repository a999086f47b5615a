Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' WUC711 and WUC712 through the program's own screens and modules, on copies of the
''' databases the build ships (Branco.mdb as Trab.mdb, Constante.mdb), with the model chosen as
''' frmSelecEquip leaves it (one _Config row per channel, two _Alarm rows per channel).
''' </summary>
Public Class WUC711Tests
    Implements IDisposable

    ' The program's databases as Ambiente found them: they go back when the test ends.
    Private mstrAppPathDB As String
    Private mobjTrab As DAO.Database
    Private mobjConst As DAO.Database

    Public Sub Dispose() Implements IDisposable.Dispose
        If mstrAppPathDB Is Nothing Then Exit Sub
        If Mod_General.gdbTrab IsNot mobjTrab Then Mod_General.gdbTrab.Close()
        If Mod_General.gdbConst IsNot mobjConst Then Mod_General.gdbConst.Close()
        Mod_General.gstrAppPathDB = mstrAppPathDB
        Mod_General.gdbTrab = mobjTrab
        Mod_General.gdbConst = mobjConst
    End Sub

    ''' <summary>
    ''' Communication screen, each model: its Download button queues the command that frmMain's timer
    ''' hands to the online executor, and the channels go to the device as function 16 blocks (a
    ''' channel's offset scaled by its decimal point); its Upload button, queued the same way, brings
    ''' the device's registers back into the channels of the open file.
    ''' </summary>
    <Theory>
    <InlineData(2, "WUC711", Mod_Comm.gcstAsyncOLDownloadOnlineWUC711, Mod_Comm.gcstAsyncOLSendUploadWUC711)>
    <InlineData(26, "WUC712", Mod_Comm.gcstAsyncOLDownloadOnlineWUC712, Mod_Comm.gcstAsyncOLSendUploadWUC712)>
    Public Sub DwlUp_DownloadThenUpload_ReachTheDeviceAndComeBack(ByVal pintId As Integer, ByVal pstrNome As String, ByVal pintDownload As Integer, ByVal pintUpload As Integer)
        Dim intDownload As Integer = 0, intUpload As Integer = 0
        Dim lstCaixas As New List(Of String)
        Dim strOF01 As String = "", strRegistro As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(pintId, pstrNome)
                GravaCanal(pstrNome & "_Config", "IndexCanal = 3", "TipoSensor = 11, PDecimal = 1, Offset = 1.5, Alarme_1 = 2")
                strOF01 = Hex(ApoioModelo.Offset(pstrNome & "_Modbus", "OF01") + &H10000).Substring(1).Insert(2, " ")
                Using objDispositivo As New DispositivoStandIn(pintId)
                    ReDim Mod_Comm.gAsyncCmmdSend(0)
                    Mod_Comm.gintOnLineStatus = 1
                    Try
                        Dim objTela As Object = CallByName(Garravel.My.MyProject.Forms, "frm" & pstrNome & "_Dwl_Up", CallType.Get)
                        objTela.Show()
                        Controle(objTela, "cmdDownload").PerformClick()
                        intDownload = ApoioModelo.UltimoComando().CommandIndex
                        lstCaixas.AddRange(ProgramaTeste.Executa(intDownload, ApoioModelo.UltimoComando().Buffer))
                        strRegistro = objDispositivo.Registro()

                        GravaCanal(pstrNome & "_Config", "IndexCanal = 3", "TipoSensor = 0, PDecimal = 0, Offset = 0, Alarme_1 = 0")
                        Controle(objTela, "cmdUpload").PerformClick()
                        intUpload = ApoioModelo.UltimoComando().CommandIndex
                        lstCaixas.AddRange(ProgramaTeste.Executa(intUpload, ApoioModelo.UltimoComando().Buffer))
                    Finally
                        Mod_Comm.gintOnLineStatus = 0
                        ReDim Mod_Comm.gAsyncCmmdSend(0)
                    End Try
                End Using
            End Sub)

        Assert.Empty(lstCaixas)
        Assert.Equal(pintDownload, intDownload)
        Assert.Equal(pintUpload, intUpload)
        ' OF01 to OF16 in one write: channels 1 and 2 at 0, channel 3 at 1.5 with one decimal (15).
        Assert.Contains(" 01 10 " & strOF01 & " 00 10 20 00 00 00 00 00 0F", strRegistro)
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Config] WHERE IndexCanal = 3")
        Assert.Equal(11, CInt(rs.Fields("TipoSensor").Value))
        Assert.Equal(1, CInt(rs.Fields("PDecimal").Value))
        Assert.Equal(1.5, CDbl(rs.Fields("Offset").Value), 3)
        Assert.Equal(2, CInt(rs.Fields("Alarme_1").Value))
        rs.Close()
    End Sub

    ''' <summary>
    ''' Channel configuration, each model's screen: a new file resets every channel and alarm when
    ''' the screen opens; a channel's settings are saved and read back, a negative value stored as
    ''' 65536 less its size; the frequency type is offered on channels 1 to 4 only.
    ''' </summary>
    <Theory>
    <InlineData(2, "WUC711")>
    <InlineData(26, "WUC712")>
    Public Sub AlarmeConfig_ResetsANewFileThenSavesAndReloadsAChannel(ByVal pintId As Integer, ByVal pstrNome As String)
        Dim intTiposCanal3 As Integer = 0, intTiposCanal5 As Integer = 0
        Dim intTipo As Integer = 0, intCondicao As Integer = 0
        Dim decIndMax As Decimal = 0, decHisterese As Decimal = 0
        NaThreadDeTela(
            Sub()
                Ambiente(pintId, pstrNome)
                Mod_General.gintFlagControl = 0
                Dim objTela As Object = CallByName(Garravel.My.MyProject.Forms, "frm" & pstrNome & "AlarmeConfig", CallType.Get)
                objTela.Show()
                objTela.FunBlnGetBDDadosCanal(5)
                intTiposCanal5 = Controle(objTela, "cmbTipoSensor").Items.Count
                objTela.FunBlnGetBDDadosCanal(3)
                intTiposCanal3 = Controle(objTela, "cmbTipoSensor").Items.Count
                Controle(objTela, "cmbTipoSensor").SelectedIndex = 11
                Controle(objTela, "nUpDowIndMax").Value = 250
                Controle(objTela, "cmbAlarme1").SelectedIndex = 1
                Controle(objTela, "nUpDowHisterese2").Value = -5
                objTela.FunBlnSalvarBDDadosCanal(3)
                objTela.FunBlnGetBDDadosCanal(4)
                objTela.FunBlnGetBDDadosCanal(3)
                intTipo = Controle(objTela, "cmbTipoSensor").SelectedIndex
                decIndMax = Controle(objTela, "nUpDowIndMax").Value
                intCondicao = Controle(objTela, "cmbAlarme1").SelectedIndex
                decHisterese = Controle(objTela, "nUpDowHisterese2").Value
                objTela.Close()
            End Sub)

        Assert.Equal(intTiposCanal3 - 1, intTiposCanal5)
        Assert.Equal(11, intTipo)
        Assert.Equal(250D, decIndMax)
        Assert.Equal(1, intCondicao)
        Assert.Equal(-5D, decHisterese)
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Alarm] WHERE Alarme = 2 AND IndexCanal IN (3, 16) ORDER BY IndexCanal")
        Assert.Equal(65531.0, CDbl(rs.Fields("Histerese").Value), 3)
        rs.MoveNext()
        Assert.Equal(3, CInt(rs.Fields("Cond_Alarme").Value))
        rs.Close()
        rs = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Config] WHERE IndexCanal = 16")
        Assert.Equal(13, CInt(rs.Fields("TipoSensor").Value))
        rs.Close()
    End Sub

    ''' <summary>
    ''' Channel configuration, each model's screen: the sensor and decimal point routes below, each on a channel
    ''' of a new file, show no error and leave the offset and hysteresis in the last sensor's Equip_Detail range.
    ''' </summary>
    <Theory>
    <InlineData(2, "WUC711")>
    <InlineData(26, "WUC712")>
    Public Sub AlarmeConfig_SensorThenDecimalPointKeepsTheSensorsRange(ByVal pintId As Integer, ByVal pstrNome As String)
        ' T: cmbTipoSensor (7 Termopar B, 8 Pt100 3 fios, 13 4 a 20 mA, 14 Banda estreita), P: cmbPontoDecimal (3 0.000).
        Dim strRotas() As String = {"T7 T13 P3", "T13 P3 T8", "T8 T13 P3", "T13 P3 T14"}
        Dim lstFaixas As New List(Of String)
        NaThreadDeTela(
            Sub()
                Ambiente(pintId, pstrNome)
                Mod_General.gintFlagControl = 0
                Dim objTela As Object = CallByName(Garravel.My.MyProject.Forms, "frm" & pstrNome & "AlarmeConfig", CallType.Get)
                objTela.Show()
                For intRota As Integer = 0 To 3
                    objTela.FunBlnGetBDDadosCanal(intRota + 1)
                    For Each strPasso As String In strRotas(intRota).Split(" "c)
                        Controle(objTela, If(strPasso(0) = "T"c, "cmbTipoSensor", "cmbPontoDecimal")).SelectedIndex = CInt(strPasso.Substring(1))
                    Next
                    lstFaixas.Add(String.Join(" ", {"nUpDowOffSet", "nUpDowHisterese1", "nUpDowIndMax"}.Select(
                        Function(strCaixa) CDbl(Controle(objTela, strCaixa).Minimum) & ".." & CDbl(Controle(objTela, strCaixa).Maximum))))
                Next
                objTela.Close()
            End Sub)

        ' Offset and hysteresis: IndMin..IndMax over the decimal point (4 a 20 mA -30000..30000 at 0.000, Pt100
        ' -200..530 at 0.0, Banda estreita 0..0); Ind. máxima: the screen's range for that decimal point.
        Assert.Equal({"-30..30 -30..30 -30..30", "-20..53 -20..53 -3000..3000", "-30..30 -30..30 -30..30", "0..0 0..0 -30000..30000"}, lstFaixas)
    End Sub

    ''' <summary>
    ''' Explorer: Copiar on channel 1 then Colar on channel 2 copies the channel and both its alarms.
    ''' </summary>
    <Fact>
    Public Sub Explorer_WUC711_PasteCopiesTheChannelAndItsAlarms()
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                GravaCanal("WUC711_Config", "IndexCanal = 1", "TipoSensor = 11, Ind_Max = 500")
                GravaCanal("WUC711_Alarm", "IndexCanal = 1 AND Alarme = 1", "SetPoint = 250, Cond_Alarme = 1")
                ColarCanal(1, 2)
            End Sub)

        ' Selecting a channel saves the screen into the one it leaves, so channel 2 is compared with
        ' channel 1 as it stands after the paste.
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [WUC711_Config] WHERE IndexCanal <= 2 ORDER BY IndexCanal")
        Dim intTipo As Integer = CInt(rs.Fields("TipoSensor").Value)
        Dim dblIndMax As Double = CDbl(rs.Fields("Ind_Max").Value)
        rs.MoveNext()
        Assert.Equal(11, intTipo)
        Assert.Equal(intTipo, CInt(rs.Fields("TipoSensor").Value))
        Assert.Equal(dblIndMax, CDbl(rs.Fields("Ind_Max").Value), 3)
        rs.Close()
        rs = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [WUC711_Alarm] WHERE IndexCanal <= 2 AND Alarme = 1 ORDER BY IndexCanal")
        Dim intCond As Integer = CInt(rs.Fields("Cond_Alarme").Value)
        Dim dblSetPoint As Double = CDbl(rs.Fields("SetPoint").Value)
        rs.MoveNext()
        Assert.Equal(1, intCond)
        Assert.Equal(intCond, CInt(rs.Fields("Cond_Alarme").Value))
        Assert.Equal(dblSetPoint, CDbl(rs.Fields("SetPoint").Value), 3)
        rs.Close()
    End Sub

    ''' <summary>
    ''' Explorer: a frequency channel is not pasted on a channel above 4, which keeps its settings.
    ''' </summary>
    <Fact>
    Public Sub Explorer_WUC711_FrequencyChannelIsNotPastedAboveChannel4()
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                GravaCanal("WUC711_Config", "IndexCanal = 2", "TipoSensor = 16")
                GravaCanal("WUC711_Config", "IndexCanal = 6", "TipoSensor = 11")
                ColarCanal(2, 6)
            End Sub)

        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [WUC711_Config] WHERE IndexCanal = 6")
        Assert.Equal(11, CInt(rs.Fields("TipoSensor").Value))
        rs.Close()
    End Sub

    ''' <summary>
    ''' Chart, each model's screen: a reading adds a row with each channel's value to the history file.
    ''' </summary>
    <Theory>
    <InlineData(2, "WUC711")>
    <InlineData(26, "WUC712")>
    Public Sub Chart_ReadingAddsAHistoryRow(ByVal pintId As Integer, ByVal pstrNome As String)
        Dim strHistorico As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(pintId, pstrNome)
                GravaValor(pstrNome & "_Modbus", "EAI16", 42)
                GravaValor(pstrNome & "_Modbus", "TAMB", 25)
                strHistorico = NovoHistorico(pstrNome)
                Dim objTela As Object = CallByName(Garravel.My.MyProject.Forms, "frm" & pstrNome & "_Chart", CallType.Get)
                objTela.Show()
                CallByName(objTela, "FunblnUpdateChart" & pstrNome, CallType.Method, False)
                objTela.Close()
            End Sub)

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM [" & pstrNome & "_Grafico]")
            Assert.False(rs.EOF)
            Assert.Equal(42.0, CDbl(rs.Fields("Canal_16").Value), 3)
            Assert.Equal(25.0, CDbl(rs.Fields("TempAmbiente").Value), 3)
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Chart, each model's screen, online: a poll of frmMain's polling worker that fails adds a row of
    ''' zeros to that screen's history file.
    ''' </summary>
    <Theory>
    <InlineData(2, "WUC711", "1B")>
    <InlineData(26, "WUC712", "1B")>
    <InlineData(2, "WUC711", "03")>
    <InlineData(26, "WUC712", "03")>
    Public Sub Chart_FailedPollAddsAZeroRow(ByVal pintId As Integer, ByVal pstrNome As String, ByVal pstrTrabalho As String)
        Dim strHistorico As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(pintId, pstrNome)
                GravaValor(pstrNome & "_Modbus", "EAI16", 42)
                strHistorico = NovoHistorico(pstrNome)
                Dim objTela As Object = CallByName(Garravel.My.MyProject.Forms, "frm" & pstrNome & "_Chart", CallType.Get)
                objTela.Show()
                Mod_Comm.gintOnLineStatus = Mod_Comm.gcstOnlineState Or Mod_Comm.gcstOLTrendState
                Try
                    ApoioTela.Invoca(Garravel.My.MyProject.Forms.frmMain, "bgwThread_Comm_" & pstrTrabalho & "_RunWorkerCompleted", New System.ComponentModel.RunWorkerCompletedEventArgs(2, Nothing, False))
                Finally
                    Mod_Comm.gintOnLineStatus = 0
                    objTela.Close()
                End Try
            End Sub)

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM [" & pstrNome & "_Grafico]")
            Assert.False(rs.EOF)
            Assert.Equal(0.0, CDbl(rs.Fields("Canal_16").Value), 3)
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Communication screen: the port parameters read from the device (baud rate and parity codes
    ''' of the Constante tables) are shown.
    ''' </summary>
    <Fact>
    Public Sub DwlUp_WUC711_ShowsThePortParametersReadFromTheDevice()
        Dim strBaud As String = "", strParidade As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                ' BR0, PAR0, DR0, BR1, PAR1, DR1: 9600 (3), even (1), 5; 19200 (4), odd (2), 10.
                Dim strRegistros As String = ChrW(0) & ChrW(3) & ChrW(0) & ChrW(1) & ChrW(0) & ChrW(5) & ChrW(0) & ChrW(4) & ChrW(0) & ChrW(2) & ChrW(0) & ChrW(10)
                Dim objTela As frmWUC711_Dwl_Up = Garravel.My.MyProject.Forms.frmWUC711_Dwl_Up
                objTela.Show()
                ComDispositivo(Function(q) Left(q, 2) & ChrW(12) & strRegistros,
                    Sub()
                        objTela.Fun_BlnReadCommPrmWUC711("WUC711")
                        strBaud = objTela.txtAtualBaudRateP1.Text
                        strParidade = objTela.txtAtualParidadeP1.Text
                    End Sub)
            End Sub)

        Assert.Equal("9600", strBaud)
        Assert.Equal("EVEN", strParidade)
    End Sub

    ''' <summary>
    ''' Calibration: the 20 mA span button of a channel queues its frame, and the value and AD count
    ''' the device answers are shown in that channel's boxes once the queue is sent.
    ''' </summary>
    <Fact>
    Public Sub Calibration_WUC711_SpanOfAChannelShowsTheValueReadBack()
        Dim objComando As Mod_Comm.gtypOnLineAsyncStructure = Nothing
        Dim objQuadros As List(Of String) = Nothing
        Dim strValor As String = "", strAD As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                Mod_General.gintSenhaCalibWUI211 = 1000
                Mod_Comm.gblnIsCommPolling.IsCommPoll = False
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                Mod_Comm.gintOnLineStatus = 1
                Try
                    ' 20.01 mA (2001) at AD 31700.
                    objQuadros = ComDispositivo(Function(q) Left(q, 5) & ChrW(7) & ChrW(&HD1) & ChrW(&H7B) & ChrW(&HD4),
                        Sub()
                            Dim objTela As frmWUC711Calibration = Garravel.My.MyProject.Forms.frmWUC711Calibration
                            objTela.Show()
                            ' The button's own click handler (PerformClick does nothing while its tab is not shown).
                            objTela.GetType().GetMethod("cmdSpanCorrente_20mA_C1_Click", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).Invoke(objTela, New Object() {objTela.cmdSpanCorrente_20mA_C3, EventArgs.Empty})
                            objComando = Mod_Comm.gAsyncCmmdSend(UBound(Mod_Comm.gAsyncCmmdSend))
                            ' As tmrOnLineComm hands the queue over.
                            Mod_Comm.MDOSub_OnlineCmdAssincrono(objComando.CommandIndex, objComando.Buffer, objComando.TimeOut)
                            strValor = objTela.txtSpanCorrente_20mA_C3.Text
                            strAD = objTela.txtSpanCorrenteAD_20mA_C3.Text
                            objTela.Close()
                        End Sub)
                Finally
                    Mod_Comm.gintOnLineStatus = 0
                End Try
            End Sub)

        Assert.Equal(63, objComando.CommandIndex)
        Assert.Equal(ChrW(1) & "@" & ChrW(3) & ChrW(232) & ChrW(18) & ChrW(2) & ChrW(0) & ChrW(0), Assert.Single(objQuadros))
        Assert.Equal(20.01, CDbl(strValor), 3)
        Assert.Equal("31700", strAD)
    End Sub

    ' ---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' The main window as the program starts it, then the working database of a model as
    ''' frmSelecEquip leaves it: copies of the shipped databases, the Equipamento row, the model's
    ''' _Modbus table and one _Config row per channel with its two _Alarm rows.
    ''' </summary>
    Private Sub Ambiente(ByVal pintId As Integer, ByVal pstrNome As String)
        ProgramaTeste.Abre()
        mstrAppPathDB = Mod_General.gstrAppPathDB
        mobjTrab = Mod_General.gdbTrab
        mobjConst = Mod_General.gdbConst

        Dim strPrograma As String = Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wuc" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        File.Copy(Path.Combine(strPrograma, "Branco.mdb"), Path.Combine(strPasta, "Trab.mdb"))
        File.Copy(Path.Combine(strPrograma, "Constante.mdb"), Path.Combine(strPasta, "Constante.mdb"))
        Mod_General.gstrAppPathDB = strPasta & Path.DirectorySeparatorChar
        Mod_General.gdbTrab = New DAO.DBEngine().OpenDatabase(Mod_General.gstrAppPathDB & "Trab.mdb")
        Mod_General.gdbConst = New DAO.DBEngine().OpenDatabase(Mod_General.gstrAppPathDB & "Constante.mdb")

        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("EqIndex").Value = 1
        rs.Fields("EqId").Value = pintId
        rs.Fields("Nome").Value = pstrNome
        rs.Fields("Versao").Value = 1
        rs.Update()
        rs.Close()

        Mod_DataBase.ModSub_CopiaTabela(pstrNome & "_Modbus", Mod_General.gdbConst, Mod_General.gdbTrab, Mod_General.gstrAppPathDB, "Trab.mdb", pstrNome & "_Modbus")
        Dim rsConfig As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrNome & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim rsAlarme As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrNome & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        For intCanal As Integer = 1 To 16
            rsConfig.AddNew()
            rsConfig.Fields("IndexCanal").Value = intCanal
            rsConfig.Update()
            For intAlarme As Integer = 1 To 2
                rsAlarme.AddNew()
                rsAlarme.Fields("IndexCanal").Value = intCanal
                rsAlarme.Fields("Alarme").Value = intAlarme
                rsAlarme.Update()
            Next
        Next
        rsConfig.Close()
        rsAlarme.Close()
    End Sub

    ''' <summary>
    ''' A history file as frmHistorico's "new" makes it: the model's _Grafico table copied from the
    ''' working database, chosen as the trend file.
    ''' </summary>
    Private Function NovoHistorico(ByVal pstrNome As String) As String
        Dim strArquivo As String = Mod_General.gstrAppPathDB & "Teste.his"
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        Mod_DataBase.ModSub_CopiaTabela(pstrNome & "_Grafico", Mod_General.gdbTrab, objHistorico, Mod_General.gstrAppPathDB, "Teste.his", pstrNome & "_Grafico")
        objHistorico.Close()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo
        Return strArquivo
    End Function

    ''' <summary>
    ''' The WUC711 Explorer of an open file: Copiar on one channel, Colar on another.
    ''' </summary>
    Private Sub ColarCanal(ByVal pintDe As Integer, ByVal pintPara As Integer)
        Mod_General.gintFlagControl = 1
        Dim objTela As frmWUC711Explorer = Garravel.My.MyProject.Forms.frmWUC711Explorer
        objTela.Show()
        Dim objConfig As TreeNode = objTela.trwWUC711Config.Nodes(0).Nodes(0)
        objTela.trwWUC711Config.SelectedNode = objConfig.Nodes(pintDe - 1)
        objTela.MnuCopiar.PerformClick()
        objTela.trwWUC711Config.SelectedNode = objConfig.Nodes(pintPara - 1)
        objTela.MnuColar.PerformClick()
        FechaTelas()   ' the Explorer and the channel screen it opened, while the file's tables stand
    End Sub

    ''' <summary>
    ''' A control of a screen that the test picks by model (the designers declare them Friend).
    ''' </summary>
    Private Shared Function Controle(ByVal objTela As Object, ByVal pstrNome As String) As Object
        Return objTela.GetType().GetProperty(pstrNome, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic).GetValue(objTela)
    End Function

    Private Sub GravaCanal(ByVal pstrTabela As String, ByVal pstrOnde As String, ByVal pstrValores As String)
        Mod_General.gdbTrab.Execute("UPDATE [" & pstrTabela & "] SET " & pstrValores & " WHERE " & pstrOnde & " ;")
    End Sub

    Private Sub GravaValor(ByVal pstrTabela As String, ByVal pstrMnemonico As String, ByVal psngValor As Single)
        Mod_General.gdbTrab.Execute("UPDATE [" & pstrTabela & "] SET Valor = " & Str(psngValor) & " WHERE Mnemonico = '" & pstrMnemonico & "' ;")
    End Sub

    ''' <summary>
    ''' Runs a routine with the program's network link pointed at a test device on this machine,
    ''' which answers every frame (behind the six-byte network header) with pfnResposta. Returns the
    ''' frames it received, without their header.
    ''' </summary>
    Private Function ComDispositivo(ByVal pfnResposta As Func(Of String, String), ByVal objRotina As Action) As List(Of String)
        Dim objQuadros As New List(Of String)
        Dim objServidor As TcpListener = NovoServidor()
        Dim objDispositivo As Task = Task.Run(Sub() Dispositivo(objServidor, objQuadros, pfnResposta))
        Mod_Comm.gbytID = 1
        Mod_Comm.gbytTipoConexao = 2
        Mod_General.gstrENIP = "127.0.0.1"
        Mod_Comm.gintENPort = CShort(CType(objServidor.LocalEndpoint, IPEndPoint).Port)
        Mod_Comm.glngTimeOutUser = 1000
        Mod_Comm.gbytNumRetrans = 0
        Mod_Comm.gblnGetout = False
        Try
            objRotina()
        Finally
            objServidor.Stop()
        End Try
        objDispositivo.Wait(5000)
        SyncLock objQuadros
            Return objQuadros.ToList()
        End SyncLock
    End Function

    Private Sub Dispositivo(ByVal objServidor As TcpListener, ByVal objQuadros As List(Of String), ByVal pfnResposta As Func(Of String, String))
        Try
            Do
                Using objCliente As TcpClient = objServidor.AcceptTcpClient()
                    Dim objStream As NetworkStream = objCliente.GetStream()
                    Do
                        Dim bytBuffer(1023) As Byte
                        Dim intLidos As Integer = objStream.Read(bytBuffer, 0, bytBuffer.Length)
                        If intLidos <= 6 Then Exit Do
                        Dim strQuadro As String = New String(bytBuffer.Skip(6).Take(intLidos - 6).Select(Function(b) ChrW(b)).ToArray())
                        SyncLock objQuadros
                            objQuadros.Add(strQuadro)
                        End SyncLock
                        Dim strResposta As String = pfnResposta(strQuadro)
                        Dim bytResposta As New List(Of Byte) From {0, 0, 0, 0, 0, CByte(Len(strResposta))}
                        For Each chrByte As Char In strResposta
                            bytResposta.Add(CByte(AscW(chrByte)))
                        Next
                        objStream.Write(bytResposta.ToArray(), 0, bytResposta.Count)
                    Loop
                End Using
            Loop
        Catch ex As SocketException
        Catch ex As IOException
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>
    ''' gintENPort is a Short, so the test device listens on a port below 32768.
    ''' </summary>
    Private Function NovoServidor() As TcpListener
        Dim objRandom As New Random()
        Do
            Dim objServidor As New TcpListener(IPAddress.Loopback, objRandom.Next(20000, 32000))
            Try
                objServidor.Start()
                Return objServidor
            Catch ex As SocketException
            End Try
        Loop
    End Function

    ''' <summary>
    ''' Runs a routine that opens screens on its own STA thread; any message box it shows is answered
    ''' with its first button (OK or Yes), as a user pressing Enter does.
    ''' </summary>
    Private Sub NaThreadDeTela(ByVal objRotina As Action)
        ' frmMain is made here, on the runner's thread, when this class runs first: made on the STA
        ' thread, which ends, its workers' completions would go to that thread and the polling of a
        ' later class would never end.
        ProgramaTeste.Abre()
        Dim objErro As Exception = Nothing
        Dim objThread As New Thread(
            Sub()
                Dim tmrFecha As New System.Windows.Forms.Timer()
                tmrFecha.Interval = 100
                AddHandler tmrFecha.Tick,
                    Sub()
                        For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If objForm.GetType().Name.Contains("MessageBox") Then
                                Dim objBotao As Button = objForm.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Yes")
                                If objBotao IsNot Nothing Then objBotao.PerformClick() Else objForm.Close()
                            End If
                        Next
                    End Sub
                tmrFecha.Start()
                Try
                    objRotina()
                Catch ex As Exception
                    objErro = ex
                Finally
                    ApoioModelo.FechaTelas()   ' the screens it opened, while the test's tables stand
                    tmrFecha.Dispose()
                End Try
            End Sub)
        objThread.IsBackground = True
        objThread.SetApartmentState(ApartmentState.STA)
        objThread.Start()
        Assert.True(objThread.Join(120000), "the screen routine did not end")
        If objErro IsNot Nothing Then Throw New Exception(objErro.Message, objErro)
    End Sub

    ''' <summary>
    ''' Channel configuration, each model's screen: a decimal point change moves the point of the
    ''' offset the box shows, to fewer places as to more: 250.00 becomes 25000, then 25.000.
    ''' </summary>
    <Theory>
    <InlineData(2, "WUC711")>
    <InlineData(26, "WUC712")>
    Public Sub AlarmeConfig_DecimalPointChangeMovesTheOffsetsPoint(ByVal pintId As Integer, ByVal pstrNome As String)
        Dim lstOffset As New List(Of Decimal)
        NaThreadDeTela(
            Sub()
                Ambiente(pintId, pstrNome)
                Mod_General.gintFlagControl = 0
                Dim objTela As Object = CallByName(Garravel.My.MyProject.Forms, "frm" & pstrNome & "AlarmeConfig", CallType.Get)
                objTela.Show()
                objTela.FunBlnGetBDDadosCanal(3)
                Controle(objTela, "cmbTipoSensor").SelectedIndex = 13   ' 4 a 20 mA: -30000..30000
                Controle(objTela, "cmbPontoDecimal").SelectedIndex = 2
                Controle(objTela, "nUpDowOffSet").Value = 250
                For Each intPonto As Integer In {0, 3}
                    Controle(objTela, "cmbPontoDecimal").SelectedIndex = intPonto
                    lstOffset.Add(Controle(objTela, "nUpDowOffSet").Value)
                Next
                objTela.Close()
            End Sub)

        Assert.Equal({25000D, 25D}, lstOffset)
    End Sub

    ''' <summary>
    ''' Explorer: a right click on a channel while the model's node is selected shows no error.
    ''' </summary>
    <Fact>
    Public Sub Explorer_WUC711_RightClickOnAChannelWithTheModelSelected()
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                Mod_General.gintFlagControl = 1
                Dim objTela As frmWUC711Explorer = Garravel.My.MyProject.Forms.frmWUC711Explorer
                objTela.Show()
                Dim objModelo As TreeNode = objTela.trwWUC711Config.Nodes(0)
                objTela.trwWUC711Config.SelectedNode = objModelo
                ' The tree raises NodeMouseClick as a right click on Canal 3 does.
                GetType(TreeView).GetMethod("OnNodeMouseClick", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).Invoke(objTela.trwWUC711Config,
                    New Object() {New TreeNodeMouseClickEventArgs(objModelo.Nodes(0).Nodes(2), MouseButtons.Right, 1, 0, 0)})
                Assert.Same(objModelo, objTela.trwWUC711Config.SelectedNode)
            End Sub)
    End Sub

    ''' <summary>
    ''' Calibration: the PT100 620 mV span that the device reads back at 620.00 mV is shown as right.
    ''' </summary>
    <Fact>
    Public Sub Calibration_WUC711_PT100SpanReadBackAtItsNominalIsShownRight()
        Dim objCor As System.Drawing.Color
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                Mod_General.gintSenhaCalibWUI211 = 1000
                Mod_Comm.gblnIsCommPolling.IsCommPoll = False
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                Mod_Comm.gintOnLineStatus = 1
                Try
                    ' 620.00 mV (62000) at AD 17864.
                    ComDispositivo(Function(q) Left(q, 5) & ChrW(&HF2) & ChrW(&H30) & ChrW(&H45) & ChrW(&HC8),
                        Sub()
                            Dim objTela As frmWUC711Calibration = Garravel.My.MyProject.Forms.frmWUC711Calibration
                            objTela.Show()
                            ' The button's own click handler, as in Calibration_WUC711_SpanOfAChannelShowsTheValueReadBack.
                            objTela.GetType().GetMethod("cmdSpanPT100_620mV_Click", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).Invoke(objTela, New Object() {objTela.cmdSpanPT100_620mV, EventArgs.Empty})
                            Dim objComando As Mod_Comm.gtypOnLineAsyncStructure = Mod_Comm.gAsyncCmmdSend(UBound(Mod_Comm.gAsyncCmmdSend))
                            Mod_Comm.MDOSub_OnlineCmdAssincrono(objComando.CommandIndex, objComando.Buffer, objComando.TimeOut)
                            objCor = objTela.txtSpanPT100_620mV.BackColor
                            objTela.Close()
                        End Sub)
                Finally
                    Mod_Comm.gintOnLineStatus = 0
                End Try
            End Sub)

        Assert.Equal(Mod_General.DefColorOK, objCor)
    End Sub

    ''' <summary>
    ''' Chart, WUC711: Canal 3 picked in the cursor pen list, then the Data Cursor tool, puts one
    ''' value cursor on channel 3's axis and one time cursor on the time axis.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUC711_DataCursorSitsOnThePickedChannelsAxis()
        Dim intCanal3 As Integer = -1, intTempo As Integer = -1
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                NovoHistorico("WUC711")
                Dim objTela As frmWUC711_Chart = Garravel.My.MyProject.Forms.frmWUC711_Chart
                objTela.Show()
                Controle(objTela, "CursorPen").SelectedIndex = 2
                Controle(objTela, "InteractivityToolComboBox").SelectedIndex = 2
                Dim objEixo As Nevron.Chart.NAxis = GetType(frmWUC711_Chart).GetField("m_AxDarkCyan_C3", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).GetValue(objTela)
                intCanal3 = objEixo.Cursors.Count
                intTempo = objTela.chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).Cursors.Count
                objTela.Close()
            End Sub)

        Assert.Equal(1, intCanal3)
        Assert.Equal(1, intTempo)
    End Sub

    ''' <summary>
    ''' Chart, WUC711: with a window of 2 days chosen, a reading shows the window's length as 48 hours.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUC711_AWindowOfDaysShowsItsLength()
        Dim strPeriodo As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                NovoHistorico("WUC711")
                Dim objTela As frmWUC711_Chart = Garravel.My.MyProject.Forms.frmWUC711_Chart
                objTela.Show()
                Controle(objTela, "optDias").Checked = True
                Controle(objTela, "nUDDias").Value = 2
                objTela.FunblnUpdateChartWUC711(False)
                strPeriodo = Controle(objTela, "MaskedTextBox1").Text
                objTela.Close()
            End Sub)

        Assert.Equal("48:00:00", strPeriodo)
    End Sub

    ''' <summary>
    ''' Channel configuration, each model's screen: one decimal place more scales an alarm's set point
    ''' with the range (Frequência, 0 to 30000 with the set point at 20000, gives 0.0 to 3000.0 and 2000.0).
    ''' </summary>
    <Theory>
    <InlineData(2, "WUC711")>
    <InlineData(26, "WUC712")>
    Public Sub AlarmeConfig_DecimalPointScalesTheSetPoint(ByVal pintId As Integer, ByVal pstrNome As String)
        Dim decIndMax As Decimal = 0, decSetPoint As Decimal = 0
        NaThreadDeTela(
            Sub()
                Ambiente(pintId, pstrNome)
                Mod_General.gintFlagControl = 0
                Dim objTela As Object = CallByName(Garravel.My.MyProject.Forms, "frm" & pstrNome & "AlarmeConfig", CallType.Get)
                objTela.Show()
                objTela.FunBlnGetBDDadosCanal(3)
                Controle(objTela, "cmbTipoSensor").SelectedIndex = 16
                Controle(objTela, "nUpDowSetPoint1").Value = 20000
                Controle(objTela, "cmbPontoDecimal").SelectedIndex = 1
                decIndMax = Controle(objTela, "nUpDowIndMax").Value
                decSetPoint = Controle(objTela, "nUpDowSetPoint1").Value
                objTela.Close()
            End Sub)

        Assert.Equal(3000D, decIndMax)
        Assert.Equal(2000D, decSetPoint)
    End Sub

    ''' <summary>
    ''' Explorer, WUC712: with the model's root node selected, a right click on a channel (the tree
    ''' does not select it) shows no error.
    ''' </summary>
    <Fact>
    Public Sub Explorer_WUC712_RightClickOnAChannelWithTheRootSelected()
        NaThreadDeTela(
            Sub()
                Ambiente(26, "WUC712")
                Mod_General.gintFlagControl = 1
                Dim objTela As frmWUC712Explorer = Garravel.My.MyProject.Forms.frmWUC712Explorer
                objTela.Show()
                Dim objArvore As TreeView = objTela.trwWUC712Config
                objArvore.SelectedNode = objArvore.Nodes(0)
                GetType(TreeView).GetMethod("OnNodeMouseClick", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).Invoke(objArvore,
                    {New TreeNodeMouseClickEventArgs(objArvore.Nodes(0).Nodes(0).Nodes(1), MouseButtons.Right, 1, 0, 0)})
                objTela.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Chart, each model's screen: the time axis is shown when the screen opens.
    ''' </summary>
    <Theory>
    <InlineData(2, "WUC711")>
    <InlineData(26, "WUC712")>
    Public Sub Chart_ShowsTheTimeAxis(ByVal pintId As Integer, ByVal pstrNome As String)
        Dim blnEixoTempo As Boolean = False
        NaThreadDeTela(
            Sub()
                Ambiente(pintId, pstrNome)
                Dim objTela As Object = CallByName(Garravel.My.MyProject.Forms, "frm" & pstrNome & "_Chart", CallType.Get)
                objTela.Show()
                blnEixoTempo = Controle(objTela, "chartControl").Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).Visible
                objTela.Close()
            End Sub)

        Assert.True(blnEixoTempo)
    End Sub

End Class
