Option Strict Off
Option Explicit On

Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks
Imports Xunit
Imports Garravel

''' <summary>
''' A device on the network link (six-byte header, frame without CRC) whose answer to each request
''' the test gives; it keeps the requests. Shared by the WMB101 and WUC401 tests.
''' </summary>
Friend Class DispositivoResposta

    Private mobjServidor As TcpListener
    Private ReadOnly mfunResposta As Func(Of Byte(), Byte())
    Private mblnParar As Boolean
    Public ReadOnly Pedidos As New List(Of Byte())

    Public Sub New(ByVal pfunResposta As Func(Of Byte(), Byte()))
        mfunResposta = pfunResposta
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        Dim objRandom As New Random()
        Do
            mobjServidor = New TcpListener(IPAddress.Loopback, objRandom.Next(20000, 32000))
            Try
                mobjServidor.Start()
                Exit Do
            Catch ex As SocketException
            End Try
        Loop
        Mod_Comm.gbytTipoConexao = 2
        Mod_General.gstrENIP = "127.0.0.1"
        Mod_Comm.gintENPort = CShort(CType(mobjServidor.LocalEndpoint, IPEndPoint).Port)
        Mod_Comm.glngTimeOutUser = 1000
        Mod_Comm.gbytNumRetrans = 0
        Mod_Comm.gblnGetout = False
        Task.Run(AddressOf Atende)
    End Sub

    Private Sub Atende()
        Try
            Do Until mblnParar
                Using objCliente As TcpClient = mobjServidor.AcceptTcpClient()
                    Dim objStream As NetworkStream = objCliente.GetStream()
                    Do
                        Dim bytCabecalho() As Byte = Le(objStream, 6)
                        If bytCabecalho Is Nothing Then Exit Do
                        Dim bytPedido() As Byte = Le(objStream, bytCabecalho(5))
                        If bytPedido Is Nothing Then Exit Do
                        SyncLock Pedidos
                            Pedidos.Add(bytPedido)
                        End SyncLock
                        Dim bytResposta() As Byte = mfunResposta(bytPedido)
                        Dim bytQuadro As New List(Of Byte) From {0, 0, 0, 0, 0, CByte(bytResposta.Length)}
                        bytQuadro.AddRange(bytResposta)
                        objStream.Write(bytQuadro.ToArray(), 0, bytQuadro.Count)
                    Loop
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Private Shared Function Le(ByVal objStream As NetworkStream, ByVal pintTamanho As Integer) As Byte()
        Dim bytDados(pintTamanho - 1) As Byte
        Dim intLidos As Integer = 0
        Do While intLidos < pintTamanho
            Dim intN As Integer = objStream.Read(bytDados, intLidos, pintTamanho - intLidos)
            If intN = 0 Then Return Nothing
            intLidos += intN
        Loop
        Return bytDados
    End Function

    ''' <summary>The reply of a calibration ("@") frame: value and converter count at bytes 6 to 9.</summary>
    Public Shared Function Calibracao(ByVal pbytPedido() As Byte, ByVal pintValor As Integer, ByVal pintAD As Integer) As Byte()
        Return New Byte() {pbytPedido(0), pbytPedido(1), pbytPedido(2), pbytPedido(3), pbytPedido(4),
                           CByte(pintValor \ 256), CByte(pintValor Mod 256), CByte(pintAD \ 256), CByte(pintAD Mod 256)}
    End Function

    Public Sub Para()
        mblnParar = True
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        mobjServidor.Stop()
    End Sub

End Class

''' <summary>
''' WMB101 (id 11): the configuration screen, the upload and download of Mod_WMB101, the front panel,
''' the status screen's relay, the calibration screen through the online executor and the chart.
''' </summary>
Public Class WMB101Tests

    Public Sub New()
        AbreModelo(11, "WMB101", 1)
    End Sub

    ''' <summary>
    ''' Explorer: it opens the configuration and the front panel; offline, its tree opens the chart
    ''' and the status screen.
    ''' </summary>
    <Fact>
    Public Sub Explorer_TreeOpensTheScreens()
        Dim objTela As frmWMB101_Explorer = Garravel.My.MyProject.Forms.frmWMB101_Explorer
        objTela.Show()
        Assert.True(MGE_CheckIsFormOpened("frmWMB101_ConfigR"))
        Assert.True(MGE_CheckIsFormOpened("frmWMB101_Config"))
        objTela.trwWMB101Config.SelectedNode = objTela.trwWMB101Config.Nodes.Find("nGrafico", True)(0)
        Assert.True(MGE_CheckIsFormOpened("frmWMB101_Chart"))
        objTela.trwWMB101Config.SelectedNode = objTela.trwWMB101Config.Nodes.Find("nVizualizarStatus", True)(0)
        Assert.True(MGE_CheckIsFormOpened("frmWMB101_MonitoraStatus"))
        For Each strTela As String In New String() {"frmWMB101_Chart", "frmWMB101_MonitoraStatus", "frmWMB101_ConfigR", "frmWMB101_Config"}
            System.Windows.Forms.Application.OpenForms(strTela).Close()
        Next
        objTela.Close()
    End Sub

    ''' <summary>
    ''' ConfigR: a stored input range is shown, an edited one is saved into WMB101_Config (negative
    ''' values as their 16-bit word) and shown again when the screen reloads.
    ''' </summary>
    <Fact>
    Public Sub ConfigR_EditedRangeIsSavedAndShownAgain()
        DefineValor("WMB101_Config", "IHCI", 750)
        Dim objTela As frmWMB101_ConfigR = Garravel.My.MyProject.Forms.frmWMB101_ConfigR
        objTela.Show()
        Assert.Equal(750D, objTela.nUpDowEnIndMax.Value)

        objTela.nUpDowEnIndMax.Value = 500
        objTela.nUpDowEnIndMin.Value = -20
        Assert.True(objTela.FunBlnSalvarConfigDB_WMB101())
        Assert.Equal(500.0!, Valor("WMB101_Config", "IHCI"))
        Assert.Equal(65516.0!, Valor("WMB101_Config", "ILCI"))

        objTela.nUpDowEnIndMax.Value = 0
        objTela.nUpDowEnIndMin.Value = 0
        Assert.True(objTela.FunBlnUpdateControlsWMB101())
        Assert.Equal(500D, objTela.nUpDowEnIndMax.Value)
        Assert.Equal(-20D, objTela.nUpDowEnIndMin.Value)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' ConfigR: auto/manual and the analog output value go out as function 6 writes at AMR's and
    ''' VSAR's registers, online only.
    ''' </summary>
    <Fact>
    Public Sub ConfigR_ManualModeAndOutputValueAreQueued()
        DefineValor("WMB101_Config", "STA", 1)   ' the device is in manual mode: the output can be set
        Dim objTela As frmWMB101_ConfigR = Garravel.My.MyProject.Forms.frmWMB101_ConfigR
        objTela.Show()
        objTela.TabControl1.SelectedTab = objTela.tabConfigAutoManual
        objTela.cmdSendCmdAutoManual.PerformClick()
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))

        Mod_Comm.gintOnLineStatus = 1
        objTela.optManual.Checked = True
        objTela.cmdSendCmdAutoManual.PerformClick()
        Dim intAMR As Integer = Offset("WMB101_Config", "AMR")
        Assert.Equal(Chr(1) & Chr(6) & Chr(intAMR \ 256) & Chr(intAMR Mod 256) & Chr(0) & Chr(1), UltimoComando().Buffer)
        Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdAutoManualWMB101, UltimoComando().CommandIndex)

        objTela.nUDValorSaidaAnalogica.Value = 300
        objTela.cmdEnviarVSaiAna.PerformClick()
        Dim intVSAR As Integer = Offset("WMB101_Config", "VSAR")
        Assert.Equal(Chr(1) & Chr(6) & Chr(intVSAR \ 256) & Chr(intVSAR Mod 256) & Chr(1) & Chr(44), UltimoComando().Buffer)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Communication screen: Download queues the command that frmMain's timer hands to the online
    ''' executor, and each writable setting goes to the device as a function 6 write at its register,
    ''' the input settings scaled by 10 ^ PDCI, the output range by 10 ^ PDCO, SPA times 10, AMR skipped
    ''' while 0, the configuration name last (function 16 at AAAAh); Upload, queued the same way, reads
    ''' the device back into WMB101_Config, where ConfigR reads it, scaled back.
    ''' </summary>
    <Fact>
    Public Sub DwlUp_DownloadThenUpload_ReachTheDeviceAndComeBack()
        DefineValor("WMB101_Config", "PDCI", 1)
        DefineValor("WMB101_Config", "PDCO", 2)
        DefineValor("WMB101_Config", "IHCI", 100.5)
        DefineValor("WMB101_Config", "IHCO", 12.34)
        DefineValor("WMB101_Config", "SPA", 25)
        DefineValor("WMB101_Config", "AMR", 0)
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.4.0"
        Dim strRegistro As String
        Dim objTela As frmWMB101_Dwl_Up = Garravel.My.MyProject.Forms.frmWMB101_Dwl_Up
        Using objDevice As New DispositivoStandIn(11)
            Mod_Comm.gintOnLineStatus = 1
            Try
                objTela.Show()
                objTela.cmdDownload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWMB101, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                strRegistro = objDevice.Registro()

                For Each strMnemonico As String In {"IHCI", "IHCO", "SPA"}
                    DefineValor("WMB101_Config", strMnemonico, 0)
                Next
                objTela.cmdUpload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWMB101, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                objTela.Close()
            End Try
        End Using

        Dim strLinhas() As String = strRegistro.Split(CChar(vbLf)).Where(Function(l) l.Contains(" RX ")).ToArray()
        Assert.Contains(Escrita(Offset("WMB101_Config", "IHCI"), 1005), strRegistro)
        Assert.Contains(Escrita(Offset("WMB101_Config", "IHCO"), 1234), strRegistro)
        Assert.Contains(Escrita(Offset("WMB101_Config", "SPA"), 250), strRegistro)
        Assert.DoesNotContain(Escrita(Offset("WMB101_Config", "AMR"), -1), strRegistro)
        Assert.DoesNotContain(Escrita(Offset("WMB101_Config", "STA"), -1), strRegistro)
        Assert.Contains(" 01 10 AA AA ", strLinhas.Last(Function(l) l.Contains(" 01 06 ") Or l.Contains(" 01 10 ")))
        Assert.Equal(100.5!, Valor("WMB101_Config", "IHCI"))
        Assert.Equal(12.34!, Valor("WMB101_Config", "IHCO"))
        Assert.Equal(25.0!, Valor("WMB101_Config", "SPA"))
    End Sub

    ''' <summary>
    ''' Download: a firmware newer than 1.3 (here 2.1) takes a configuration with the ISA alarm on
    ''' (CAS bit 10h); it is written to the device, not refused as outdated.
    ''' </summary>
    <Fact>
    Public Sub Download_NewerFirmwareTakesTheIsaAlarm()
        DefineValor("WMB101_Config", "CAS", 16)
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "2.1.0"
        Using objDevice As New DispositivoStandIn(11)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Assert.True(Mod_WMB101.FunBln_DownConfigWMB101())))
            Assert.Contains(Escrita(Offset("WMB101_Config", "CAS"), 16), objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Download: a device that answers the configuration name (function 16 at AAAAh) with an
    ''' exception (90h) makes the download fail with its code shown.
    ''' </summary>
    <Fact>
    Public Sub Download_ExceptionToTheNameFrame_Fails()
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.4.0"
        Dim objDispositivo As New DispositivoResposta(
            Function(p) If(p(1) = &H10, New Byte() {p(0), &H90, 4}, p.Take(6).ToArray()))
        Dim lstCaixas As List(Of String)
        Try
            lstCaixas = ProgramaTeste.FechaCaixas(Sub() Assert.False(Mod_WMB101.FunBln_DownConfigWMB101()))
        Finally
            objDispositivo.Para()
        End Try
        Assert.Equal(1, lstCaixas.Count)
        Assert.EndsWith(" 4", lstCaixas(0))
    End Sub

    ''' <summary>
    ''' ConfigR: its Upload, queued as command 201, reads the device through the online executor and
    ''' the screen shows the value read (the device's input maximum, 321, in place of the 500 shown);
    ''' closed with Sair and opened again from the Explorer, it still shows 321.
    ''' </summary>
    <Fact>
    Public Sub ConfigR_Upload_ShowsTheDeviceValues()
        DefineValor("WMB101_Config", "IHCI", 500)
        Dim decAberta As Decimal = 0
        Using objDevice As New DispositivoStandIn(11)
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(Offset("WMB101_Config", "IHCI")) & Chr(321 \ 256) & Chr(321 Mod 256)))
            Garravel.My.MyProject.Forms.frmWMB101_Explorer.Show()
            Dim objTela As frmWMB101_ConfigR = Garravel.My.MyProject.Forms.frmWMB101_ConfigR
            Assert.Equal(500D, objTela.nUpDowEnIndMax.Value)
            Mod_Comm.gintOnLineStatus = 1
            Try
                objTela.cmdAtualizaConfig.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWMB101, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                ReDim Mod_Comm.gAsyncCmmdSend(0)
            End Try
            Assert.Equal(321D, objTela.nUpDowEnIndMax.Value)
            objTela.cmdSair.PerformClick()
            FechaTelas()
            Garravel.My.MyProject.Forms.frmWMB101_Explorer.Show()
            decAberta = Garravel.My.MyProject.Forms.frmWMB101_ConfigR.nUpDowEnIndMax.Value
            FechaTelas()
        End Using
        Assert.Equal(321D, decAberta)
    End Sub

    ''' <summary>
    ''' Front panel: the menu index decodes to the reading in tenths, the fixed texts and ENC, and the
    ''' status refresh lights the lamps from SED, REL and STA of WMB101_Modbus.
    ''' </summary>
    <Fact>
    Public Sub FrontPanel_DisplayAndLampsFollowTheDevice()
        Dim objTela As frmWMB101_Config = Garravel.My.MyProject.Forms.frmWMB101_Config
        objTela.Show()
        Assert.Equal((253 / 10).ToString(), Mod_WMB101.MDBFunStr_GetValueDisplayWMB101(253))
        Assert.Equal("1500", Mod_WMB101.MDBFunStr_GetValueDisplayWMB101(1500))
        Assert.Equal("OOR", Mod_WMB101.MDBFunStr_GetValueDisplayWMB101(2000))
        DefineValor("WMB101_Modbus", "ENC", 0)
        Assert.Equal("Aut", Mod_WMB101.MDBFunStr_GetValueDisplayWMB101(&H1201))

        DefineValor("WMB101_Modbus", "SED", 1)
        DefineValor("WMB101_Modbus", "SRA", 0)
        DefineValor("WMB101_Modbus", "STA", 0)
        DefineValor("WMB101_Modbus", "REL", 1)
        Assert.True(Mod_WMB101.funblnUpdateStatusALarm())
        Assert.True(Lampada(objTela.VbWidgetEnDig))
        Assert.True(Lampada(objTela.VbWidgetAlarme))
        Assert.False(Lampada(objTela.VbWidgetAM))
        objTela.Close()
    End Sub

    Private Shared Function Lampada(ByVal objWidget As GraphicsServer.GSNet.Widgets.VBWidgetWin) As Boolean
        Dim objLuz As GraphicsServer.GSNet.Widgets.StopLight = objWidget.Widget.DeviceList(0)
        Return objLuz.BulbList.GetBulb(0).IsActive
    End Function

    ''' <summary>
    ''' Status: Set relay stores REL = 1 and queues a function 6 write of 1 at REL's register, online only.
    ''' </summary>
    <Fact>
    Public Sub Status_SetRelay_QueuesTheWriteAtRel()
        Dim objTela As frmWMB101_MonitoraStatus = Garravel.My.MyProject.Forms.frmWMB101_MonitoraStatus
        objTela.Show()
        objTela.cmdSetRele.PerformClick()
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))

        Mod_Comm.gintOnLineStatus = 1
        objTela.cmdSetRele.PerformClick()
        Dim intREL As Integer = Offset("WMB101_Config", "REL")
        Assert.Equal(Chr(1) & Chr(6) & Chr(intREL \ 256) & Chr(intREL Mod 256) & Chr(0) & Chr(1), UltimoComando().Buffer)
        Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdSetResetWMB101, UltimoComando().CommandIndex)
        Assert.Equal(1.0!, Valor("WMB101_Config", "REL"))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Calibration: Span 5 V queues its "@" frame; the online executor sends it and shows the value
    ''' and converter count the device answers, marking them out of range when they are.
    ''' </summary>
    <Fact>
    Public Sub Calibration_Span5V_ShowsTheDeviceAnswer()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMB101_Calibracao = Garravel.My.MyProject.Forms.frmWMB101_Calibracao
        objTela.Show()
        ' The steps show once the calibration password is accepted.
        objTela.gbCalibracao.Visible = True
        objTela.tabCalibracao.SelectedTab = objTela.tabGeral
        objTela.cmdSpan5V.PerformClick()
        Dim objComando As Mod_Comm.gtypOnLineAsyncStructure = UltimoComando()
        Assert.Equal(Mod_Comm.gcstAsyncOLSendCalibWMB101Span5V, objComando.CommandIndex)
        Assert.Equal("@", Mid(objComando.Buffer, 2, 1))
        Assert.Equal(2, Asc(Mid(objComando.Buffer, 5, 1)))

        Dim objDispositivo As New DispositivoResposta(Function(p) DispositivoResposta.Calibracao(p, 503, 61000))
        Try
            ProgramaTeste.Executa(objComando.CommandIndex, objComando.Buffer)
        Finally
            objDispositivo.Para()
        End Try
        Assert.Equal((503 / 100).ToString(), objTela.txtSpan5V.Text)
        Assert.Equal("61000", objTela.txtSpan5V_AD.Text)
        Assert.Equal(Mod_General.DefColorOK, objTela.txtSpan5V.BackColor)

        objDispositivo = New DispositivoResposta(Function(p) DispositivoResposta.Calibracao(p, 506, 61000))
        Try
            ProgramaTeste.Executa(objComando.CommandIndex, objComando.Buffer)
        Finally
            objDispositivo.Para()
        End Try
        Assert.Equal(Mod_General.DefColorError, objTela.txtSpan5V.BackColor)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Calibration with the AD log on: the step that fills the last of the eight result boxes asks
    ''' at once whether the calibration succeeded (closed unanswered: nothing is logged).
    ''' </summary>
    <Fact>
    Public Sub Calibration_LastStepAsksToLogTheADValues()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMB101_Calibracao = Garravel.My.MyProject.Forms.frmWMB101_Calibracao
        objTela.Show()
        objTela.gbCalibracao.Visible = True
        objTela.tabCalibracao.SelectedTab = objTela.tabGeral
        ' Seven steps done; Span 5 V is the last.
        For Each objCaixa As Windows.Forms.TextBox In {objTela.txtZeroEntTensao_AD, objTela.txt1mAEntCorrente, objTela.txtCalibrarSaidaTensao,
                                                       objTela.txtSpan20mA_AD, objTela.txtSpan4mA_AD, objTela.txtSpan10V_AD, objTela.txtCaliSaidaCorrente}
            objCaixa.Text = "1"
        Next
        objTela.cmdSpan5V.PerformClick()
        Dim strLog As String = Mod_General.strADLogDBPath
        Mod_General.strADLogDBPath = "ADLog.mdb"
        Dim objDispositivo As New DispositivoResposta(Function(p) DispositivoResposta.Calibracao(p, 503, 61000))
        Dim lstCaixas As List(Of String)
        Try
            lstCaixas = ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer)
        Finally
            objDispositivo.Para()
            Mod_General.strADLogDBPath = strLog
        End Try
        objTela.Close()
        Assert.StartsWith("A calibração foi concluída com sucesso?", Assert.Single(lstCaixas))
    End Sub

    ''' <summary>
    ''' Chart: a reading adds a row to the history file with the input (EAI) and output (OUT).
    ''' </summary>
    <Fact>
    Public Sub Chart_ReadingAddsAHistoryRow()
        DefineValor("WMB101_Modbus", "EAI", 250)
        DefineValor("WMB101_Modbus", "OUT", 12)
        Dim strArquivo As String = Mod_General.gstrAppPathDB & "TesteWMB101.his"
        If IO.File.Exists(strArquivo) Then IO.File.Delete(strArquivo)
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        Mod_DataBase.ModSub_CopiaTabela("WMB101_Grafico", gdbTrab, objHistorico, Mod_General.gstrAppPathDB, "TesteWMB101.his", "WMB101_Grafico")
        objHistorico.Close()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo

        Dim objTela As frmWMB101_Chart = Garravel.My.MyProject.Forms.frmWMB101_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWMB101(False)
        objTela.Close()

        objHistorico = New DAO.DBEngine().OpenDatabase(strArquivo)
        Try
            Dim rs As DAO.Recordset = objHistorico.OpenRecordset("SELECT * FROM [WMB101_Grafico]")
            Assert.False(rs.EOF)
            Assert.Equal(250.0, CDbl(rs.Fields("Entrada").Value), 3)
            Assert.Equal(12.0, CDbl(rs.Fields("Saida").Value), 3)
            Assert.Equal(11, CInt(rs.Fields("Tipo_Equip").Value))
            rs.Close()
        Finally
            objHistorico.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Calibration: the voltage output step, answered with the nominal 10.00 V (1000), shows it as
    ''' right.
    ''' </summary>
    <Fact>
    Public Sub Calibration_OutputVoltageAtNominalIsOK()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMB101_Calibracao = Garravel.My.MyProject.Forms.frmWMB101_Calibracao
        objTela.Show()
        objTela.gbCalibracao.Visible = True
        objTela.tabCalibracao.SelectedTab = objTela.tabGeral
        objTela.cmdCalibrarSaidaTensao.PerformClick()
        Dim objDispositivo As New DispositivoResposta(Function(p) DispositivoResposta.Calibracao(p, 1000, 0))
        Try
            ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer)
        Finally
            objDispositivo.Para()
        End Try
        Assert.Equal(Mod_General.DefColorOK, objTela.txtCalibrarSaidaTensao.BackColor)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Chart: after two readings the output (Saida) line holds as many points as the input line.
    ''' </summary>
    <Fact>
    Public Sub Chart_TwoReadingsGiveTwoOutputPoints()
        Dim strArquivo As String = Mod_General.gstrAppPathDB & "TesteWMB101b.his"
        If IO.File.Exists(strArquivo) Then IO.File.Delete(strArquivo)
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        Mod_DataBase.ModSub_CopiaTabela("WMB101_Grafico", gdbTrab, objHistorico, Mod_General.gstrAppPathDB, "TesteWMB101b.his", "WMB101_Grafico")
        objHistorico.Close()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo

        Dim objTela As frmWMB101_Chart = Garravel.My.MyProject.Forms.frmWMB101_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWMB101(False)
        objTela.FunblnUpdateChartWMB101(False)
        Dim objEntrada As Nevron.Chart.NSeries = objTela.chartControl.Charts(0).Series.Find(Function(s) s.Name = "Entrada")
        Dim objSaida As Nevron.Chart.NSeries = objTela.chartControl.Charts(0).Series.Find(Function(s) s.Name = "Saida")
        objTela.Close()
        Assert.Equal(2, objEntrada.Values.Count)
        Assert.Equal(objEntrada.Values.Count, objSaida.Values.Count)
        Assert.Equal(objEntrada.Values.Count, objSaida.XValues.Count)
    End Sub

    ''' <summary>
    ''' Chart: after a reading, Horas with a count of 30 keeps Horas and 30, and the pickers span
    ''' the 30 hours.
    ''' </summary>
    <Fact>
    Public Sub Chart_PeriodInHoursIsKept()
        Dim strArquivo As String = Mod_General.gstrAppPathDB & "TesteWMB101c.his"
        If IO.File.Exists(strArquivo) Then IO.File.Delete(strArquivo)
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        Mod_DataBase.ModSub_CopiaTabela("WMB101_Grafico", gdbTrab, objHistorico, Mod_General.gstrAppPathDB, "TesteWMB101c.his", "WMB101_Grafico")
        objHistorico.Close()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo

        Dim objTela As frmWMB101_Chart = Garravel.My.MyProject.Forms.frmWMB101_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWMB101(False)
        objTela.optHoras.Checked = True
        objTela.nUDHoras.Value = 30
        Dim blnHoras As Boolean = objTela.optHoras.Checked
        Dim decHoras As Decimal = objTela.nUDHoras.Value
        Dim tsPeriodo As TimeSpan = objTela.dtpTimeFinal.Value - objTela.dtpTimeInicial.Value
        objTela.Close()
        Assert.True(blnHoras)
        Assert.Equal(30D, decHoras)
        Assert.Equal(TimeSpan.FromHours(30), tsPeriodo)
    End Sub

End Class
