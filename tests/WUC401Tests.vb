Option Strict Off
Option Explicit On

Imports Xunit
Imports Garravel

''' <summary>
''' WUC401 (ids 12 to 15, tables WUC401_*): the configuration screen, the upload and download of
''' Mod_WUC401, the status screen, the multimeter, the calibration screen through the online
''' executor and the chart.
''' </summary>
Public Class WUC401Tests

    Public Sub New()
        AbreModelo(13, "WUC401", 2)
    End Sub

    ''' <summary>
    ''' Explorer: it opens the configuration; offline, its tree opens the multimeter and the status
    ''' screen.
    ''' </summary>
    <Fact>
    Public Sub Explorer_TreeOpensTheScreens()
        Dim objTela As frmWUC401_Explorer = Garravel.My.MyProject.Forms.frmWUC401_Explorer
        objTela.Show()
        Assert.True(MGE_CheckIsFormOpened("frmWUC401_Config"))
        objTela.trwWUC401Config.SelectedNode = objTela.trwWUC401Config.Nodes.Find("nMultimetro", True)(0)
        Assert.True(MGE_CheckIsFormOpened("frmWUC401_MonitPot"))
        objTela.trwWUC401Config.SelectedNode = objTela.trwWUC401Config.Nodes.Find("nVizualizarStatus", True)(0)
        Assert.True(MGE_CheckIsFormOpened("frmWUC401_MonitoraStatus"))
        For Each strTela As String In New String() {"frmWUC401_MonitPot", "frmWUC401_MonitoraStatus", "frmWUC401_Config"}
            System.Windows.Forms.Application.OpenForms(strTela).Close()
        Next
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Config: the stored scale is shown, an edited one is saved into WUC401_Config (negative values
    ''' as their 16-bit word) and shown again when the screen reloads.
    ''' </summary>
    <Fact>
    Public Sub Config_EditedScaleIsSavedAndShownAgain()
        DefineValor("WUC401_Config", "TS01", 13)   ' 0-10 V: the scale can be changed
        DefineValor("WUC401_Config", "IH01", 750)
        Dim objTela As frmWUC401_Config = Garravel.My.MyProject.Forms.frmWUC401_Config
        objTela.Show()
        Assert.Equal(13, objTela.cmbTipoSensor.SelectedIndex)
        Assert.Equal(750D, objTela.nUpDowIndMax.Value)

        objTela.nUpDowIndMax.Value = 500
        objTela.nUpDowIndMin.Value = -20
        Assert.True(objTela.FunBlnSalvarConfigDB_WUC401())
        Assert.Equal(500.0!, Valor("WUC401_Config", "IH01"))
        Assert.Equal(65516.0!, Valor("WUC401_Config", "IL01"))

        objTela.nUpDowIndMax.Value = 0
        objTela.FunBlnUpdateControlsWUC401()
        Assert.Equal(500D, objTela.nUpDowIndMax.Value)
        Assert.Equal(-20D, objTela.nUpDowIndMin.Value)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Config: the retransmission outputs are packed into TR01 (S1 in the low nibble, S2 in the next)
    ''' with their limits, and unpacked again on reload.
    ''' </summary>
    <Fact>
    Public Sub Config_RetransmissionOutputsRoundTripThroughTr01()
        Dim objTela As frmWUC401_Config = Garravel.My.MyProject.Forms.frmWUC401_Config
        objTela.Show()
        objTela.cmbTRFaixaS1.SelectedIndex = 1
        objTela.cmbTRReferenciaS1.SelectedIndex = 1
        objTela.cmbTRFaixaS2.SelectedIndex = 1
        objTela.cmbTRReferenciaS2.SelectedIndex = 0
        objTela.nUpDwnLLowS2.Value = -5
        Assert.True(objTela.FunblnSaveDBCtrlRetrans())
        Assert.Equal(35.0!, Valor("WUC401_Config", "TR01"))
        Assert.Equal(65531.0!, Valor("WUC401_Config", "RL02"))

        objTela.cmbTRFaixaS1.SelectedIndex = 0
        objTela.cmbTRReferenciaS1.SelectedIndex = 0
        objTela.cmbTRFaixaS2.SelectedIndex = 0
        objTela.nUpDwnLLowS2.Value = 0
        objTela.SubUpdateCtrlRetrans()
        Assert.Equal(1, objTela.cmbTRFaixaS1.SelectedIndex)
        Assert.Equal(1, objTela.cmbTRReferenciaS1.SelectedIndex)
        Assert.Equal(1, objTela.cmbTRFaixaS2.SelectedIndex)
        Assert.Equal(0, objTela.cmbTRReferenciaS2.SelectedIndex)
        Assert.Equal(-5D, objTela.nUpDwnLLowS2.Value)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Config (ids 12 and 15): 4-20 mA at 0.000, then Termopar B, then 4-20 mA at 0.000 again, chosen
    ''' in the combos, throw nothing and show each sensor's Equip_Detail range.
    ''' </summary>
    <Theory>
    <InlineData(12)>
    <InlineData(15)>
    Public Sub Config_DecimalPointThenTermoparB_ShowsEachSensorsRange(ByVal pintId As Integer)
        AbreModelo(pintId, "WUC401", 2)
        Dim objTela As frmWUC401_Config = Garravel.My.MyProject.Forms.frmWUC401_Config
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                objTela.Show()
                objTela.cmbTipoSensor.SelectedIndex = 10
                objTela.cmbPontoDecimal.SelectedIndex = 3
                objTela.cmbTipoSensor.SelectedIndex = 7
                Assert.Equal(New Decimal() {1820D, 100D, 1820D, 100D}, New Decimal() {objTela.nUpDowOffSet.Maximum, objTela.nUpDowOffSet.Minimum, objTela.nUpDowIndMax.Value, objTela.nUpDowIndMin.Value})
                objTela.cmbTipoSensor.SelectedIndex = 10
                objTela.cmbPontoDecimal.SelectedIndex = 3
                Assert.Equal(New Decimal() {30D, -30D, 30D, -30D}, New Decimal() {objTela.nUpDowOffSet.Maximum, objTela.nUpDowOffSet.Minimum, objTela.nUpDowIndMax.Maximum, objTela.nUpDowIndMax.Minimum})
            End Sub))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Communication screen: Download queues the command that frmMain's timer hands to the online
    ''' executor, and each writable setting goes to the device as a function 6 write at its register,
    ''' scaled by 10 ^ PD01 where it has a decimal point, the retransmission limits unscaled, the relay
    ''' R101 not at all; Upload, queued the same way, reads the device back into WUC401_Config, where
    ''' the Config screen reads it, divided by 10 ^ PD01 again.
    ''' </summary>
    <Fact>
    Public Sub DwlUp_DownloadThenUpload_ReachTheDeviceAndComeBack()
        DefineValor("WUC401_Config", "PD01", 1)
        DefineValor("WUC401_Config", "IH01", 100.5)
        DefineValor("WUC401_Config", "RM01", 800)
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.0.0"
        Dim strRegistro As String
        Dim objTela As frmWUC401_Dwl_Up = Garravel.My.MyProject.Forms.frmWUC401_Dwl_Up
        Using objDevice As New DispositivoStandIn(13)
            Mod_Comm.gintOnLineStatus = 1
            Try
                objTela.Show()
                objTela.cmdDownload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWUC401, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                strRegistro = objDevice.Registro()

                DefineValor("WUC401_Config", "IH01", 0)
                DefineValor("WUC401_Config", "RM01", 0)
                objTela.cmdUpload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWUC401, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                objTela.Close()
            End Try
        End Using

        Assert.Contains(Escrita(Offset("WUC401_Config", "IH01"), 1005), strRegistro)
        Assert.Contains(Escrita(Offset("WUC401_Config", "RM01"), 800), strRegistro)
        Assert.DoesNotContain(Escrita(Offset("WUC401_Config", "R101"), -1), strRegistro)
        Assert.Equal(100.5!, Valor("WUC401_Config", "IH01"))
        Assert.Equal(800.0!, Valor("WUC401_Config", "RM01"))
    End Sub

    ''' <summary>
    ''' Communication screen: the largest positive setting, 3276.7 at one decimal place (the word
    ''' 32767), is read back by the upload as 3276.7, not as a negative value.
    ''' </summary>
    <Fact>
    Public Sub DwlUp_UploadKeepsTheLargestPositiveWord()
        DefineValor("WUC401_Config", "PD01", 1)
        DefineValor("WUC401_Config", "IH01", 3276.7)
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.0.0"
        Dim objTela As frmWUC401_Dwl_Up = Garravel.My.MyProject.Forms.frmWUC401_Dwl_Up
        Using objDevice As New DispositivoStandIn(13)
            Mod_Comm.gintOnLineStatus = 1
            Try
                objTela.Show()
                objTela.cmdDownload.PerformClick()
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Assert.Contains(Escrita(Offset("WUC401_Config", "IH01"), 32767), objDevice.Registro())

                DefineValor("WUC401_Config", "IH01", 0)
                objTela.cmdUpload.PerformClick()
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                objTela.Close()
            End Try
        End Using
        Assert.Equal(3276.7!, Valor("WUC401_Config", "IH01"))
    End Sub

    ''' <summary>
    ''' Status: the alarm and relay indicators follow MSA1 and SR01; Set relay queues a function 6
    ''' write of 2 at R101's register, online only.
    ''' </summary>
    <Fact>
    Public Sub Status_IndicatorsAndSetRelay()
        DefineValor("WUC401_Modbus", "MSA1", 2)
        DefineValor("WUC401_Modbus", "SR01", 1)
        Dim objTela As frmWUC401_MonitoraStatus = Garravel.My.MyProject.Forms.frmWUC401_MonitoraStatus
        objTela.Show()
        Assert.True(objTela.funblnWUC401_UpdateStatusALarm())
        Assert.Equal("Desativado", objTela.lblStatusAlarme1.Text)
        Assert.Equal("Ativado", objTela.lblStatusAlarme2.Text)
        Assert.Equal("Set", objTela.lblSetReset.Text)

        objTela.cmdSetRele.PerformClick()
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))
        Mod_Comm.gintOnLineStatus = 1
        objTela.cmdSetRele.PerformClick()
        Dim intR101 As Integer = Offset("WUC401_Modbus", "R101")
        Assert.Equal(Chr(1) & Chr(6) & Chr(intR101 \ 256) & Chr(intR101 Mod 256) & Chr(0) & Chr(2), UltimoComando().Buffer)
        Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdSetResetWUC401, UltimoComando().CommandIndex)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Multimeter: the current and voltage needles show EAI3 and EAI2; the scale dialog sets the
    ''' gauge limits.
    ''' </summary>
    <Fact>
    Public Sub Multimeter_NeedlesAndScale()
        DefineValor("WUC401_Modbus", "EAI3", 2.5)
        DefineValor("WUC401_Modbus", "EAI2", 220)
        Dim objTela As frmWUC401_MonitPot = Garravel.My.MyProject.Forms.frmWUC401_MonitPot
        objTela.Show()
        Assert.True(objTela.FunBlnWUC401_Meter())
        Assert.Equal(2.5, CDbl(Medidor(objTela.VbWidgetIac).NeedleList(0).Value), 3)
        Assert.Equal(220.0, CDbl(Medidor(objTela.VbWidgetVac).NeedleList(0).Value), 3)

        Dim objEscala As frmWUC401_AjustEscalaMeter = Garravel.My.MyProject.Forms.frmWUC401_AjustEscalaMeter
        objEscala.Show()
        objEscala.nUDTensaoMax.Value = 300
        objEscala.cmdAtualizar.PerformClick()
        Assert.Equal(300.0, Medidor(objTela.VbWidgetVac).ScaleValueMax, 3)
        objEscala.Close()
        objTela.Close()
    End Sub

    Private Shared Function Medidor(ByVal objWidget As GraphicsServer.GSNet.Widgets.VBWidgetWin) As GraphicsServer.GSNet.Widgets.Meter
        Return CType(objWidget.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter)
    End Function

    ''' <summary>
    ''' Calibration: an operator logs in and the password frame goes to the device; a refusal (C0h)
    ''' keeps the steps locked, an answer unlocks them; the PT100 zero at -190 °C then shows the value
    ''' and the converter count the device answers in both boxes of its group.
    ''' </summary>
    <Fact>
    Public Sub Calibration_LoginThenPt100Zero_ShowsTheDeviceAnswer()
        Dim objUsers As DAO.Database = NovoOperador()
        Dim objTela As frmWUC401_Calibracao = Garravel.My.MyProject.Forms.frmWUC401_Calibracao
        Try
            objTela.Show()
            Mod_Comm.gintOnLineStatus = 1
            objTela.txtUsuario.Text = "operador"
            objTela.txtSenha.Text = "1234"
            objTela.btnLogin.PerformClick()
            Dim objSenha As Mod_Comm.gtypOnLineAsyncStructure = UltimoComando()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendSenhaCalibWUC401, objSenha.CommandIndex)

            Dim objDispositivo As New DispositivoResposta(Function(p) New Byte() {p(0), &HC0, 0, 0, 0, 0, 0, 0, 0})
            Try
                ProgramaTeste.Executa(objSenha.CommandIndex, objSenha.Buffer)
            Finally
                objDispositivo.Para()
            End Try
            Assert.False(objTela.gbCalibracao.Visible)

            objDispositivo = New DispositivoResposta(Function(p) DispositivoResposta.Calibracao(p, 0, 0))
            Try
                ProgramaTeste.Executa(objSenha.CommandIndex, objSenha.Buffer)
            Finally
                objDispositivo.Para()
            End Try
            Assert.True(objTela.gbCalibracao.Visible)

            objTela.tabCalibracao.SelectedTab = objTela.tabGeral
            objTela.cmdZeroPT100_C1.PerformClick()
            Dim objZero As Mod_Comm.gtypOnLineAsyncStructure = UltimoComando()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendCalibWUC401ZeroPT100_C1, objZero.CommandIndex)
            objDispositivo = New DispositivoResposta(Function(p) DispositivoResposta.Calibracao(p, 498, 2870))
            Try
                ProgramaTeste.Executa(objZero.CommandIndex, objZero.Buffer)
            Finally
                objDispositivo.Para()
            End Try
            Assert.Equal((498 / 100).ToString(), objTela.txtZeroPT100_75mA.Text)
            Assert.Equal("2870", objTela.txtZeroPT100AD_75mA.Text)
            Assert.Equal(Mod_General.DefColorOK, objTela.txtZeroPT100AD_75mA.BackColor)
        Finally
            Mod_Comm.gintOnLineStatus = 0
            objTela.Close()
            RemoveOperador(objUsers)
        End Try
    End Sub

    ''' <summary>
    ''' Calibration on firmware 2.0: a login pressed twice, whose second password frame the device
    ''' refuses, leaves calibration locked and bit 8 clear; after a login that both frames pass, the
    ''' zero step accepts 100 on the 35 mV channel (limit 135 from firmware 1.2 on) and Save queues
    ''' the eight-byte frame, three null bytes after the command 20.
    ''' </summary>
    <Fact>
    Public Sub Calibration_Firmware2_LoginZeroAndSave()
        Dim objUsers As DAO.Database = NovoOperador()
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "2.0.0"
        Dim objTela As frmWUC401_Calibracao = Garravel.My.MyProject.Forms.frmWUC401_Calibracao
        Try
            objTela.Show()
            Mod_Comm.gintOnLineStatus = 1
            objTela.txtUsuario.Text = "operador"
            objTela.txtSenha.Text = "1234"
            objTela.btnLogin.PerformClick()
            objTela.btnLogin.PerformClick()
            Dim objSenha As Mod_Comm.gtypOnLineAsyncStructure = UltimoComando()
            Dim intPedidos As Integer = 0
            Dim objDispositivo As New DispositivoResposta(
                Function(p)
                    intPedidos += 1
                    If intPedidos = 1 Then Return DispositivoResposta.Calibracao(p, 0, 0)
                    Return New Byte() {p(0), &HC0, 0, 0, 0, 0, 0, 0, 0}
                End Function)
            Try
                ProgramaTeste.Executa(objSenha.CommandIndex, objSenha.Buffer)
            Finally
                objDispositivo.Para()
            End Try
            Assert.False(objTela.gbCalibracao.Visible)
            Assert.Equal(0, Mod_Comm.gintOnLineStatus And Mod_Comm.gcstOLCalibration)

            objDispositivo = New DispositivoResposta(Function(p) DispositivoResposta.Calibracao(p, 0, 0))
            Try
                ProgramaTeste.Executa(objSenha.CommandIndex, objSenha.Buffer)
            Finally
                objDispositivo.Para()
            End Try
            Assert.True(objTela.gbCalibracao.Visible)

            objTela.tabCalibracao.SelectedTab = objTela.tabGeral
            objTela.cmdZero.PerformClick()
            Dim objZero As Mod_Comm.gtypOnLineAsyncStructure = UltimoComando()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendCalibWUC401Zero, objZero.CommandIndex)
            objDispositivo = New DispositivoResposta(Function(p) DispositivoResposta.Calibracao(p, 0, 100))
            Try
                ProgramaTeste.Executa(objZero.CommandIndex, objZero.Buffer)
            Finally
                objDispositivo.Para()
            End Try
            Assert.Equal("100", objTela.txtZero35mV.Text)
            Assert.Equal(Mod_General.DefColorOK, objTela.txtZero35mV.BackColor)

            objTela.cmdSalvar.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendCalibWUC401Salvar, UltimoComando().CommandIndex)
            Assert.Equal(Chr(Mod_Comm.gbytID) & "@" & Chr(Mod_General.gintSenhaCalibWUC401 \ 256) & Chr(Mod_General.gintSenhaCalibWUC401 Mod 256) & Chr(20) & Chr(0) & Chr(0) & Chr(0), UltimoComando().Buffer)
        Finally
            Mod_Comm.gintOnLineStatus = 0
            Mod_Comm.gtypCmdLook.strFirmwareVersion = Nothing
            ReDim Mod_Comm.gAsyncCmmdSend(0)
            objTela.Close()
            RemoveOperador(objUsers)
        End Try
    End Sub

    ''' <summary>
    ''' Chart: a reading adds a row to the history file with EAI1 to EAI7 and TAMB.
    ''' </summary>
    <Fact>
    Public Sub Chart_ReadingAddsAHistoryRow()
        DefineValor("WUC401_Modbus", "EAI1", 25)
        DefineValor("WUC401_Modbus", "EAI2", 220)
        DefineValor("WUC401_Modbus", "TAMB", 31)
        Dim strArquivo As String = NovoHistorico("WUC401")

        Dim objTela As frmWUC401_Chart = Garravel.My.MyProject.Forms.frmWUC401_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWUC401(False)
        objTela.Close()

        Dim objHistorico As DAO.Database = New DAO.DBEngine().OpenDatabase(strArquivo)
        Try
            Dim rs As DAO.Recordset = objHistorico.OpenRecordset("SELECT * FROM [WUC401_Grafico]")
            Assert.False(rs.EOF)
            Assert.Equal(25.0, CDbl(rs.Fields("EAI1").Value), 3)
            Assert.Equal(220.0, CDbl(rs.Fields("EAI2").Value), 3)
            Assert.Equal(31.0, CDbl(rs.Fields("TAMB").Value), 3)
            Assert.Equal(13, CInt(rs.Fields("Tipo_Equip").Value))
            rs.Close()
        Finally
            objHistorico.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Chart: with scrolling on, moving the scroll bar fills the value boxes from the newest row of
    ''' the page, also on a day of month up to 12 under the day-first regional setting.
    ''' </summary>
    <Fact>
    Public Sub Chart_ScrollShowsTheNewestRowOfThePage()
        Dim strArquivo As String = NovoHistorico("WUC401")
        Dim objHistorico As DAO.Database = New DAO.DBEngine().OpenDatabase(strArquivo)
        objHistorico.Execute("INSERT INTO [WUC401_Grafico] ([Index], IndexTotal, Date_Time, EAI1) VALUES (1, 1, #03/05/2026 10:00:00#, 11)")
        objHistorico.Execute("INSERT INTO [WUC401_Grafico] ([Index], IndexTotal, Date_Time, EAI1) VALUES (2, 2, #03/05/2026 10:00:10#, 42)")
        objHistorico.Close()

        Dim objTela As frmWUC401_Chart = Garravel.My.MyProject.Forms.frmWUC401_Chart
        Try
            objTela.Show()
            objTela.chkScroll.Checked = True
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.ChartControl.Charts(0).Axis(Global.Nevron.Chart.StandardAxis.Bottom).ScrollBar.Value = 1))
            Assert.Equal("42", objTela.txtUniversal.Text)
        Finally
            objTela.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Config: with TR01 holding output 1 at 4-20 mA, reference 0, and output 2 at code 1, choosing
    ''' 0-20 mA for output 1 marks the file as changed.
    ''' </summary>
    <Fact>
    Public Sub Config_Output1RangeChangeMarksTheFileWithOutput2Set()
        DefineValor("WUC401_Config", "TR01", 18)
        Dim objTela As frmWUC401_Config = Garravel.My.MyProject.Forms.frmWUC401_Config
        Try
            objTela.Show()
            Assert.Equal(1, objTela.cmbTRFaixaS1.SelectedIndex)
            gobjFileStatus.FileOpened = True
            Garravel.My.MyProject.Forms.frmMain.Sub_IndicarMudanca(False)
            objTela.tabWUC401.SelectedTab = objTela.tabRetrans
            objTela.Activate()
            objTela.cmbTRFaixaS1.Focus()
            Assert.True(objTela.cmbTRFaixaS1.Focused)
            objTela.cmbTRFaixaS1.SelectedIndex = 0
            Assert.True(gobjFileStatus.Modified)
        Finally
            objTela.Close()
        End Try
    End Sub

End Class
