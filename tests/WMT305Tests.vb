Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' WMT305/WMT306: the database side of the configuration (Mod_WMT305), on SQLite files made
''' through the program's DAO stand-in.
''' </summary>
Public Class WMT305Tests

    Private Shared Function NovoBanco(ByRef pstrArquivo As String) As DAO.Database
        pstrArquivo = Path.Combine(Path.GetTempPath(), "wmt305_" & Guid.NewGuid().ToString("N") & ".mdb")
        Return New DAO.DBEngine().CreateDatabase(pstrArquivo, "")
    End Function

    Private Shared Sub CriaTabela(ByVal db As DAO.Database, ByVal pstrTabela As String, ByVal ParamArray pobjLinhas() As Object)
        db.Execute("CREATE TABLE [" & pstrTabela & "] (Mnemonico TEXT(20) COLLATE NOCASE, Valor SINGLE DEFAULT 0, Offset SHORT DEFAULT 0)")
        Dim rs As DAO.Recordset = db.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
        For i As Integer = 0 To pobjLinhas.Length - 1 Step 2
            rs.AddNew()
            rs.Fields("Mnemonico").Value = pobjLinhas(i)
            rs.Fields("Valor").Value = pobjLinhas(i + 1)
            rs.Update()
        Next
        rs.Close()
    End Sub

    Private Shared Function Valor(ByVal db As DAO.Database, ByVal pstrTabela As String, ByVal pstrMnemonico As String) As Single
        Return Mod_WMT305.MDBFunSng_GetValorTabelaWMT305(db, pstrTabela, pstrMnemonico)
    End Function

    <Fact>
    Public Sub ConversaoDeVersao_LevaAsFrequenciasPeloTipoDeSinalDeCadaCurva()
        Dim strArquivo As String = ""
        Dim db As DAO.Database = NovoBanco(strArquivo)
        ' V1: uma frequência por curva; ALIN bit 2 = RF1 em defasagem, bit 3 = RF2 em defasagem.
        CriaTabela(db, "V1", "FRE1", 400, "FRE2", 500, "ALIN", 4 + 1)
        CriaTabela(db, "V2", "FRE1_DEF", 0, "FRE1_ATEN", 0, "FRE2_DEF", 0, "FRE2_ATEN", 0)
        Dim intFreq1, intFreq2, intTipoCurva1, intTipoCurva2 As Integer
        Assert.True(Mod_WMT305.Mod_Funbool_Get_FREQ1_FREQ2(db, "V1", intFreq1, intFreq2))
        Assert.True(Mod_WMT305.Mod_Funbool_GetTipoCurvaATENorDEF(db, "V1", intTipoCurva1, intTipoCurva2))
        Assert.Equal(-1, Mod_WMT305.MDBFunInt_Atualiza_FREQV2_WMT305(db, "V2", intFreq1, intFreq2, intTipoCurva1, intTipoCurva2))
        Assert.Equal(400.0F, Valor(db, "V2", "FRE1_DEF"))
        Assert.Equal(0.0F, Valor(db, "V2", "FRE1_ATEN"))
        Assert.Equal(500.0F, Valor(db, "V2", "FRE2_ATEN"))
        Assert.Equal(0.0F, Valor(db, "V2", "FRE2_DEF"))

        ' V2 para V1: RF1 em atenuação, RF2 em defasagem.
        CriaTabela(db, "V2b", "FRE1_DEF", 410, "FRE1_ATEN", 420, "FRE2_DEF", 430, "FRE2_ATEN", 440, "ALIN", 8)
        Dim intFreqDef1, intFreqDef2, intFreqAten1, intFreqAten2 As Integer
        Assert.True(Mod_WMT305.Mod_Funbool_Get_ALL_FREQ_V2(db, "V2b", intFreqDef1, intFreqDef2, intFreqAten1, intFreqAten2))
        Assert.True(Mod_WMT305.Mod_Funbool_GetTipoCurvaATENorDEF(db, "V2b", intTipoCurva1, intTipoCurva2))
        Assert.Equal(-1, Mod_WMT305.MDBFunInt_Atualiza_FREQV1_WMT305(db, "V1", intFreqDef1, intFreqDef2, intFreqAten1, intFreqAten2, intTipoCurva1, intTipoCurva2))
        Assert.Equal(420.0F, Valor(db, "V1", "FRE1"))
        Assert.Equal(430.0F, Valor(db, "V1", "FRE2"))

        ' Uma tabela sem as frequências da versão não é convertida.
        Assert.False(Mod_WMT305.Mod_Funbool_Get_ALL_FREQ_V2(db, "V1", intFreqDef1, intFreqDef2, intFreqAten1, intFreqAten2))
        db.Close()
    End Sub

    <Fact>
    Public Sub AtualizaAllConfigTable_TrazATabelaDeReferenciaEMantemOsValores()
        ' The reference table is the program's own Constante.mdb (gdbConst, opened by frmMain_Load).
        ProgramaTeste.Abre()
        Dim sngTempCoef As Single = Valor(gdbConst, "WMT305_Config", "TEMPCOEF")
        Assert.NotEqual(-1.0F, sngTempCoef)
        Dim strArquivo As String = ""
        Dim db As DAO.Database = NovoBanco(strArquivo)
        CriaTabela(db, "WMT305_Config", "SPAL1", 7, "VELHO", 1)
        Assert.Equal(-1, Mod_WMT305.MDBFunInt_AtualizaAllConfigTable_WMT305(db, "WMT305_Config", "WMT305", _
                                                                             Path.GetDirectoryName(strArquivo) & Path.DirectorySeparatorChar, Path.GetFileName(strArquivo)))
        Assert.Equal(7.0F, Valor(db, "WMT305_Config", "SPAL1"))
        Assert.Equal(sngTempCoef, Valor(db, "WMT305_Config", "TEMPCOEF"))
        Assert.Equal(-1.0F, Valor(db, "WMT305_Config", "VELHO"))
        db.Close()
    End Sub

    ''' <summary>
    ''' The upload and the online polling give the words read from offset 0 to the _Modbus rows in
    ''' offset order: the register map of each model runs without gaps and holds what the screens read.
    ''' The preset of each model opens with the model's own tables.
    ''' </summary>
    <Fact>
    Public Sub Dados_MapaDeRegistrosSemLacunasEPresetsDeCadaModelo()
        Dim strOrigem As String = AppDomain.CurrentDomain.BaseDirectory
        Dim dbConst As DAO.Database = New DAO.DBEngine().OpenDatabase(Path.Combine(strOrigem, "Constante.mdb"))
        For Each strNome As String In New String() {"WMT305", "WMT306"}
            Dim rs As DAO.Recordset = dbConst.OpenRecordset("SELECT * FROM [" & strNome & "_Modbus] WHERE Pertence = -1 ORDER BY Offset ASC", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intOffset As Integer = 0
            While Not rs.EOF
                Assert.Equal(intOffset, CInt(rs.Fields("Offset").Value))
                Assert.Equal(40001 + intOffset, CInt(rs.Fields("Modbus_End").Value))
                intOffset += 1
                rs.MoveNext()
            End While
            rs.Close()
            For Each strMne As String In New String() {"DEFA", "ATEN", "BRIX", "TAMO", "TINT", "VOUT", "POTE", "FREQ", "MVCOMP", "CRPL", _
                                                        "CTRL_COMP", "SRF", "SALAR", "SSINT", "SGERA", "CLOG", "SSCO1", "PLOG", "TEMPCOEF", "THRE_FLT"}
                Assert.NotEqual(-1.0F, Mod_WMT305.MDBFunSng_GetValorTabelaWMT305(dbConst, strNome & "_Modbus", strMne))
            Next
            Assert.NotEqual(-1.0F, Mod_WMT305.MDBFunSng_GetValorTabelaWMT305(dbConst, strNome & "_Config", "BRIXATENRF2_25"))
        Next
        dbConst.Close()

        For Each objPreset As Object() In New Object()() {New Object() {"V1", "Profibus", 36, "WMT305"}, New Object() {"V1", "Modbus", 37, "WMT306"}, _
                                                           New Object() {"V2", "Profibus", 38, "WMT305"}, New Object() {"V2", "Modbus", 39, "WMT306"}}
            Dim db As DAO.Database = New DAO.DBEngine().OpenDatabase(Path.Combine(strOrigem, "WMT305_Processos", objPreset(0), objPreset(1), "Caldo.mdb"))
            Dim rs As DAO.Recordset = db.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Assert.Equal(CInt(objPreset(2)), CInt(rs.Fields("EqId").Value))
            rs.Close()
            Assert.Equal(4.0F, Mod_WMT305.MDBFunSng_GetValorTabelaWMT305(db, objPreset(3) & "_Config", "ALIN"))
            db.Close()
        Next
    End Sub

End Class

''' <summary>
''' WMT305/WMT306 screens (id 38, WMT305 V2), opened as frmSelecEquip leaves the model: the
''' configuration screen, the status screen, the download, and a calibration read run by the online
''' executor against a device on the network link.
''' </summary>
Public Class WMT305TelasTests

    Public Sub New()
        AbreModelo(38, "WMT305", 2)
    End Sub

    ''' <summary>A click on a button, as its Handles clause takes it, on a page the test does not show.</summary>
    Private Shared Sub Clica(ByVal pbtnBotao As Button)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pbtnBotao, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Config: the screen shows the stored alarm set point, and a value edited on it is saved into
    ''' WMT305_Config.
    ''' </summary>
    <Fact>
    Public Sub Config_SetPointEditadoESalvo()
        DefineValor("WMT305_Config", "SPAL1", 20)
        Dim objTela As frmWMT305_Config = Garravel.My.MyProject.Forms.frmWMT305_Config
        objTela.Show()
        Assert.Equal(20D, objTela.nUpDowSetPoint1.Value)

        objTela.nUpDowSetPoint1.Value = 15
        Assert.True(objTela.FunBlnSalvarConfigDB_WMT305())
        Assert.Equal(15.0!, Valor("WMT305_Config", "SPAL1"))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Data logger of a WMT305 V3 (id 41): the screen shows the stored packet count and interval,
    ''' and saving writes the edited count and keeps the interval.
    ''' </summary>
    <Fact>
    Public Sub DataLogger_V3MostraEGravaPacotesEIntervalo()
        AbreModelo(41, "WMT305", 3)
        DefineValor("WMT305_Config", "PLOG", 500)
        DefineValor("WMT305_Config", "ILOG", 30)
        Dim objTela As frmWMT305_Config = Garravel.My.MyProject.Forms.frmWMT305_Config
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
        Assert.Equal(500D, objTela.nUD_QtdePacotes.Value)
        Assert.Equal(30D, objTela.nUDDataLoggerIntervalo.Value)

        objTela.nUD_QtdePacotes.Value = 600
        Assert.True(objTela.FunBlnSalvarConfigDB_WMT305())
        Assert.Equal(600.0!, Valor("WMT305_Config", "PLOG"))
        Assert.Equal(30.0!, Valor("WMT305_Config", "ILOG"))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Status: SALAR bit 1 lights alarm 2 only, SGERA bit 3 the self-cleaning, CLOG bit 1 the FIFO;
    ''' with no CLOG register the alarms are still shown and the data logger's lights stay as they were.
    ''' </summary>
    <Fact>
    Public Sub Status_AcendeAsLuzesPelosBitsDosRegistros()
        DefineValor("WMT305_Modbus", "SALAR", 2)
        DefineValor("WMT305_Modbus", "SGERA", 8)
        DefineValor("WMT305_Modbus", "CLOG", 2)
        Dim objTela As frmWMT305_MonitoraStatus = Garravel.My.MyProject.Forms.frmWMT305_MonitoraStatus
        objTela.Show()
        Assert.True(objTela.funblnUpdateStatusALarm())
        Assert.Equal(SystemColors.Control, objTela.picAlarme1.BackColor)
        Assert.Equal(Color.Lime, objTela.picAlarme2.BackColor)
        Assert.Equal(Color.Lime, objTela.picAutoLimpante.BackColor)
        Assert.Equal(SystemColors.Control, objTela.picDataLogger.BackColor)
        Assert.Equal(Color.Lime, objTela.picFifo.BackColor)

        ' Without the CLOG register the data logger read fails and leaves its light as it was.
        gdbTrab.Execute("DELETE FROM [WMT305_Modbus] WHERE Mnemonico = 'CLOG'")
        DefineValor("WMT305_Modbus", "SALAR", 1)
        Assert.True(objTela.funblnUpdateStatusALarm())
        Assert.Equal(Color.Lime, objTela.picAlarme1.BackColor)
        Assert.Equal(Color.Lime, objTela.picFifo.BackColor)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Download: the writable registers go out in function 16 blocks from the first one (PDMA), the
    ''' set point scaled by 10 ^ PDMA; SRF, read-only, splits the blocks.
    ''' </summary>
    <Fact>
    Public Sub Download_EnviaOsRegistrosGravaveisEscalados()
        DefineValor("WMT305_Config", "PDMA", 1)
        DefineValor("WMT305_Config", "SPAL1", 12.5)
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.0.0"
        Dim objDispositivo As New DispositivoTeste()
        Try
            Assert.True(Mod_WMT305.MCM_FunBool_Download_WMT305())
        Finally
            objDispositivo.Para()
        End Try

        Dim bytEscrita() As Byte = objDispositivo.Pedidos(0)
        Dim intInicio As Integer = Offset("WMT305_Config", "PDMA")
        Assert.Equal(16, CInt(bytEscrita(1)))
        Assert.Equal(intInicio, bytEscrita(2) * 256 + bytEscrita(3))
        Assert.Equal(Offset("WMT305_Config", "SRF") - intInicio, bytEscrita(4) * 256 + bytEscrita(5))
        Assert.Equal(125, Palavra(bytEscrita, Offset("WMT305_Config", "SPAL1") - intInicio))
        Assert.Equal(Offset("WMT305_Config", "SRF") + 1, objDispositivo.Pedidos(1)(2) * 256 + objDispositivo.Pedidos(1)(3))
    End Sub

    ''' <summary>
    ''' New file: the process chosen on frmWMT305_SelecionarProcesso is opened as frmMain opens a file;
    ''' the working file then holds the preset's model and values.
    ''' </summary>
    <Fact>
    Public Sub NovoArquivo_AbreOPresetDoProcesso()
        ' The path as frmWMT305_SelecionarProcesso builds it for a WMT305 V2 (Profibus).
        Dim strArquivo As String = Mod_General.gstrAppPath & "WMT305_Processos\V2\Profibus\Caldo.mdb"
        ' frmMain shows frmSelecEquip with the file's model, whose handler asks for the process again (a
        ' dialog and its message boxes that the test closes).
        Dim tmrFecha As New System.Windows.Forms.Timer() With {.Interval = 200}
        AddHandler tmrFecha.Tick, Sub()
                                      For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          If objForm.Modal Then objForm.Close()
                                      Next
                                  End Sub
        tmrFecha.Start()
        Try
            Garravel.My.MyProject.Forms.frmMain.Sub_OpenFileByUser(strArquivo)
        Finally
            tmrFecha.Dispose()
        End Try
        Dim intId As Integer = 0
        Dim strNome As String = ""
        Mod_Comm.Sub_GetIDandNomeEqui(intId, strNome)
        Assert.Equal(38, intId)
        Assert.Equal("WMT305", strNome)
        Assert.Equal(4.0!, Valor("WMT305_Config", "ALIN"))
    End Sub

    ''' <summary>
    ''' Calibration: a coefficient read goes through the queue to the online executor, which shows the
    ''' float the device sends back; asked by the data log screen, it is kept for the device's serial.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_LeituraDoCoeficientePelaFila()
        Mod_Comm.gintOnLineStatus = 1
        Mod_Comm.gtypCmdLook.intSerialNumber = 1234
        Mod_Comm.gblnComeFromWMT305DataLogger = True
        Dim objTela As frmWMT305_Calibracao = Garravel.My.MyProject.Forms.frmWMT305_Calibracao
        objTela.Show()
        Clica(objTela.cmdReadCoefCompTemp_F1_B)
        Dim objComando As Mod_Comm.gtypOnLineAsyncStructure = UltimoComando()
        Assert.Equal(Mod_Comm.gcstAsyncOLSendReadCoefCompTemp_F1_B, objComando.CommandIndex)
        Assert.Equal(")", Mid(objComando.Buffer, 5, 1))

        Dim objDispositivo As New DispositivoCalibracao(1.25F)
        Try
            Assert.Empty(ProgramaTeste.Executa(objComando.CommandIndex, objComando.Buffer))
        Finally
            objDispositivo.Para()
            Mod_Comm.gblnComeFromWMT305DataLogger = False
        End Try
        Assert.Equal(CStr(1.25F), objTela.txtCoefCompTemp_F1_B.Text)
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("SELECT * FROM [WMT305_TEMPCOMPV2] WHERE SERIAL_NUMBER = 1234", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Assert.Equal(1.25F, CSng(rs.Fields("COEFTEMP_F1_B").Value))
        rs.Close()
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Calibration, online: a reading that frmMain's polling worker hands on shows the device's Brix
    ''' on the screen, with the configuration screen closed.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_LeituraDoPollingMostraOBrix()
        DefineValor("WMT305_Modbus", "BRIX", 12)
        Dim objTela As frmWMT305_Calibracao = Garravel.My.MyProject.Forms.frmWMT305_Calibracao
        Try
            objTela.Show()
            Mod_Comm.gintOnLineStatus = 1
            Assert.Empty(RespondeCaixas(Sub() Invoca(Garravel.My.MyProject.Forms.frmMain, "bgwThread_Comm_03_RunWorkerCompleted", New System.ComponentModel.RunWorkerCompletedEventArgs(0, Nothing, False)), "OK"))
            Assert.Equal("12", objTela.txtBrixMonitTempManual.Text)
        Finally
            Mod_Comm.gintOnLineStatus = 0
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Chart: Iniciar, online, opens the run with a zero row, and each reading the polling hands on is
    ''' recorded and drawn; paused, a reading is recorded but not drawn; Parar closes the run with zero
    ''' rows; the history shows the whole run again; the data cursor and the zoom tool are taken.
    ''' </summary>
    <Fact>
    Public Sub Grafico_GravaPausaParaEMostraOHistorico()
        DefineValor("WMT305_Modbus", "DEFA", 1234)
        Dim strHistorico As String = NovoHistorico("WMT305")
        Dim objTela As frmWMT305_Chart = Garravel.My.MyProject.Forms.frmWMT305_Chart
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Mod_Comm.gintOnLineStatus = 1
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       objTela.cmdIniciar.PerformClick()
                                                       objTela.FunblnUpdateChartWMT305(False)
                                                   End Sub))
            Assert.Equal("1234", objTela.txtCanalDEFA.Text)
            Dim objDefasagem As Nevron.Chart.NSeries = objTela.chartControl.Charts(0).Series.First(Function(s) s.Name = "Defasagem")
            Assert.Equal(New Double() {0, 1234}, Valores(objDefasagem))

            objTela.cmdPausarTrend.PerformClick()
            DefineValor("WMT305_Modbus", "DEFA", 1500)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.FunblnUpdateChartWMT305(False)))
            Assert.Equal(New Double() {0, 1234}, Valores(objDefasagem))
            Assert.Equal(1500.0!, UltimaLeitura(strHistorico, "WMT305", "DEFA"))

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdParar.PerformClick()))
            Assert.Equal(0.0!, UltimaLeitura(strHistorico, "WMT305", "DEFA"))
            Assert.Equal("Pausar", objTela.cmdPausarTrend.Text)

            objTela.cmdHistorico.PerformClick()
            Dim objHistorico As frmHistorico = Garravel.My.MyProject.Forms.frmHistorico
            objHistorico.dgridHistorico.CurrentCell = objHistorico.dgridHistorico.Rows(0).Cells(0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objHistorico.cmdOk.PerformClick()))
            Assert.Equal(New Double() {0, 1234, 1500, 0, 0, 0}, Valores(objDefasagem))

            Dim cboFerramenta As ComboBox = objTela.Controls.Find("InteractivityToolComboBox", True)(0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       cboFerramenta.SelectedIndex = 2
                                                       cboFerramenta.SelectedIndex = 4
                                                   End Sub))
        Finally
            Mod_Comm.gintOnLineStatus = 0
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Chart: each reading, the history and Reset Axes redraw every curve from the run's rows only,
    ''' so no curve shows its earlier points twice.
    ''' </summary>
    <Fact>
    Public Sub Grafico_CadaCurvaRedesenhadaSoComAsLinhasDaSequencia()
        DefineValor("WMT305_Modbus", "BRIX", 12)
        NovoHistorico("WMT305")
        Dim objTela As frmWMT305_Chart = Garravel.My.MyProject.Forms.frmWMT305_Chart
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Mod_Comm.gintOnLineStatus = 1
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       objTela.cmdIniciar.PerformClick()
                                                       objTela.FunblnUpdateChartWMT305(False)
                                                   End Sub))
            Dim objBrix As Nevron.Chart.NSeries = objTela.chartControl.Charts(0).Series.First(Function(s) s.Name = "BRIX")
            Assert.Equal(New Double() {0, 12}, Valores(objBrix))

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdParar.PerformClick()))
            objTela.cmdHistorico.PerformClick()
            Dim objHistorico As frmHistorico = Garravel.My.MyProject.Forms.frmHistorico
            objHistorico.dgridHistorico.CurrentCell = objHistorico.dgridHistorico.Rows(0).Cells(0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objHistorico.cmdOk.PerformClick()))
            Assert.Equal(New Double() {0, 12, 0, 0, 0}, Valores(objBrix))

            Dim btnReset As Button = objTela.Controls.Find("ResetAxesButton", True)(0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() btnReset.PerformClick()))
            Assert.Equal(New Double() {0, 12, 0, 0, 0}, Valores(objBrix))
        Finally
            Mod_Comm.gintOnLineStatus = 0
            FechaTelas()
        End Try
    End Sub

    Private Shared Function Valores(ByVal objSerie As Nevron.Chart.NSeries) As Double()
        Return Enumerable.Range(0, objSerie.Values.Count).Select(Function(i) objSerie.Values(i)).ToArray()
    End Function

    ''' <summary>
    ''' Data log (WMT306 V2): a new .Log file, made as cmdNovo makes it, records the live reading of
    ''' _Modbus; the temperature compensation then corrects the phase shift of each row by the
    ''' coefficient; a ºBrix typed in the second row is saved to that row's record, and a sample
    ''' temperature typed after it does not overwrite it.
    ''' </summary>
    <Fact>
    Public Sub DataLog_RegistraALeituraECompensaATemperatura()
        Dim strArquivo As String = NovoLog()
        DefineValor("WMT306_Modbus", "DEFA", 1000)
        DefineValor("WMT306_Modbus", "TAMO", 30)
        Dim dbLog As DAO.Database
        Mod_General.gstrFilePathLOG = strArquivo
        Dim objTela As frmWMT305_DataLog = Garravel.My.MyProject.Forms.frmWMT305_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       objTela.Show()
                                                       Clica(objTela.cmbLog)
                                                       objTela.chkHabCompTemp.Checked = True
                                                       objTela.txtCompTemp.Text = "25"
                                                       objTela.nUDCoefComp.Value = 0.841D
                                                       Clica(objTela.cmdCompFase)
                                                   End Sub))
            Assert.Equal(1, objTela.dgLog.Rows.Count)
            dbLog = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strArquivo)
            Dim rs As DAO.Recordset = dbLog.OpenRecordset("WMT306_Log", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Assert.Equal(1000.0!, CSng(rs.Fields("DEFA").Value))
            ' round((25 - 30) * 0.841 + 1000)
            Assert.Equal(996.0!, CSng(rs.Fields("DEFA_COMP").Value))
            rs.Close()
            dbLog.Close()

            ' A ºBrix typed in the second row goes to that row's record, not the first's, and
            ' to BRIX, which the sample temperature typed after it leaves as it is.
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       Clica(objTela.cmbLog)
                                                       objTela.dgLog.Rows(1).Cells("colBrix").Value = 28
                                                       objTela.dgLog.Rows(1).Cells("ColTempAmostra").Value = 31
                                                   End Sub))
            dbLog = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strArquivo)
            rs = dbLog.OpenRecordset("SELECT * FROM [WMT306_Log] ORDER BY [Index] ASC", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Assert.True(IsDBNull(rs.Fields("BRIX").Value))
            rs.MoveNext()
            Assert.Equal(28.0, CDbl(rs.Fields("BRIX").Value))
            rs.Close()
            dbLog.Close()
        Finally
            Mod_General.gstrFilePathLOG = ""
            FechaTelas()
            File.Delete(strArquivo)
        End Try
    End Sub

    ''' <summary>A new .Log file of the WMT306 V2, as cmdNovo makes it (the _Log table of the working database).</summary>
    Private Shared Function NovoLog() As String
        AbreModelo(39, "WMT306", 2)
        Dim strNome As String = "wmt306_" & Guid.NewGuid().ToString("N") & ".Log"
        Mod_DataBase.ModSub_CriaBancoDeDados(Path.GetTempPath(), strNome, True, False, ".Log")
        Dim dbLog As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.GetTempPath() & strNome)
        Mod_DataBase.ModSub_CopiaTabela("WMT306_Log", gdbTrab, dbLog, Path.GetTempPath(), strNome, "WMT306_Log")
        dbLog.Close()
        Return Path.GetTempPath() & strNome
    End Function

    ''' <summary>
    ''' Data log: with the grid sorted by Index, highest first, Apagar on the first row deletes that
    ''' row's record (P2), not the record whose Index is the row's position.
    ''' </summary>
    <Fact>
    Public Sub DataLog_ApagaORegistroDaLinhaComAGradeOrdenada()
        Dim strArquivo As String = NovoLog()
        Mod_General.gstrFilePathLOG = strArquivo
        Dim objTela As frmWMT305_DataLog = Garravel.My.MyProject.Forms.frmWMT305_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       objTela.Show()
                                                       For i As Integer = 0 To 2
                                                           objTela.cmbLog.PerformClick()
                                                       Next
                                                   End Sub))
            objTela.dgLog.Sort(objTela.dgLog.Columns("colIndex"), System.ComponentModel.ListSortDirection.Descending)
            objTela.dgLog.CurrentCell = objTela.dgLog.Rows(0).Cells("colIndex")
            Assert.Single(Responde(Sub() objTela.MnuApagarReg.PerformClick()))
            Assert.Equal(New String() {"P0", "P1"}, objTela.dgLog.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("colTag").Value)).ToArray())
        Finally
            Mod_General.gstrFilePathLOG = ""
            FechaTelas()
            File.Delete(strArquivo)
        End Try
    End Sub

    ''' <summary>
    ''' Data log: an older file without Selecionado, opened with Existente, gets the column with its
    ''' rows selected, and keeps the values it has (Nivel).
    ''' </summary>
    <Fact>
    Public Sub DataLog_ArquivoAntigoGanhaAColunaEMantemOsValores()
        Dim strArquivo As String = NovoLog()
        Dim dbLog As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strArquivo)
        dbLog.Execute("ALTER TABLE [WMT306_Log] DROP COLUMN Selecionado")
        Dim rs As DAO.Recordset = dbLog.OpenRecordset("WMT306_Log", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("Index").Value = 0
        rs.Fields("Date_Time").Value = Date.Now
        rs.Fields("Nivel").Value = 5
        rs.Update()
        rs.Close()
        dbLog.Close()
        Dim objTela As frmWMT305_DataLog = Garravel.My.MyProject.Forms.frmWMT305_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       objTela.Show()
                                                       objTela.cmdExistente.PerformClick()
                                                   End Sub, strArquivo))
            dbLog = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strArquivo)
            rs = dbLog.OpenRecordset("SELECT * FROM [WMT306_Log] WHERE Selecionado = -1", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Assert.False(rs.EOF)
            Assert.Equal(5.0, CDbl(rs.Fields("Nivel").Value))
            rs.Close()
            dbLog.Close()
        Finally
            Mod_General.gstrFilePathLOG = ""
            FechaTelas()
            File.Delete(strArquivo)
        End Try
    End Sub

    ''' <summary>
    ''' Data log, compensation by the device's serial (Defasagem): each row's DEFA_COMP is
    ''' (350 - TAMO) * COEFTEMP_F1_A + DEFA for a sample at or below 350.
    ''' </summary>
    <Fact>
    Public Sub DataLog_CompensacaoPeloSerialGravaADefasagemCompensada()
        Dim strArquivo As String = NovoLog()
        DefineValor("WMT306_Modbus", "DEFA", 1000)
        DefineValor("WMT306_Modbus", "TAMO", 30)
        Mod_Comm.gtypCmdLook.intSerialNumber = 1234
        gdbTrab.Execute("INSERT INTO [WMT306_TEMPCOMPV2] (SERIAL_NUMBER, COEFTEMP_F1_A) VALUES (1234, 0.5)")
        Mod_General.gstrFilePathLOG = strArquivo
        Dim objTela As frmWMT305_DataLog = Garravel.My.MyProject.Forms.frmWMT305_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       objTela.Show()
                                                       objTela.cmbLog.PerformClick()
                                                       objTela.txtCompTemp.Text = "25"
                                                       Clica(objTela.cmdCompTempDefaNew)
                                                   End Sub))
            Dim dbLog As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strArquivo)
            Dim rs As DAO.Recordset = dbLog.OpenRecordset("WMT306_Log", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' (350 - 30) * 0.5 + 1000
            Assert.Equal(1160.0, CDbl(rs.Fields("DEFA_COMP").Value))
            rs.Close()
            dbLog.Close()
        Finally
            Mod_General.gstrFilePathLOG = ""
            FechaTelas()
            File.Delete(strArquivo)
        End Try
    End Sub

    ''' <summary>
    ''' Data log: a compensation temperature that is not a number asks for the temperature, as an
    ''' empty one does, and the rows are left as they were; a transfer stores it as 0, as an empty one.
    ''' </summary>
    <Fact>
    Public Sub DataLog_TemperaturaDeCompensacaoNaoNumerica()
        Dim strArquivo As String = NovoLog()
        Mod_General.gstrFilePathLOG = strArquivo
        Dim objTela As frmWMT305_DataLog = Garravel.My.MyProject.Forms.frmWMT305_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       objTela.Show()
                                                       objTela.cmbLog.PerformClick()
                                                       objTela.chkHabCompTemp.Checked = True
                                                   End Sub))
            objTela.txtCompTemp.Text = "abc"
            Assert.StartsWith("É necessário selecionar a temperatura", Assert.Single(ProgramaTeste.FechaCaixas(Sub() Clica(objTela.cmdCompFase))))
            Assert.StartsWith("É necessário selecionar a temperatura", Assert.Single(ProgramaTeste.FechaCaixas(Sub() Clica(objTela.cmdCompATEN))))
            Dim tmrCurva As New System.Windows.Forms.Timer() With {.Interval = 100}
            AddHandler tmrCurva.Tick, Sub() If Garravel.My.MyProject.Forms.frmWMT305_PopUp_RF.Visible Then Garravel.My.MyProject.Forms.frmWMT305_PopUp_RF.cmdFechar.PerformClick()
            tmrCurva.Start()
            ProgramaTeste.FechaCaixas(Sub() objTela.cmbTransfLinDEF.PerformClick())
            tmrCurva.Dispose()
            Assert.Equal("0", objTela.txtCompTemp.Text)
        Finally
            Mod_General.gstrFilePathLOG = ""
            FechaTelas()
            File.Delete(strArquivo)
        End Try
    End Sub

    ''' <summary>
    ''' Explorer (offline): it opens with the configuration screen; its nodes open the status, data
    ''' log, monitoring and chart screens, and the communication node asks for the link (frmOnline).
    ''' </summary>
    <Fact>
    Public Sub Explorer_ArvoreAbreAsTelas()
        Dim objExplorer As frmWMT305_Explorer = Garravel.My.MyProject.Forms.frmWMT305_Explorer
        Dim lstModais As New List(Of String)
        Dim tmrFecha As New System.Windows.Forms.Timer() With {.Interval = 200}
        AddHandler tmrFecha.Tick, Sub()
                                      For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          If objForm.Modal Then lstModais.Add(objForm.Name) : objForm.Close()
                                      Next
                                  End Sub
        Try
            Assert.True(NoAbreTela(objExplorer, objExplorer.trwWMT305Config, "nVizualizarStatus", "frmWMT305_MonitoraStatus"))
            Assert.True(MGE_CheckIsFormOpened("frmWMT305_Config"))
            For Each objNo As String() In New String()() {New String() {"nLogDados", "frmWMT305_DataLog"}, New String() {"nMonitoringModbus", "frmmonitoracao"}, _
                                                          New String() {"nGrafico", "frmWMT305_Chart"}}
                Assert.True(NoAbreTela(objExplorer, objExplorer.trwWMT305Config, objNo(0), objNo(1)), objNo(1))
            Next
            tmrFecha.Start()
            objExplorer.trwWMT305Config.SelectedNode = objExplorer.trwWMT305Config.Nodes.Find("nCommunication", True)(0)
            Assert.Contains("frmOnline", lstModais)
        Finally
            tmrFecha.Dispose()
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Communication screen (online): the download it queues writes the configuration into the
    ''' device, and the upload it queues reads it back into WMT305_Config, scaled by the decimal point.
    ''' </summary>
    <Fact>
    Public Sub Comunicacao_DownloadEUploadPeloExecutor()
        DefineValor("WMT305_Config", "PDMA", 1)
        DefineValor("WMT305_Config", "SPAL1", 12.5)
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.0.0"
        Using objDevice As New DispositivoStandIn(38)
            Dim objTela As frmWMT305_Dwl_Up = Garravel.My.MyProject.Forms.frmWMT305_Dwl_Up
            Try
                Mod_Comm.gintOnLineStatus = 1
                objTela.Show()
                objTela.cmdDownload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWMT305, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Assert.Contains(" 01 10 " & Hex4(Offset("WMT305_Config", "PDMA")) & " ", objDevice.Registro())

                DefineValor("WMT305_Config", "SPAL1", 0)
                objTela.cmdUpload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWMT305, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                FechaTelas()
            End Try
        End Using
        Assert.Equal(12.5!, Valor("WMT305_Config", "SPAL1"))
    End Sub

    ''' <summary>
    ''' Communication screen, Download with the configuration screen open: a phase-shift grid cell
    ''' still being edited is saved with the configuration before the command is queued.
    ''' </summary>
    <Fact>
    Public Sub Comunicacao_DownloadLevaACelulaEmEdicao()
        DefineValor("WMT305_Config", "DEFV01", 100)
        Dim objConfig As frmWMT305_Config = Garravel.My.MyProject.Forms.frmWMT305_Config
        Dim objTela As frmWMT305_Dwl_Up = Garravel.My.MyProject.Forms.frmWMT305_Dwl_Up
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objConfig.Show()))
            objConfig.dgViewLinDefasagem_RF1.CurrentCell = objConfig.dgViewLinDefasagem_RF1.Rows(0).Cells(1)
            objConfig.dgViewLinDefasagem_RF1.BeginEdit(True)
            objConfig.dgViewLinDefasagem_RF1.EditingControl.Text = "300"
            Mod_Comm.gintOnLineStatus = 1
            objTela.Show()
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdDownload.PerformClick()))
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWMT305, UltimoComando().CommandIndex)
            Assert.Equal(300.0!, Valor("WMT305_Config", "DEFV01"))
        Finally
            Mod_Comm.gintOnLineStatus = 0
            ReDim Mod_Comm.gAsyncCmmdSend(0)
            FechaTelas()
        End Try
    End Sub

    ''' <summary>(reading, Brix) of the first rows of a calibration grid, as "100/10 300/30".</summary>
    Private Shared Function Pontos(ByVal dgvGrade As DataGridView, ByVal pintLinhas As Integer) As String
        Return String.Join(" ", Enumerable.Range(0, pintLinhas).Select(Function(i) Val(CStr(dgvGrade.Rows(i).Cells(1).Value)) & "/" & Val(CStr(dgvGrade.Rows(i).Cells(2).Value))))
    End Function

    ''' <summary>
    ''' Config, RF1 phase-shift grid: the stored points are shown; a blank line is opened, the live
    ''' reading (DEFA of WMT305_Modbus) is put in it, the points are sorted by reading, a line is moved down and one
    ''' deleted, the context menu sorts by Brix, a factor is subtracted; saving writes the points.
    ''' </summary>
    <Fact>
    Public Sub Config_GradeDeCalibracaoEditadaESalva()
        For Each objPonto As Single() In New Single()() {New Single() {1, 100, 10}, New Single() {2, 300, 30}, New Single() {3, 200, 20}}
            DefineValor("WMT305_Config", "DEFV0" & objPonto(0), objPonto(1))
            DefineValor("WMT305_Config", "BRIXDEF0" & objPonto(0), objPonto(2))
        Next
        Dim objTela As frmWMT305_Config = Garravel.My.MyProject.Forms.frmWMT305_Config
        Dim dgvGrade As DataGridView = objTela.dgViewLinDefasagem_RF1
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Assert.Equal("100/10 300/30 200/20 0/0", Pontos(dgvGrade, 4))

            dgvGrade.CurrentCell = dgvGrade.Rows(1).Cells(1)
            Assert.Single(ApoioTela.RespondeCaixas(Sub() Clica(objTela.cmdAddLineDownDEF_RF1), "Yes"))
            Assert.Equal("100/10 0/0 300/30 200/20 0/0", Pontos(dgvGrade, 5))
            ' The live reading, as the online polling leaves it in WMT305_Modbus.
            DefineValor("WMT305_Modbus", "DEFA", 250)
            Assert.Single(ApoioTela.RespondeCaixas(Sub() Clica(objTela.cmdAddValorDEF_RF1), "Yes"))
            dgvGrade.Rows(1).Cells(2).Value = 25
            Assert.Equal("100/10 250/25 300/30 200/20 0/0", Pontos(dgvGrade, 5))

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Clica(objTela.cmdOrdenarDecrescenteLIN_DEF_RF1)))
            Assert.Equal("300/30 250/25 200/20 100/10 0/0", Pontos(dgvGrade, 5))
            dgvGrade.CurrentCell = dgvGrade.Rows(0).Cells(1)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Clica(objTela.cmdDEF_MoveDownLine_RF1)))
            Assert.Equal("250/25 300/30 200/20 100/10 0/0", Pontos(dgvGrade, 5))
            Assert.Single(ApoioTela.RespondeCaixas(Sub() Clica(objTela.cmdDelLineDEF_RF1), "Yes"))
            Assert.Equal("250/25 200/20 100/10 0/0", Pontos(dgvGrade, 4))

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.MnuOrdenarCrescenteLINO_XS.PerformClick()))
            Assert.Equal("100/10 200/20 250/25 0/0", Pontos(dgvGrade, 4))
            objTela.txtFatorMulXS.Text = "5"
            objTela.radioFatorSubXS.Checked = True
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Clica(objTela.cmdFatorMulXS)))
            Assert.Equal("95/10 195/20 245/25 0/0", Pontos(dgvGrade, 4))

            Assert.True(objTela.FunBlnSalvarConfigDB_WMT305())
            Assert.Equal(95.0!, Valor("WMT305_Config", "DEFV01"))
            Assert.Equal(245.0!, Valor("WMT305_Config", "DEFV03"))
            Assert.Equal(25.0!, Valor("WMT305_Config", "BRIXDEF03"))
            Assert.Equal(0.0!, Valor("WMT305_Config", "DEFV04"))
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Config, RF1 attenuation curve: the best fit of Brix = reading² picks order 2 over order 1
    ''' (order 3 fits no better); saving stores that order (TEQ1), the coefficient a = 1 as the two
    ''' words of its float, and the points; the statistics show each point's estimate.
    ''' </summary>
    <Fact>
    Public Sub Config_MelhorCurvaSalvaOsCoeficientesEEstatistica()
        For i As Integer = 1 To 4
            DefineValor("WMT305_Config", "ATENV0" & i, i)
            DefineValor("WMT305_Config", "BRIXATEN0" & i, i * i)
        Next
        DefineValor("WMT305_Config", "COA1H", 0)
        Dim objTela As frmWMT305_Config = Garravel.My.MyProject.Forms.frmWMT305_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            objTela.optSinalAtenuacao_RF1.Checked = True
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Clica(objTela.btnAjusteAtenuacao)))
            Assert.Equal(1, objTela.cmbTipoEqLinear_ATEN.SelectedIndex)
            Assert.Equal(1.0, CDbl(objTela.txtCoef_a_Aten.Text), 6)
            Assert.Equal(1.0, CDbl(objTela.txtCoefR2_Aten.Text), 3)

            Assert.Single(ProgramaTeste.FechaCaixas(Sub() Clica(objTela.cmdSalvarRegressaoATEN)))
            Assert.Equal(1.0!, Valor("WMT305_Config", "TEQ1"))
            ' 1.0F is 3F800000h: high word 16256, low word 0.
            Assert.Equal(16256.0!, Valor("WMT305_Config", "COA1H"))
            Assert.Equal(0.0!, Valor("WMT305_Config", "COA1L"))
            Assert.Equal(16.0!, Valor("WMT305_Config", "BRIXATEN04"))

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Clica(objTela.cmdEstat_RF1_ATEN)))
            Dim objEstatistica As frmWMT305_Estatistica = Garravel.My.MyProject.Forms.frmWMT305_Estatistica
            Assert.Equal(4, objEstatistica.dgViewEstatistica.Rows.Count)
            Assert.Equal(9.0, CDbl(objEstatistica.dgViewEstatistica.Rows(2).Cells(3).Value), 3)
            Assert.Equal("R²: 1", objEstatistica.lblR2.Text)
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Calibration: an operator of Users.mdb logs in, the password frame goes to the device through
    ''' the executor and its reply unlocks the calibration; a temperature coefficient (code 19, the
    ''' float high byte first) and the save (code 4) then go to the device with the password.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_LoginLiberaEEscreveOCoeficiente()
        Dim objUsers As DAO.Database = NovoOperador()
        Dim blnTimer As Boolean = Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled
        Try
            Using objDevice As New DispositivoStandIn(38)
                Dim objTela As frmWMT305_Calibracao = Garravel.My.MyProject.Forms.frmWMT305_Calibracao
                Try
                    Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
                    Mod_Comm.gintOnLineStatus = 1
                    objTela.txtUsuario.Text = "operador"
                    objTela.txtSenha.Text = "1234"
                    Clica(objTela.btnLogin)
                    Assert.Equal(Mod_Comm.gcstAsyncOLSendSenhaCalibWMT305, UltimoComando().CommandIndex)
                    Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                    Assert.True(objTela.gbCalibracao.Visible)

                    objTela.nUDCoefCompTemp_F1_A.Value = 1.5D
                    Clica(objTela.cmdWriteCoefCompTemp_F1_A)
                    Assert.Equal(Mod_Comm.gcstAsyncOLSendWriteCoefCompTemp_F1_A, UltimoComando().CommandIndex)
                    Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                    Clica(objTela.cmdSalvar)
                    Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Finally
                    Mod_Comm.gintOnLineStatus = 0
                    Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = blnTimer
                    FechaTelas()
                End Try
                Assert.Contains(" 01 40 27 0F 13 3F C0 00 00", objDevice.Registro())
                Assert.Contains(" 01 40 27 0F 04 00 00 00 00", objDevice.Registro())
            End Using
        Finally
            RemoveOperador(objUsers)
        End Try
    End Sub

    ''' <summary>
    ''' The calibration screen opened from frmMain (Calibração), online, an operator of the level given
    ''' logged in through the device; the routine runs on it, then the screen closes.
    ''' </summary>
    Private Shared Sub NaCalibracao(ByVal pintNivel As Integer, ByVal objRotina As Action(Of frmWMT305_Calibracao))
        Dim objUsers As DAO.Database = NovoOperador()
        objUsers.Execute("UPDATE Cadastros SET [Level] = " & pintNivel & " WHERE Nome = 'Operador'")
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        Dim blnTimer As Boolean = objMain.tmrOnLineComm.Enabled
        Try
            ' Online as frmOnline leaves it once the device answers: its Calibração menu on.
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       objMain.Sub_GoOnline()
                                                       objMain.MnuCalibracao.PerformClick()
                                                   End Sub))
            Dim objTela As frmWMT305_Calibracao = Garravel.My.MyProject.Forms.frmWMT305_Calibracao
            Assert.True(objTela.Visible)
            objTela.txtUsuario.Text = "operador"
            objTela.txtSenha.Text = "1234"
            Clica(objTela.btnLogin)
            ExecutaUltimo()
            Assert.True(objTela.gbCalibracao.Visible)
            objRotina(objTela)
        Finally
            objMain.sub_GoOffline()
            Mod_Comm.gintOnLineStatus = 0
            objMain.tmrOnLineComm.Enabled = blnTimer
            FechaTelas()
            RemoveOperador(objUsers)
        End Try
    End Sub

    ''' <summary>The command a button queued, run by the online executor; no message box.</summary>
    Private Shared Sub ExecutaUltimo()
        Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
    End Sub

    ''' <summary>
    ''' Calibration, a value the device keeps: the air set point goes with its code (5) and the word,
    ''' and its read ("8") shows the word the device sends back in the box beside Ler.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_SetPointArEnviadoELidoNaCaixa()
        Using objDevice As New DispositivoStandIn(38)
            NaCalibracao(0, Sub(objTela)
                                objTela.nUDSetPointAr.Value = 1234
                                Clica(objTela.cmdSetPointAr)
                                ExecutaUltimo()
                                Clica(objTela.cmdLerSetPointAr)
                                ExecutaUltimo()
                                Assert.Equal("0", objTela.txtLerSetPointAr.Text)
                            End Sub)
            Assert.Contains(" 01 40 27 0F 05 04 D2", objDevice.Registro())
            Assert.Contains(" 01 40 27 0F 38 00 00", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Calibration step: the PT100 span (code 2, twin of the zero's 1) shows the AD count of the reply
    ''' in its box, red outside the band.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_SpanPT100MostraOADNaCaixa()
        Using objDevice As New DispositivoStandIn(38)
            NaCalibracao(0, Sub(objTela)
                                Clica(objTela.cmdSpanPT100_620mV)
                                ExecutaUltimo()
                                Assert.Equal("0", objTela.txtSpanPT100_AD700mV.Text)
                                Assert.Equal(DefColorError, objTela.txtSpanPT100_AD700mV.BackColor)
                            End Sub)
            Assert.Contains(" 01 40 27 0F 02 00 00 00", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Escrever todos, on its page: the ten coefficients of both curves go out, codes 19 (F1_A) to 28 (F2_Media).
    ''' </summary>
    <Fact>
    Public Sub Calibracao_EscreverTodosEnviaOsDezCoeficientes()
        Using objDevice As New DispositivoStandIn(38)
            NaCalibracao(0, Sub(objTela)
                                objTela.tabCalibracao.SelectedTab = objTela.tabCompTemp
                                objTela.tabCompTempAutoManual.SelectedTab = objTela.tabTempCompAuto
                                objTela.cmdEscreverTodosCoefTemp.PerformClick()
                                ExecutaFila()
                            End Sub)
            For intCodigo As Integer = 19 To 28
                Assert.Contains(" 01 40 27 0F " & Hex(intCodigo) & " 00 00 00 00", objDevice.Registro())
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Default calibration, after a Yes: code 16 goes to the device and its box turns to the colour of
    ''' a step done once the device takes it.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_DefaultAceitoMarcaACaixa()
        Using objDevice As New DispositivoStandIn(38)
            NaCalibracao(0, Sub(objTela)
                                Assert.NotEmpty(Responde(Sub() Clica(objTela.cmdDefaultCal)))
                                ExecutaUltimo()
                                Assert.Equal(DefColorOK, objTela.txtDefaultCalSent.BackColor)
                            End Sub)
            Assert.Contains(" 01 40 27 0F 10 00 00 00 00", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Serial number, for the internal level: Ler shows the serial of the device's 11h reply, Enviar
    ''' sends the new one (code 3, high byte first).
    ''' </summary>
    <Fact>
    Public Sub Calibracao_SerialLidoEEnviado()
        Using objDevice As New DispositivoStandIn(38, "--serial 4321")
            NaCalibracao(1, Sub(objTela)
                                Clica(objTela.cmdLerSerial)
                                ExecutaUltimo()
                                Assert.Equal("4321", objTela.txtSerial.Text)
                                objTela.nUDSerial.Value = 1000
                                Clica(objTela.cmdEnviarSerial)
                                ExecutaUltimo()
                            End Sub)
            Assert.Contains(" 01 40 27 0F 03 03 E8", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' The device clock: one function 3 read of its five registers (MINUTE to YEAR), shown day first.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_RelogioLido()
        Using objDevice As New DispositivoStandIn(38)
            NaCalibracao(0, Sub(objTela)
                                Dim strAntes As String = Now.ToString("dd/MM/yy HH:mm")
                                Clica(objTela.cmdLerDataHora)
                                ExecutaUltimo()
                                Assert.Contains(objTela.lblDataHora.Text, New String() {strAntes, Now.ToString("dd/MM/yy HH:mm")})
                            End Sub)
            Assert.Contains(" 01 03 " & Hex4(Offset("WMT305_Modbus", "MINUTE")) & " 00 05", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Temperature compensation, online with firmware 3.0: the automatic-compensation notice is
    ''' shown in place of the manual coefficient box.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_Firmware3MostraOAvisoDeCompensacaoAutomatica()
        Dim strVersao As String = Mod_Comm.gtypCmdLook.strFirmwareVersion
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "3.0.0"
        Try
            Using objDevice As New DispositivoStandIn(38, "--firmware 3.0.0")
                NaCalibracao(0, Sub(objTela)
                                    objTela.tabCalibracao.SelectedTab = objTela.tabCompTemp
                                    objTela.tabCompTempAutoManual.SelectedTab = objTela.tabTempCompManual
                                    Assert.True(objTela.lblTempCompAviso.Visible)
                                    Assert.False(objTela.gbCoefCompTemp_1.Visible)
                                End Sub)
            End Using
        Finally
            Mod_Comm.gtypCmdLook.strFirmwareVersion = strVersao
        End Try
    End Sub

End Class

''' <summary>
''' A WMT305 on the network link that answers each "@" frame with its first five bytes and a float,
''' high byte first, as the calibration screen reads it.
''' </summary>
Friend Class DispositivoCalibracao

    Private mobjServidor As TcpListener
    Private ReadOnly mobjRestaura As Action

    Public Sub New(ByVal psngValor As Single)
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        ' The link settings go back as they were once the test is done.
        Dim bytTipo As Byte = Mod_Comm.gbytTipoConexao, strIP As String = Mod_General.gstrENIP, intPorta As Short = Mod_Comm.gintENPort
        Dim lngTimeOut As Integer = Mod_Comm.glngTimeOutUser, intRetrans As Integer = Mod_Comm.gbytNumRetrans
        mobjRestaura = Sub()
                           Mod_Comm.gbytTipoConexao = bytTipo : Mod_General.gstrENIP = strIP : Mod_Comm.gintENPort = intPorta
                           Mod_Comm.glngTimeOutUser = lngTimeOut : Mod_Comm.gbytNumRetrans = intRetrans
                       End Sub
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
        Dim bytValor() As Byte = BitConverter.GetBytes(psngValor)
        Task.Run(Sub()
                     Try
                         Using objCliente As TcpClient = mobjServidor.AcceptTcpClient()
                             Dim objStream As NetworkStream = objCliente.GetStream()
                             Dim bytCabecalho(5) As Byte
                             objStream.Read(bytCabecalho, 0, 6)
                             Dim bytPedido(bytCabecalho(5) - 1) As Byte
                             objStream.Read(bytPedido, 0, bytPedido.Length)
                             Dim bytResposta As New List(Of Byte) From {0, 0, 0, 0, 0, 9}
                             bytResposta.AddRange(bytPedido.Take(5))
                             bytResposta.AddRange(bytValor.Reverse())
                             objStream.Write(bytResposta.ToArray(), 0, bytResposta.Count)
                             objStream.Read(bytCabecalho, 0, 1)
                         End Using
                     Catch ex As Exception
                         ' The listener was stopped.
                     End Try
                 End Sub)
    End Sub

    Public Sub Para()
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        mobjServidor.Stop()
        mobjRestaura()
    End Sub

End Class
