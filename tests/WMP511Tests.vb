Option Strict Off
Option Explicit On

Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' WMP511 (id 4), against the device stand-in: the screen's configuration, the live reading by
''' frmMain's worker, download and upload, the set point, mode and relay commands and the
''' calibration, each through the online executor as the timer hands them on, and the chart's
''' recording.
''' </summary>
Public Class WMP511Tests

    Public Sub New()
        AbreModelo(4, "WMP511", 1)
        Mod_General.strADLogDBPath = ""
        Mod_Comm.gblnSenhaOk = False
        ' frmMain's online timer, left running by a test that went online, would run the queue itself.
        Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = False
    End Sub

    Private Shared Function Tela() As frmWMP511
        Dim objTela As frmWMP511 = Garravel.My.MyProject.Forms.frmWMP511
        objTela.Show()
        Return objTela
    End Function

    ''' <summary>Writes one of the device's registers (function 6 on the link).</summary>
    Private Shared Sub Escreve(ByVal pintRegistro As Integer, ByVal pintValor As Integer)
        Dim strResposta As String = Nothing
        Assert.True(Mod_Comm.MCO_FunboolEnvRecDado(1, Chr(1) & Chr(6) & Chr(pintRegistro \ 256) & Chr(pintRegistro Mod 256) & Chr(pintValor \ 256) & Chr(pintValor Mod 256), strResposta, 8))
    End Sub

    ''' <summary>Reads one of the device's registers (function 3 on the link).</summary>
    Private Shared Function Le(ByVal pintRegistro As Integer) As Integer
        Dim strResposta As String = Nothing
        Assert.True(Mod_Comm.MCO_FunboolEnvRecDado(1, Chr(1) & Chr(3) & Chr(pintRegistro \ 256) & Chr(pintRegistro Mod 256) & Chr(0) & Chr(1), strResposta, 7))
        Return Asc(Mid(strResposta, 4, 1)) * 256 + Asc(Mid(strResposta, 5, 1))
    End Function

    ''' <summary>
    ''' Config: a value edited on the screen is stored in WMP511_Config and shown again by a new
    ''' screen; the hysteresis of alarm 1 is kept too, like alarm 2's.
    ''' </summary>
    <Fact>
    Public Sub Config_EditedValueIsSavedAndShownAgain()
        Dim objTela As frmWMP511 = Tela()
        Assert.Equal("1000", objTela.txtRotMax.Text)
        objTela.txtRotMax.Text = "1500"
        objTela.txtHistereseAlarme1.Text = "7"
        objTela.Sub_UpdTableWMP511()
        Assert.Equal(1500.0!, Valor("WMP511_Config", "RotMax"))
        Assert.Equal(7.0!, Valor("WMP511_Config", "HistAlarme1"))
        objTela.Close()

        objTela = Tela()
        Assert.Equal("1500", objTela.txtRotMax.Text)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Config: a box left holding text that is no number (pasted in) keeps the stored value, and
    ''' the screen still closes.
    ''' </summary>
    <Fact>
    Public Sub Config_TextThatIsNoNumberIsNotSavedAndTheScreenCloses()
        Dim objTela As frmWMP511 = Tela()
        objTela.txtRotMax.Text = "1500"
        objTela.Sub_UpdTableWMP511()
        objTela.txtRotMax.Text = "15OO"
        objTela.Close()
        Assert.True(objTela.IsDisposed)
        Assert.Equal(1500.0!, Valor("WMP511_Config", "RotMax"))
    End Sub

    ''' <summary>
    ''' Live reading: frmMain's WMP511 worker reads the device into WMP511_Modbus, and on its end
    ''' the screen puts the process value and set point on the gauge and the relay on its lamp.
    ''' </summary>
    <Fact>
    Public Sub LiveReading_WorkerFillsTheGaugeAndLamps()
        Dim objTela As frmWMP511 = Tela()
        Using objDevice As New DispositivoStandIn(4)
            Escreve(0, 321)
            Escreve(2, 450)
            Escreve(3, &H100)
            Escreve(5, 1)
            Mod_Comm.gintOnLineStatus = Mod_Comm.gcstOnlineState Or Mod_Comm.gcstOLUpdateFormConfig
            Dim objWorker As System.ComponentModel.BackgroundWorker = Garravel.My.MyProject.Forms.frmMain.bgwThread_Comm_03_WMP511
            Dim blnFim As Boolean = False
            Dim objFim As System.ComponentModel.RunWorkerCompletedEventHandler = Sub() blnFim = True
            AddHandler objWorker.RunWorkerCompleted, objFim
            objWorker.RunWorkerAsync()
            Assert.True(EsperaAte(Function() blnFim, 10))
            RemoveHandler objWorker.RunWorkerCompleted, objFim
            Mod_Comm.gintOnLineStatus = 0
        End Using

        Assert.Equal(321.0!, Valor("WMP511_Modbus", "PV"))
        Dim objMedidor As GraphicsServer.GSNet.Widgets.Meter = objTela.VbWidgetPVSP.Widget.DeviceList.GetDevice(0)
        Assert.Equal(321.0, CDbl(objMedidor.NeedleList(1).Value))
        Assert.Equal(450.0, CDbl(objMedidor.NeedleList(0).Value))
        Dim objLuz As GraphicsServer.GSNet.Widgets.StopLight = objTela.VbWidgetUp.Widget.DeviceList(0)
        Assert.True(objLuz.BulbList.GetBulb(0).IsActive)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Download and upload, as the program joins them: frmMain's Download (answered Yes) queues the
    ''' command that its timer hands to the online executor, and each configuration register goes to
    ''' the device with function 6; Tools > Online then finds the device at address 1, and its Upload
    ''' reads the device into a new file and opens the screen with the values read.
    ''' </summary>
    <Fact>
    Public Sub DownloadThenUpload_FromTheMenuAndTheOnlineScreen_ReachTheDeviceAndComeBack()
        DefineValor("WMP511_Config", "RotMax", 1234)
        Dim strRotMax As String = " RX 00 00 00 00 00 06 01 06 " & Hex(Offset("WMP511_Config", "RotMax") + &H10000).Substring(1).Insert(2, " ") & " 04 D2"
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        Dim objOnline As frmOnline = Garravel.My.MyProject.Forms.frmOnline
        Using objDevice As New DispositivoStandIn(4)
            Try
                ' Online, the Download menu on, as Sub_GoOnline leaves them (its timer stays off).
                Mod_Comm.gintOnLineStatus = 1
                objMain.sub_AjustaMenuToolBar(objMain.MnuDownload, , True)
                Assert.Single(RespondeCaixas(Sub() objMain.MnuDownload.PerformClick(), "Yes"))
                Assert.Equal(Mod_Comm.gcstAsyncOLSendDownladWMP511, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Mod_Comm.gintOnLineStatus = 0
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                Dim strRegistro As String = objDevice.Registro()
                Assert.Equal(25, strRegistro.Split(CChar(vbLf)).Count(Function(l) l.Contains(" RX 00 00 00 00 00 06 01 06 ")))
                Assert.Contains(strRotMax, strRegistro)

                ' The open file saved, so that the upload asks nothing before it replaces it.
                gobjFileStatus.FileSaved = True
                gobjFileStatus.Modified = False
                objOnline.Show()
                objOnline.optEndereco.Checked = True
                objOnline.nUpDownEndereco.Value = 1
                Assert.Empty(RespondeCaixas(Sub() objOnline.cmdProcurar_Click(objOnline.cmdProcurar, EventArgs.Empty), "OK"))
                objOnline.dgViewScan.CurrentCell = objOnline.dgViewScan.Rows(0).Cells(0)
                Assert.Empty(RespondeCaixas(Sub() objOnline.cmdUpl.PerformClick(), "No"))
                Assert.True(Mod_General.MGE_CheckIsFormOpened("frmWMP511"))
                Assert.Equal("1234", Garravel.My.MyProject.Forms.frmWMP511.txtRotMax.Text)
                Assert.Equal(1234.0!, Valor("WMP511_Config", "RotMax"))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                objMain.sub_GoOffline()
                EsperaAte(Function() Not (objMain.tmrOnLineComm.Enabled Or objMain.bgwThread_Comm_03.IsBusy Or objMain.bgwThread_Comm_03_WMP511.IsBusy), 10)
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                ApoioModelo.FechaTelas()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Set point: Send queues the local set point and the executor writes it at register 2.
    ''' </summary>
    <Fact>
    Public Sub SetPoint_LocalValueIsWrittenThroughTheExecutor()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMP511 = Tela()
        objTela.txtAterarParaSPLocal.Text = "600"
        RodaEvento(objTela, "cmdAlterarSp_Click")
        Assert.Equal(Mod_Comm.gcstAsyncOLSendSPLocal_WMP511, UltimoComando().CommandIndex)
        Using objDevice As New DispositivoStandIn(4)
            ExecutaFila()
            Assert.Equal(600, Le(2))
        End Using
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Manual mode and actuator: each click writes the status word at register 3 with its bit (0
    ''' manual, 4 up).
    ''' </summary>
    <Fact>
    Public Sub ManualAndUp_AreWrittenToTheStatusRegister()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMP511 = Tela()
        Using objDevice As New DispositivoStandIn(4)
            objTela.optManual.Checked = True
            RodaEvento(objTela, "optAutomatico_Click", Nothing, objTela.optManual)
            Assert.Equal(Mod_Comm.gcstAsyncOLSendChangeAutManual, UltimoComando().CommandIndex)
            ExecutaFila()
            Assert.Equal(1, Le(3) And 1)

            objTela.optUp.Checked = True
            RodaEvento(objTela, "optDown_Click", Nothing, objTela.optUp)
            Assert.Equal(Mod_Comm.gcstAsyncOLSendWMP_Reles, UltimoComando().CommandIndex)
            ExecutaFila()
            Assert.Equal(16, Le(3) And 16)
        End Using
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Calibration: the password is written at register 28 and opens the calibration; the AD zero
    ''' button then writes the calibration command at register 29; the serial number goes to its
    ''' register, and Ler reads it back into the box beside it.
    ''' </summary>
    <Fact>
    Public Sub Calibration_PasswordAdZeroAndSerial()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMP511 = Tela()
        Using objDevice As New DispositivoStandIn(4)
            objTela.txtSenha.Text = "1234"
            RodaEvento(objTela, "cmdConfSenha_Click")
            ExecutaFila()
            Assert.Equal(1234, Le(28))
            Assert.True(Mod_Comm.gblnSenhaOk)

            RodaEvento(objTela, "cmdSendZeroAD_Click")
            ExecutaFila()
            Assert.Equal(5 * 256 + 220, Le(29))

            objTela.nUDSerial.Value = 4321
            RodaEvento(objTela, "cmdEnviarSerial_Click")
            ExecutaFila()
            Assert.Equal(4321, Le(Mod_General.gcstOffSetSerialWMP511))

            objTela.txtSerial.Text = ""
            RodaEvento(objTela, "cmdLerSerial_Click")
            ExecutaFila()
            Assert.Equal("4321", objTela.txtSerial.Text)
        End Using
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Calibration: a password above 65535, pressed Confirm online, is queued without raising.
    ''' </summary>
    <Fact>
    Public Sub Calibration_PasswordAbove65535DoesNotRaise()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMP511 = Tela()
        objTela.tabWMP511Config.SelectedTab = objTela.tabCalibracao
        objTela.txtSenha.Text = "70000"
        Assert.Null(Record.Exception(Sub() objTela.cmdConfSenha.PerformClick()))
        Assert.Equal(Mod_Comm.gcstAsyncOLSendSenhaCalibWMP511, UltimoComando().CommandIndex)
        ReDim Mod_Comm.gAsyncCmmdSend(0)
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Calibration: the analog zero changed online with no Zero_pwm row in WMP511_Config warns and
    ''' leaves the command queue as it was, with no empty command for the executor.
    ''' </summary>
    <Fact>
    Public Sub Calibration_ZeroWithoutItsRegister_QueuesNothing()
        gdbTrab.Execute("DELETE FROM WMP511_Config WHERE Mnemonico = 'Zero_pwm'")
        Dim objTela As frmWMP511 = Tela()
        objTela.tabWMP511Config.SelectedTab = objTela.tabCalibracao
        Mod_Comm.gintOnLineStatus = 1
        Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(Sub() objTela.nUDZerosAna.UpButton())
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()
        Assert.Equal({GetStrings(348 + gintLanguage)}, lstCaixas)
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))
    End Sub

    ''' <summary>
    ''' AD log: with a log database chosen, a calibration step asks whether it succeeded and records
    ''' the six AD and PWM values under the serial number in WMP511Log.
    ''' </summary>
    <Fact>
    Public Sub Calibration_AdLogRecordsTheValuesOfTheSerial()
        Dim strLog As String = IO.Path.Combine(PastaNova(), "ADLog.mdb")
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "ADLog.mdb"), strLog)
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMP511 = Tela()
        Using objDevice As New DispositivoStandIn(4)
            objTela.txtSenha.Text = "1234"
            RodaEvento(objTela, "cmdConfSenha_Click")
            ExecutaFila()
            Dim objCampos() As TextBox = {objTela.txtZero_do_AD, objTela.txtSpan_do_AD, objTela.txtZero_do_AD1, objTela.txtSpan_do_AD1, objTela.txtZero_pwm, objTela.txtSpan_pwm}
            For i As Integer = 0 To 5
                objCampos(i).Text = CStr(100 + i)
            Next
            objTela.nUDSerial.Value = 777
            Mod_General.strADLogDBPath = strLog
            RodaEvento(objTela, "cmdSendZeroAD_Click")
            Assert.Contains("Os valores de AD foram registrados com sucesso!", ExecutaFila("Yes"))
        End Using
        Mod_General.strADLogDBPath = ""
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()

        Dim objLog As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strLog)
        Dim rs As DAO.Recordset = objLog.OpenRecordset("SELECT * FROM WMP511Log WHERE Serial = 777", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Assert.False(rs.EOF)
        Assert.Equal(1, CInt(rs.Fields("Aprovado").Value))
        Assert.Equal(100, CInt(rs.Fields("Zero SP AD").Value))
        Assert.Equal(105, CInt(rs.Fields("Span pwm").Value))
        rs.Close()
        objLog.Close()
    End Sub

    ''' <summary>
    ''' Chart: once started, each reading goes into the history file's WMP511_Grafico; after Stop,
    ''' History shows the recorded sequence again on the chart, and the scroll bar spans it.
    ''' </summary>
    <Fact>
    Public Sub Chart_RecordsThenReplaysTheSequence()
        Dim strArquivo As String = NovoHistorico("WMP511")
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmVBChartWMP511 = Garravel.My.MyProject.Forms.frmVBChartWMP511
        objTela.Show()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo
        objTela.chkPV.Checked = True
        Assert.Empty(RodaEvento(objTela, "cmdStart_Click"))
        For Each sngPV As Single In {10, 20, 30}
            DefineValor("WMP511_Modbus", "PV", sngPV)
            Assert.True(objTela.FunblnUpdateChartWMP511(False))
        Next
        Assert.Empty(RodaEvento(objTela, "cmdStop_Click"))
        Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = False
        Mod_Comm.gintOnLineStatus = 0
        Assert.Equal(30.0!, UltimaLeitura(strArquivo, "WMP511", "PV"))

        objTela.VbChartWin1.Chart.RemoveAllSeries()
        Assert.Empty(RodaEvento(objTela, "cmdHistorico_Click"))
        Dim objHistorico As frmHistorico = Garravel.My.MyProject.Forms.frmHistorico
        objHistorico.dgridHistorico.CurrentCell = objHistorico.dgridHistorico.Rows(0).Cells(0)
        Assert.Empty(RespondeCaixas(Sub() objHistorico.cmdOk.PerformClick(), "OK"))
        Dim objPV As GraphicsServer.GSNet.SeriesData.Series = objTela.VbChartWin1.Chart.SeriesDrawingList.Cast(Of GraphicsServer.GSNet.Charting.SeriesDrawing)().Select(Function(d) d.GetSeries()).First(Function(s) s.SeriesName = "PV")
        Assert.Equal({10.0, 20.0, 30.0}, Enumerable.Range(0, 3).Select(Function(i) CDbl(objPV.GetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.YArray, i))))
        Assert.True(objTela.HScrollBar1.Enabled)
        Fecha(objHistorico)
        Fecha(objTela)
    End Sub

    ''' <summary>
    ''' Chart: a window of more points than recorded so far, chosen in Prm while recording, reloads the
    ''' window from the history file; the next reading is still recorded and drawn last.
    ''' </summary>
    <Fact>
    Public Sub Chart_WindowChangedWhileRecordingKeepsTheReadings()
        Dim strArquivo As String = NovoHistorico("WMP511")
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmVBChartWMP511 = Garravel.My.MyProject.Forms.frmVBChartWMP511
        objTela.Show()
        objTela.chkPV.Checked = True
        Assert.Empty(RodaEvento(objTela, "cmdStart_Click"))
        For Each sngPV As Single In {10, 20}
            DefineValor("WMP511_Modbus", "PV", sngPV)
            objTela.FunblnUpdateChartWMP511(False)
        Next
        Assert.Empty(RodaEvento(objTela, "cmdEscUser_Click"))
        Dim objEscala As frmEscalaUsuarioTrend = Garravel.My.MyProject.Forms.frmEscalaUsuarioTrend
        objEscala.txtQtdPontos.Text = "5"
        Assert.Empty(RespondeCaixas(Sub() objEscala.cmdOk.PerformClick(), "OK"))
        DefineValor("WMP511_Modbus", "PV", 30)
        objTela.FunblnUpdateChartWMP511(False)
        Assert.Empty(RodaEvento(objTela, "cmdStop_Click"))
        Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = False
        Mod_Comm.gintOnLineStatus = 0
        Assert.Equal(30.0!, UltimaLeitura(strArquivo, "WMP511", "PV"))
        Dim objPV As GraphicsServer.GSNet.SeriesData.Series = objTela.VbChartWin1.Chart.SeriesDrawingList.Cast(Of GraphicsServer.GSNet.Charting.SeriesDrawing)().Select(Function(d) d.GetSeries()).First(Function(s) s.SeriesName = "PV")
        Assert.Equal({10.0, 20.0, 30.0}, Enumerable.Range(0, 3).Select(Function(i) CDbl(objPV.GetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.YArray, i))))
        Fecha(objEscala)
        Fecha(objTela)
    End Sub

    ''' <summary>
    ''' Chart: the user scale chosen in Prm fixes the Y axis of the next readings; a box dragged on
    ''' the plot zooms the Y axis to it, until Zoom out.
    ''' </summary>
    <Fact>
    Public Sub Chart_UserScaleAndZoomFixTheYAxis()
        NovoHistorico("WMP511")
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmVBChartWMP511 = Garravel.My.MyProject.Forms.frmVBChartWMP511
        objTela.Show()
        objTela.chkPV.Checked = True
        Assert.Empty(RodaEvento(objTela, "cmdStart_Click"))
        For Each sngPV As Single In {10, 50, 30}
            DefineValor("WMP511_Modbus", "PV", sngPV)
            objTela.FunblnUpdateChartWMP511(False)
        Next

        Assert.Empty(RodaEvento(objTela, "cmdEscUser_Click"))
        Dim objEscala As frmEscalaUsuarioTrend = Garravel.My.MyProject.Forms.frmEscalaUsuarioTrend
        objEscala.optEscUser.Checked = True
        objEscala.ndVMinX.Value = 5
        objEscala.ndVMaxX.Value = 100
        Assert.Empty(RespondeCaixas(Sub() objEscala.cmdOk.PerformClick(), "OK"))
        DefineValor("WMP511_Modbus", "PV", 40)
        objTela.FunblnUpdateChartWMP511(False)
        Assert.Equal(5.0, objTela.VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue(), 2)
        Assert.Equal(100.0, objTela.VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue(), 2)

        Dim objGrafico As Control = objTela.VbChartWin1
        Dim objMouse As Action(Of String, Integer, Integer) =
            Sub(pstrEvento, x, y) GetType(Control).GetMethod(pstrEvento, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(objGrafico, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Dim intLargura As Integer = objGrafico.ClientSize.Width, intAltura As Integer = objGrafico.ClientSize.Height
        objMouse("OnMouseDown", intLargura \ 3, intAltura \ 3)
        objMouse("OnMouseMove", intLargura \ 2, intAltura \ 2)
        objMouse("OnMouseUp", intLargura \ 2, intAltura \ 2)
        Assert.Equal(1, Mod_General.gstrucChart.TipoEscala)
        Assert.InRange(CDbl(Mod_General.gstrucChart.EsUsVMinY), 5.0, 100.0)
        Assert.InRange(CDbl(Mod_General.gstrucChart.EsUsVMaxY), CDbl(Mod_General.gstrucChart.EsUsVMinY) + 0.01, 100.0)
        Assert.Equal(CDbl(Mod_General.gstrucChart.EsUsVMaxY), objTela.VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue(), 2)

        Assert.Empty(RodaEvento(objTela, "cmdZoomOut_Click"))
        Assert.Equal(0, Mod_General.gstrucChart.TipoEscala)
        Assert.Equal(60, Mod_General.gstrucChart.PontosJanela)

        Assert.Empty(RodaEvento(objTela, "cmdStop_Click"))
        Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = False
        Mod_Comm.gintOnLineStatus = 0
        Fecha(objEscala)
        Fecha(objTela)
    End Sub

End Class
