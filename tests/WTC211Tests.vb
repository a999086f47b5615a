Option Strict Off
Option Explicit On

Imports Xunit
Imports Garravel

''' <summary>
''' WTC211 (id 31): the Explorer, the five-channel configuration screen with its relay grid, the
''' download and upload through the communication screen, the status screen's relay command, the
''' calibration login and the chart.
''' </summary>
Public Class WTC211Tests

    Public Sub New()
        AbreModelo(31, "WTC211", 1)
    End Sub

    ''' <summary>
    ''' Explorer: the status node of the tree opens the status screen (offline), and choosing it
    ''' saves what was edited on the Config screen the Explorer opened.
    ''' </summary>
    <Fact>
    Public Sub Explorer_StatusNodeOpensTheStatusScreenAndSavesTheConfig()
        Dim objExplorer As frmWTC211_Explorer = Garravel.My.MyProject.Forms.frmWTC211_Explorer
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objExplorer.Show()))
        Garravel.My.MyProject.Forms.frmWTC211_Config.nUpDowIndMax_C3.Value = 250
        Dim blnAberta As Boolean = NoAbreTela(objExplorer, objExplorer.trwWTC211Config, "nVizualizarStatus", "frmWTC211_MonitoraStatus")
        Dim sngSalvo As Single = Valor("WTC211_Config", "IH03")
        FechaTelas()
        Assert.True(blnAberta)
        Assert.Equal(250.0!, sngSalvo)
    End Sub

    ''' <summary>
    ''' Config: a channel's range and the relay grid edited on the screen are saved into
    ''' WTC211_Config (the grid as the bit masks MA11/MA22) and shown again when the screen reloads.
    ''' </summary>
    <Fact>
    Public Sub Config_ChannelAndRelayGridAreSavedAndShownAgain()
        Dim objTela As frmWTC211_Config = Garravel.My.MyProject.Forms.frmWTC211_Config
        objTela.Show()

        objTela.nUpDowIndMax_C3.Value = 250
        objTela.dgViewSaida.Rows(2).Cells(1).Value = GetStrings(90 + gintLanguage)
        Assert.True(objTela.FunBlnSalvarConfigDB_WTC211())
        Assert.Equal(250.0!, Valor("WTC211_Config", "IH03"))
        Assert.Equal(4.0!, Valor("WTC211_Config", "MA11"))

        objTela.nUpDowIndMax_C3.Value = 0
        Assert.True(objTela.FunBlnUpdateControlsWTC211())
        Assert.Equal(250D, objTela.nUpDowIndMax_C3.Value)
        Assert.Equal(GetStrings(90 + gintLanguage), objTela.dgViewSaida.Rows(2).Cells(1).Value)
        Assert.Equal(GetStrings(89 + gintLanguage), objTela.dgViewSaida.Rows(1).Cells(1).Value)
        FechaTelas()
    End Sub

    ''' <summary>
    ''' A stored value outside the range of its control is shown at the nearest limit, and the
    ''' load reports it.
    ''' </summary>
    <Fact>
    Public Sub Config_ValueOutOfRange_IsShownAtTheLimitAndReported()
        DefineValor("WTC211_Config", "TS01", 0)        ' type J
        DefineValor("WTC211_Config", "PD0", 1)
        DefineValor("WTC211_Config", "IH01", 9999)
        Dim objTela As frmWTC211_Config = Garravel.My.MyProject.Forms.frmWTC211_Config
        objTela.Show()

        Assert.False(objTela.FunBlnUpdateControlsWTC211())
        Assert.Equal(objTela.nUpDowIndMax_C1.Maximum, objTela.nUpDowIndMax_C1.Value)
        Assert.Equal(1, objTela.nUpDowIndMax_C1.DecimalPlaces)
        FechaTelas()
    End Sub

    ''' <summary>
    ''' Channel 1 on 0-50 mV at 0.000 (limits ±30), then Termopar B: the scale takes B's range,
    ''' 100 to 1820, with no error.
    ''' </summary>
    <Fact>
    Public Sub Config_TermoparBAfterMilivoltsAt0000_TakesItsRange()
        Dim objTela As frmWTC211_Config = Garravel.My.MyProject.Forms.frmWTC211_Config
        objTela.Show()

        objTela.cmbTipoSensor_C1.SelectedIndex = 9      ' 0-50 mV
        objTela.cmbPontoDecimal_C1.SelectedIndex = 3    ' 0.000
        objTela.cmbTipoSensor_C1.SelectedIndex = 7      ' Termopar B
        Dim decMinimo As Decimal = objTela.nUpDowIndMin_C1.Minimum
        Dim decMaximo As Decimal = objTela.nUpDowIndMin_C1.Maximum
        FechaTelas()
        Assert.Equal(100D, decMinimo)
        Assert.Equal(1820D, decMaximo)
    End Sub

    ''' <summary>
    ''' Channel 1: Termopar J, then Termopar K (fixed scales): the locked indication boxes show K's
    ''' own range, -150 to 1370, not J's values.
    ''' </summary>
    <Fact>
    Public Sub Config_TermoparKAfterJ_ShowsItsOwnScale()
        Dim objTela As frmWTC211_Config = Garravel.My.MyProject.Forms.frmWTC211_Config
        objTela.Show()

        objTela.cmbTipoSensor_C1.SelectedIndex = 0      ' Termopar J
        objTela.cmbTipoSensor_C1.SelectedIndex = 1      ' Termopar K
        Dim decMaximo As Decimal = objTela.nUpDowIndMax_C1.Value
        Dim decMinimo As Decimal = objTela.nUpDowIndMin_C1.Value
        FechaTelas()
        Assert.Equal(1370D, decMaximo)
        Assert.Equal(-150D, decMinimo)
    End Sub

    ''' <summary>
    ''' Config: a channel offset of -1 read from the device (the word 65535 at 0 decimals) is shown
    ''' as -1, not taken for a missing value.
    ''' </summary>
    <Fact>
    Public Sub Config_UploadedOffsetOfMinus1_IsShownAsMinus1()
        DefineValor("WTC211_Modbus", "PD0", 0)
        DefineValor("WTC211_Modbus", "OF01", 65535)
        Assert.True(Mod_WTC211.Mod_Funbool_UpdateUploadWTC211(0))
        Dim objTela As frmWTC211_Config = Garravel.My.MyProject.Forms.frmWTC211_Config
        objTela.Show()

        objTela.FunBlnUpdateControlsWTC211()
        Dim decOffset As Decimal = objTela.nUpDowOffSet_C1.Value
        FechaTelas()
        Assert.Equal(-1D, decOffset)
    End Sub

    ''' <summary>
    ''' Config: a negative offset at 0.000 (-1.235 on 0-50 mV) is saved and shown again with all
    ''' its digits.
    ''' </summary>
    <Fact>
    Public Sub Config_NegativeOffsetAt0000_IsSavedAndShownAgain()
        Dim objTela As frmWTC211_Config = Garravel.My.MyProject.Forms.frmWTC211_Config
        objTela.Show()

        objTela.cmbTipoSensor_C1.SelectedIndex = 9      ' 0-50 mV
        objTela.cmbPontoDecimal_C1.SelectedIndex = 3    ' 0.000
        objTela.nUpDowOffSet_C1.Value = -1.235D
        Assert.True(objTela.FunBlnSalvarConfigDB_WTC211())
        objTela.nUpDowOffSet_C1.Value = 0
        objTela.FunBlnUpdateControlsWTC211()
        Dim decOffset As Decimal = objTela.nUpDowOffSet_C1.Value
        FechaTelas()
        Assert.Equal(-1.235D, decOffset)
    End Sub

    ''' <summary>
    ''' Communication screen: the download it queues writes the configuration into the device, and
    ''' the upload reads it back into WTC211_Config.
    ''' </summary>
    <Fact>
    Public Sub Communication_DownloadThenUploadKeepsTheConfig()
        DefineValor("WTC211_Config", "IH01", 250)
        Using objDevice As New DispositivoStandIn(31)
            Mod_Comm.gintOnLineStatus = 1
            Dim objTela As frmWTC211_Dwl_Up = Garravel.My.MyProject.Forms.frmWTC211_Dwl_Up
            objTela.Show()

            objTela.cmdDownload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWTC211, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Assert.Contains(" 01 10 00 00 ", objDevice.Registro())

            DefineValor("WTC211_Config", "IH01", 0)
            objTela.cmdUpload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWTC211, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Mod_Comm.gintOnLineStatus = 0
            FechaTelas()
        End Using
        Assert.Equal(250.0!, Valor("WTC211_Config", "IH01"))
    End Sub

    ''' <summary>
    ''' Download: each channel's scaled settings go out multiplied by 10 ^ its own decimal point
    ''' (PD0..PD4).
    ''' </summary>
    <Fact>
    Public Sub Download_ScalesEachChannelByItsOwnDecimalPoint()
        DefineValor("WTC211_Config", "PD0", 0)
        DefineValor("WTC211_Config", "PD2", 1)
        DefineValor("WTC211_Config", "IH01", 25)
        DefineValor("WTC211_Config", "IH03", 25.5)
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "2.1.0"
        Dim objDispositivo As New DispositivoTeste()
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Assert.True(Mod_WTC211.FunBln_DownConfigWTC211())))
        Finally
            objDispositivo.Para()
        End Try

        Assert.Equal(25, PalavraEscrita(objDispositivo, Offset("WTC211_Config", "IH01")))
        Assert.Equal(255, PalavraEscrita(objDispositivo, Offset("WTC211_Config", "IH03")))
    End Sub

    ''' <summary>
    ''' Upload: each channel's settings are divided by 10 ^ its own decimal point (PD0..PD4), as the
    ''' download multiplies them.
    ''' </summary>
    <Fact>
    Public Sub Upload_ScalesEachChannelByItsOwnDecimalPoint()
        DefineValor("WTC211_Modbus", "PD0", 0)
        DefineValor("WTC211_Modbus", "PD2", 1)
        DefineValor("WTC211_Modbus", "IH01", 25)
        DefineValor("WTC211_Modbus", "IH03", 255)
        Assert.True(Mod_WTC211.Mod_Funbool_UpdateUploadWTC211(0))

        Assert.Equal(25.0!, Valor("WTC211_Config", "IH01"))
        Assert.Equal(25.5!, Valor("WTC211_Config", "IH03"))
    End Sub

    ''' <summary>
    ''' Upload then download: a negative setting read at 0.000 (channel 1 offset -1.235, the word
    ''' 64301) goes back to the device as the same word.
    ''' </summary>
    <Fact>
    Public Sub UploadThenDownload_NegativeValueAt3Decimals_KeepsTheWord()
        DefineValor("WTC211_Modbus", "OF01", 64301)
        DefineValor("WTC211_Modbus", "PD0", 3)
        Assert.True(Mod_WTC211.Mod_Funbool_UpdateUploadWTC211(3))
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "2.1.0"
        Dim objDispositivo As New DispositivoTeste()
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Assert.True(Mod_WTC211.FunBln_DownConfigWTC211())))
        Finally
            objDispositivo.Para()
        End Try

        Assert.Equal(64301, PalavraEscrita(objDispositivo, Offset("WTC211_Config", "OF01")))
    End Sub

    ''' <summary>
    ''' Status: Force on relay 1 (online) writes the relay command into SRRL's register of the
    ''' device.
    ''' </summary>
    <Fact>
    Public Sub Status_ForceRelay1_WritesTheRelayCommand()
        Using objDevice As New DispositivoStandIn(31)
            Dim objTela As frmWTC211_MonitoraStatus = Garravel.My.MyProject.Forms.frmWTC211_MonitoraStatus
            objTela.Show()
            Mod_Comm.gintOnLineStatus = 1
            objTela.cmdForceRele1.PerformClick()
            Mod_Comm.gintOnLineStatus = 0
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            FechaTelas()
            Assert.Contains(" 01 06 " & Hex4(Offset("WTC211_Modbus", "SRRL")) & " ", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Calibration: an operator of Users.mdb logs in, the password frame goes to the device and
    ''' its reply unlocks the calibration steps; a zero step then carries that password.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_LoginUnlocksTheCalibration()
        Dim objUsers As DAO.Database = NovoOperador()
        Try
            Using objDevice As New DispositivoStandIn(31)
                Dim objTela As frmWTC211_Calibracao = Garravel.My.MyProject.Forms.frmWTC211_Calibracao
                objTela.Show()
                Mod_Comm.gintOnLineStatus = 1
                objTela.txtUsuario.Text = "operador"
                objTela.txtSenha.Text = "1234"
                objTela.btnLogin.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendSenhaCalibWTC211, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Dim blnLiberada As Boolean = objTela.gbCalibracao.Visible

                objTela.cmdZeroC0.PerformClick()
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Mod_Comm.gintOnLineStatus = 0
                FechaTelas()
                Assert.True(blnLiberada)
                Assert.Contains(" 01 40 27 0F 01 ", objDevice.Registro())
            End Using
        Finally
            RemoveOperador(objUsers)
        End Try
    End Sub

    ''' <summary>
    ''' Chart: a reading adds a row with the five channels and the temperature read into
    ''' WTC211_Modbus to the history file.
    ''' </summary>
    <Fact>
    Public Sub Chart_ReadingAddsAHistoryRow()
        DefineValor("WTC211_Modbus", "EAI2", 125)
        DefineValor("WTC211_Modbus", "TAMB", 24)
        Dim strHistorico As String = NovoHistorico("WTC211")
        Dim objTela As frmWTC211_Chart = Garravel.My.MyProject.Forms.frmWTC211_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWTC211(False)
        FechaTelas()

        Assert.Equal(125.0!, UltimaLeitura(strHistorico, "WTC211", "EAI2"))
        Assert.Equal(24.0!, UltimaLeitura(strHistorico, "WTC211", "TAMB"))
    End Sub

    ''' <summary>
    ''' Status: Force on relay 1 (online) with no SRRL row in WTC211_Modbus warns and leaves the
    ''' command queue as it was, with no empty command for the executor.
    ''' </summary>
    <Fact>
    Public Sub Status_ForceRelayWithoutItsRegister_QueuesNothing()
        gdbTrab.Execute("DELETE FROM WTC211_Modbus WHERE Mnemonico = 'SRRL'")
        Dim objTela As frmWTC211_MonitoraStatus = Garravel.My.MyProject.Forms.frmWTC211_MonitoraStatus
        objTela.Show()
        Mod_Comm.gintOnLineStatus = 1
        Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(Sub() objTela.cmdForceRele1.PerformClick())
        Mod_Comm.gintOnLineStatus = 0
        FechaTelas()
        Assert.Equal({GetStrings(233 + gintLanguage)}, lstCaixas)
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))
    End Sub

    ''' <summary>
    ''' Chart: scales hidden then shown again put channel 2 back on its own axis only, so channel 0's
    ''' axis spans channel 0's readings alone.
    ''' </summary>
    <Fact>
    Public Sub Chart_ScalesShownAgain_KeepChannel0AloneOnItsAxis()
        DefineValor("WTC211_Modbus", "EAI0", 10)
        DefineValor("WTC211_Modbus", "EAI2", 125)
        NovoHistorico("WTC211")
        Dim objTela As frmWTC211_Chart = Garravel.My.MyProject.Forms.frmWTC211_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWTC211(False)
        objTela.chkShowScale.Checked = False
        objTela.chkShowScale.Checked = True
        Dim dblMaximo As Double = objTela.chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY).SeriesRange.End
        FechaTelas()
        Assert.Equal(10.0, dblMaximo)
    End Sub

    ''' <summary>
    ''' Chart: dates two days apart select the days unit; Hours chosen then enables the hours field
    ''' only.
    ''' </summary>
    <Fact>
    Public Sub Chart_WindowOfDaysSelectsDays_ThenHoursEnablesItsOwnField()
        NovoHistorico("WTC211")
        Dim objTela As frmWTC211_Chart = Garravel.My.MyProject.Forms.frmWTC211_Chart
        objTela.Show()
        ProgramaTeste.FechaCaixas(Sub() objTela.dtpDataInicial.Value = objTela.dtpDataFinal.Value.AddDays(-2))
        Dim blnDias As Boolean = objTela.optDias.Checked
        ProgramaTeste.FechaCaixas(Sub() objTela.optHoras.PerformClick())
        Dim blnCampoHoras As Boolean = objTela.nUDHoras.Enabled
        Dim blnCampoDias As Boolean = objTela.nUDDias.Enabled
        FechaTelas()
        Assert.True(blnDias)
        Assert.True(blnCampoHoras)
        Assert.False(blnCampoDias)
    End Sub

End Class
