Option Strict Off
Option Explicit On

Imports Xunit
Imports Garravel

''' <summary>
''' WCC201 (id 30, load cell): the Explorer, the configuration screen with its tare command, the
''' download and upload through the communication screen, the status screen's relay command, the
''' calibration login and zero, and the chart.
''' </summary>
Public Class WCC201Tests

    Public Sub New()
        AbreModelo(30, "WCC201", 1)
    End Sub

    ''' <summary>
    ''' Explorer: the status node of the tree opens the status screen (offline), and choosing it
    ''' saves what was edited on the Config screen the Explorer opened.
    ''' </summary>
    <Fact>
    Public Sub Explorer_StatusNodeOpensTheStatusScreenAndSavesTheConfig()
        Dim objExplorer As frmWCC201_Explorer = Garravel.My.MyProject.Forms.frmWCC201_Explorer
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objExplorer.Show()))
        Garravel.My.MyProject.Forms.frmWCC201_Config.nUDFiltroEntrada.Value = 40
        Dim blnAberta As Boolean = NoAbreTela(objExplorer, objExplorer.trwWCC201Config, "nVizualizarStatus", "frmWCC201_MonitoraStatus")
        Dim sngSalvo As Single = Valor("WCC201_Config", "FLTIN")
        FechaTelas()
        Assert.True(blnAberta)
        Assert.Equal(40.0!, sngSalvo)
    End Sub

    ''' <summary>
    ''' Config: the filter edited on the screen is saved into WCC201_Config and shown again when
    ''' the screen reloads.
    ''' </summary>
    <Fact>
    Public Sub Config_EditedFilterIsSavedAndShownAgain()
        Dim objTela As frmWCC201_Config = Garravel.My.MyProject.Forms.frmWCC201_Config
        objTela.Show()

        objTela.nUDFiltroEntrada.Value = 40
        objTela.FunBlnSalvarConfigDB_WCC201()
        Assert.Equal(40.0!, Valor("WCC201_Config", "FLTIN"))

        objTela.nUDFiltroEntrada.Value = 10
        objTela.FunBlnUpdateControlsWCC201()
        Assert.Equal(40D, objTela.nUDFiltroEntrada.Value)
        FechaTelas()
    End Sub

    ''' <summary>
    ''' Tare: the chosen action goes as a function 6 write at TARA's register, online only.
    ''' </summary>
    <Fact>
    Public Sub Config_Tare_QueuesTheWriteAtTara()
        Dim objTela As frmWCC201_Config = Garravel.My.MyProject.Forms.frmWCC201_Config
        objTela.Show()
        objTela.tabWCC201.SelectedTab = objTela.tabTara
        objTela.cmbTaraDestara.SelectedIndex = 1
        objTela.cmdEnviarTara.PerformClick()
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))

        Mod_Comm.gintOnLineStatus = 1
        objTela.cmdEnviarTara.PerformClick()
        Mod_Comm.gintOnLineStatus = 0
        Dim intOffset As Integer = Offset("WCC201_Modbus", "TARA")
        Assert.Equal(Chr(1) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(1), UltimoComando().Buffer)
        Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdWCC201Tara, UltimoComando().CommandIndex)
        FechaTelas()
    End Sub

    ''' <summary>
    ''' Config: a negative unstable-weight band, saved as its 16-bit word, is shown again on reload
    ''' and the settings after it still load.
    ''' </summary>
    <Fact>
    Public Sub Config_NegativeUnstableBandIsShownAgain()
        Dim objTela As frmWCC201_Config = Garravel.My.MyProject.Forms.frmWCC201_Config
        objTela.Show()
        objTela.nUDPesoInstavel.Value = -5
        objTela.FunBlnSalvarConfigDB_WCC201()
        Assert.Equal(65531.0!, Valor("WCC201_Config", "PINSTA"))

        objTela.nUDPesoInstavel.Value = 1
        Dim blnCarregou As Boolean = objTela.FunBlnUpdateControlsWCC201()
        Dim decValor As Decimal = objTela.nUDPesoInstavel.Value
        FechaTelas()
        Assert.True(blnCarregou)
        Assert.Equal(-5D, decValor)
    End Sub

    ''' <summary>
    ''' Tare online with no action chosen: the click queues nothing.
    ''' </summary>
    <Fact>
    Public Sub Config_Tare_NoActionChosenQueuesNothing()
        Dim objTela As frmWCC201_Config = Garravel.My.MyProject.Forms.frmWCC201_Config
        objTela.Show()
        objTela.tabWCC201.SelectedTab = objTela.tabTara
        objTela.cmbTaraDestara.SelectedIndex = -1
        Mod_Comm.gintOnLineStatus = 1
        Try
            objTela.cmdEnviarTara.PerformClick()
        Finally
            Mod_Comm.gintOnLineStatus = 0
            FechaTelas()
        End Try
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))
    End Sub

    ''' <summary>
    ''' Reset of the max/min weight: the choice goes to the device as a function 6 write at
    ''' RMAMI's register, online only.
    ''' </summary>
    <Fact>
    Public Sub Config_ResetPeso_WritesTheChoiceAtRmami()
        Using objDevice As New DispositivoStandIn(30)
            Dim objTela As frmWCC201_Config = Garravel.My.MyProject.Forms.frmWCC201_Config
            objTela.Show()
            objTela.tabWCC201.SelectedTab = objTela.tabTara
            objTela.cmbResetPeso.SelectedIndex = 3
            objTela.cmdEnviarResetPeso.PerformClick()
            Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))

            Mod_Comm.gintOnLineStatus = 1
            objTela.cmdEnviarResetPeso.PerformClick()
            Mod_Comm.gintOnLineStatus = 0
            Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdWCC201ResetPeso, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            ReDim Mod_Comm.gAsyncCmmdSend(0)
            FechaTelas()
            Assert.Contains(" 01 06 " & Hex4(Offset("WCC201_Modbus", "RMAMI")) & " 00 03", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Communication screen: the download it queues writes the configuration into the device, and
    ''' the upload reads it back into WCC201_Config.
    ''' </summary>
    <Fact>
    Public Sub Communication_DownloadThenUploadKeepsTheConfig()
        DefineValor("WCC201_Config", "FLTIN", 40)
        Using objDevice As New DispositivoStandIn(30)
            Mod_Comm.gintOnLineStatus = 1
            Dim objTela As frmWCC201_Dwl_Up = Garravel.My.MyProject.Forms.frmWCC201_Dwl_Up
            objTela.Show()

            objTela.cmdDownload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWCC201, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Assert.Contains(" 01 10 ", objDevice.Registro())

            DefineValor("WCC201_Config", "FLTIN", 0)
            objTela.cmdUpload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWCC201, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Mod_Comm.gintOnLineStatus = 0
            FechaTelas()
        End Using
        Assert.Equal(40.0!, Valor("WCC201_Config", "FLTIN"))
    End Sub

    ''' <summary>
    ''' Download with an empty value (Null Valor) in a writable row: the download completes, the
    ''' register gets 0, and the upload brings the 0 back.
    ''' </summary>
    <Fact>
    Public Sub Communication_DownloadSendsAnEmptyValueAsZero()
        DefineValor("WCC201_Config", "FLTIN", 40)
        Using objDevice As New DispositivoStandIn(30)
            Mod_Comm.gintOnLineStatus = 1
            Dim objTela As frmWCC201_Dwl_Up = Garravel.My.MyProject.Forms.frmWCC201_Dwl_Up
            objTela.Show()
            objTela.cmdDownload.PerformClick()
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))

            gdbTrab.Execute("UPDATE [WCC201_Config] SET Valor = NULL WHERE Mnemonico = 'FLTIN'")
            objTela.cmdDownload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWCC201, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))

            objTela.cmdUpload.PerformClick()
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Mod_Comm.gintOnLineStatus = 0
            FechaTelas()
        End Using
        Assert.Equal(0.0!, Valor("WCC201_Config", "FLTIN"))
    End Sub

    ''' <summary>
    ''' Status: Force on relay 1 (online) writes 4 into LDREL's register of the device.
    ''' </summary>
    <Fact>
    Public Sub Status_ForceRelay1_WritesTheRelayCommand()
        Using objDevice As New DispositivoStandIn(30)
            Dim objTela As frmWCC201_MonitoraStatus = Garravel.My.MyProject.Forms.frmWCC201_MonitoraStatus
            objTela.Show()
            Mod_Comm.gintOnLineStatus = 1
            objTela.cmdForceRele1.PerformClick()
            Mod_Comm.gintOnLineStatus = 0
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            FechaTelas()
            Assert.Contains(" 01 06 " & Hex4(Offset("WCC201_Modbus", "LDREL")) & " 00 04", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Calibration: an operator of Users.mdb logs in, the password frame goes to the device and
    ''' its reply unlocks the calibration; the sensor zero then carries the WCC201 password.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_LoginThenZeroCarriesThePassword()
        Dim objUsers As DAO.Database = NovoOperador()
        Try
            Using objDevice As New DispositivoStandIn(30)
                Dim objTela As frmWCC201_Calibracao = Garravel.My.MyProject.Forms.frmWCC201_Calibracao
                objTela.Show()
                Mod_General.gintSenhaCalibWUC211 = 0
                Mod_Comm.gintOnLineStatus = 1
                objTela.txtUsuario.Text = "operador"
                objTela.txtSenha.Text = "1234"
                objTela.btnLogin.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendSenhaCalibWCC201, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Dim blnLiberada As Boolean = objTela.gbCalibracao.Visible

                objTela.cmdZeroSensor.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendCalibWCC201Zero, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Mod_Comm.gintOnLineStatus = 0
                FechaTelas()
                Assert.True(blnLiberada)
                Assert.Contains(" 01 40 27 0F 01 00 00", objDevice.Registro())
            End Using
        Finally
            RemoveOperador(objUsers)
        End Try
    End Sub

    ''' <summary>
    ''' Chart: a reading adds a row with the gross and net weights and the temperature read into
    ''' WCC201_Modbus to the history file.
    ''' </summary>
    <Fact>
    Public Sub Chart_ReadingAddsAHistoryRow()
        DefineValor("WCC201_Modbus", "PBRU", 1500)
        DefineValor("WCC201_Modbus", "PLIQU", 1200)
        Dim strHistorico As String = NovoHistorico("WCC201")
        Dim objTela As frmWCC201_Chart = Garravel.My.MyProject.Forms.frmWCC201_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWCC201(False)
        FechaTelas()

        Assert.Equal(1500.0!, UltimaLeitura(strHistorico, "WCC201", "PesoBruto"))
        Assert.Equal(1200.0!, UltimaLeitura(strHistorico, "WCC201", "PesoLiquido"))
    End Sub

    ''' <summary>
    ''' Chart: each reading reloads the run, so after two readings every series holds its two
    ''' rows once, and the update reports success.
    ''' </summary>
    <Fact>
    Public Sub Chart_TwoReadingsShowEachRowOnceInEverySeries()
        NovoHistorico("WCC201")
        Dim objTela As frmWCC201_Chart = Garravel.My.MyProject.Forms.frmWCC201_Chart
        Dim blnOk As Boolean = False
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.FunblnUpdateChartWCC201(False)))
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() blnOk = objTela.FunblnUpdateChartWCC201(False)))
        Dim lstPontos As List(Of Integer) = objTela.chartControl.Charts(0).Series.Cast(Of Nevron.Chart.NSeries)().Select(Function(s) s.Values.Count).ToList()
        FechaTelas()
        Assert.True(blnOk)
        Assert.Equal({2, 2, 2}, lstPontos)
    End Sub

    ''' <summary>
    ''' Chart: a picker range of three days and some hours pages by days, three of them.
    ''' </summary>
    <Fact>
    Public Sub Chart_PickerRangeOfDaysAndHoursPagesByDays()
        Dim strHistorico As String = NovoHistorico("WCC201")
        Dim dbHist As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Dim rs As DAO.Recordset = dbHist.OpenRecordset("WCC201_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
        For Each datLinha As Date In {#3/1/2024 9:00:00 AM#, #3/3/2024 2:30:00 PM#}
            rs.AddNew()
            rs.Fields("Sequencia").Value = 1
            rs.Fields("IndexTotal").Value = datLinha.Day
            rs.Fields("Date_Time").Value = datLinha
            rs.Update()
        Next
        rs.Close()
        dbHist.Close()
        Dim intSequenciaAntes As Integer = gstructDadosTrend.sintHistoricoSequencia
        gstructDadosTrend.sintHistoricoSequencia = 1
        Dim objTela As frmWCC201_Chart = Garravel.My.MyProject.Forms.frmWCC201_Chart
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Dim btnResetar As Object = objTela.Controls.Find("ResetAxesButton", True)(0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() btnResetar.PerformClick()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.dtpDataInicial.Value = #2/29/2024#))
            Assert.True(objTela.optDias.Checked)
            Assert.Equal(3D, objTela.nUDDias.Value)
        Finally
            gstructDadosTrend.sintHistoricoSequencia = intSequenciaAntes
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Status: Force on relay 1 (online) without an LDREL row shows the message and leaves no
    ''' empty command in the queue.
    ''' </summary>
    <Fact>
    Public Sub Status_ForceRelay1WithoutLdrelQueuesNothing()
        gdbTrab.Execute("DELETE FROM [WCC201_Modbus] WHERE Mnemonico = 'LDREL'")
        Dim objTela As frmWCC201_MonitoraStatus = Garravel.My.MyProject.Forms.frmWCC201_MonitoraStatus
        objTela.Show()
        Mod_Comm.gintOnLineStatus = 1
        Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(Sub() objTela.cmdForceRele1.PerformClick())
        Mod_Comm.gintOnLineStatus = 0
        FechaTelas()
        Assert.Single(lstCaixas)
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))
    End Sub

End Class
