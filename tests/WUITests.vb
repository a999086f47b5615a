Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' WUI101, WUI211 and WUI301 through the program's own screens, modules and online
''' executor, in the program as it starts (ProgramaTeste), with the model chosen as frmSelecEquip
''' leaves it and the device stand-in on the network link.
''' </summary>
Public Class WUITests

    ''' <summary>
    ''' WUI101 Explorer: the tree's status node opens the status screen (offline).
    ''' </summary>
    <Fact>
    Public Sub Explorer_WUI101_StatusNodeOpensTheStatusScreen()
        Modelo(22, "WUI101")
        Dim blnAberta As Boolean = False
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI101_Explorer = Garravel.My.MyProject.Forms.frmWUI101_Explorer
                objTela.Show()
                objTela.trwWUI101Config.SelectedNode = objTela.trwWUI101Config.Nodes.Find("nVizualizarStatus", True)(0)
                blnAberta = Mod_General.MGE_CheckIsFormOpened("frmWUI101_MonitoraStatus")
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.True(blnAberta)
    End Sub

    ''' <summary>
    ''' WUI101 download to a device with firmware below 1.2.25: the alarm types 4 to 6, which it lacks
    ''' too, fall back to 0 in the configuration before it goes out.
    ''' </summary>
    <Fact>
    Public Sub Download_WUI101_FirmwareBelow1225TakesAlarmTypes4To6BackTo0()
        Modelo(22, "WUI101")
        DefineValor("WUI101_Config", "TPAL1", 5)
        Dim blnEnviado As Boolean = False
        Using objDevice As New DispositivoStandIn(22)
            Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.2.0"
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() blnEnviado = Mod_WUI101.FunBln_DownConfigWUI101()))
            Garravel.My.MyProject.Forms.frmWUI101_Config = Nothing
        End Using
        Assert.True(blnEnviado)
        Assert.Equal(0.0!, Valor("WUI101_Config", "TPAL1"))
    End Sub

    ''' <summary>
    ''' WUI101 configuration: what the screen holds is saved into the working configuration.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_SaveWritesTheScreenIntoTheConfig()
        Modelo(22, "WUI101")
        Dim blnSalvo As Boolean = False
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI101_Config = Garravel.My.MyProject.Forms.frmWUI101_Config
                objTela.Show()
                objTela.cmbTipoSensor.SelectedIndex = 12
                objTela.cmbPontoDecimal.SelectedIndex = 0
                objTela.nUpDowIndMax.Value = 500
                objTela.nUpDowIndMin.Value = 10
                blnSalvo = objTela.FunBlnSalvarConfigDB_WUI101()
                ApoioModelo.FechaTelas()
            End Sub))

        Assert.True(blnSalvo)
        Assert.Equal(12.0!, Valor("WUI101_Config", "TYPIN"))
        Assert.Equal(500.0!, Valor("WUI101_Config", "ENGHI"))
        Assert.Equal(10.0!, Valor("WUI101_Config", "ENGLO"))
    End Sub

    ''' <summary>
    ''' WUI101 communication screen: the download it queues writes the configuration into the
    ''' device (a setting with a decimal point multiplied back by it, a negative one in its 16-bit
    ''' form), and the upload reads it back into WUI101_Config scaled again; the link registers
    ''' (address 1 at register 7) are left alone and come back in the read-only ID row.
    ''' </summary>
    <Fact>
    Public Sub Communication_WUI101_DownloadThenUploadKeepsTheConfig()
        Modelo(22, "WUI101")
        DefineValor("WUI101_Config", "ENGDP", 1)
        DefineValor("WUI101_Config", "ENGHI", 123.4)
        DefineValor("WUI101_Config", "OFSIN", 65535)   ' -0.1
        Using objDevice As New DispositivoStandIn(22)
            ' No polling of an earlier test's online timer between the two commands: the executor alone.
            Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = False
            ' Going online reads the device's identification (its firmware picks the frames).
            Assert.True(Mod_Comm.MolFunbln_OnLineSendingNetwork(0))
            Mod_Comm.gintOnLineStatus = 1
            Dim objTela As frmWUI101_Dwl_Up = Tela(Function() Garravel.My.MyProject.Forms.frmWUI101_Dwl_Up)
            Assert.Empty(ProgramaTeste.FechaCaixas(
                Sub()
                    objTela.Show()
                    objTela.cmdDownload.PerformClick()
                End Sub))
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWUI101, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Dim intEnghi As Integer = Offset("WUI101_Config", "ENGHI")
            Assert.Contains(" " & Hex4(intEnghi) & " ", objDevice.Registro())

            DefineValor("WUI101_Config", "ENGHI", 0)
            DefineValor("WUI101_Config", "OFSIN", 0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdUpload.PerformClick()))
            Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWUI101, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Mod_Comm.gintOnLineStatus = 0
            ApoioModelo.FechaTelas()
        End Using
        Assert.Equal(123.4!, Valor("WUI101_Config", "ENGHI"))
        Assert.Equal(65535.0!, Valor("WUI101_Config", "OFSIN"))
        Assert.Equal(1.0!, Valor("WUI101_Modbus", "ID"))
    End Sub

    ''' <summary>
    ''' WUI101 download to a device with firmware below 1.2.26: the alarm types it lacks (7 to 9)
    ''' fall back to 0 in the configuration before it goes out.
    ''' </summary>
    <Fact>
    Public Sub Download_WUI101_OldFirmwareTakesTheNewAlarmTypesBackTo0()
        Modelo(22, "WUI101")
        DefineValor("WUI101_Config", "TPAL1", 8)
        Dim blnEnviado As Boolean = False
        Using objDevice As New DispositivoStandIn(22)
            Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.2.0"
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() blnEnviado = Mod_WUI101.FunBln_DownConfigWUI101()))
            Garravel.My.MyProject.Forms.frmWUI101_Config = Nothing
        End Using
        Assert.True(blnEnviado)
        Assert.Equal(0.0!, Valor("WUI101_Config", "TPAL1"))
    End Sub

    ''' <summary>
    ''' WUI101 download with no device on the link: it ends with the communication failure.
    ''' </summary>
    <Fact>
    Public Sub Download_WUI101_NoDevice_IsReportedAsFailed()
        Modelo(22, "WUI101")
        Using objDevice As New DispositivoStandIn(22)
        End Using
        Dim blnEnviado As Boolean = True
        Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(Sub() blnEnviado = Mod_WUI101.FunBln_DownConfigWUI101())
        Assert.False(blnEnviado)
        Assert.Equal(Mod_General.GetStrings(99 + Mod_General.gintLanguage), lstCaixas.Last())
    End Sub

    ''' <summary>
    ''' WUI101 linearization table: a point out of the ±30000 range is reset to 0 with a message, a
    ''' point in range is rounded to the decimal places chosen.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_LinearizationPointOutOfRangeIsResetAndOthersRounded()
        Modelo(22, "WUI101")
        Dim objFora As Object = Nothing
        Dim objDentro As Object = Nothing
        Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI101_Config = Garravel.My.MyProject.Forms.frmWUI101_Config
                objTela.Show()
                objTela.cmbPontoDecimal.SelectedIndex = 2
                objTela.dgViewLin.Rows(0).Cells(1).Value = 40000
                objTela.dgViewLin.Rows(1).Cells(2).Value = 12.347
                objFora = objTela.dgViewLin.Rows(0).Cells(1).Value
                objDentro = objTela.dgViewLin.Rows(1).Cells(2).Value
                ApoioModelo.FechaTelas()
            End Sub)
        Assert.Single(lstCaixas)
        Assert.Equal(0.0, CDbl(objFora))
        Assert.Equal(12.35, CDbl(objDentro), 3)
    End Sub

    ''' <summary>
    ''' WUI101 linearization graph: it opens on the table of the configuration screen, and the point
    ''' edited on it goes back to that table when validated; the program is usable again.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_GraphEditsTheLinearizationTable()
        Modelo(22, "WUI101")
        Dim objSaida As Object = Nothing
        Dim objTela As frmWUI101_Config = Tela(Function() Garravel.My.MyProject.Forms.frmWUI101_Config)
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                objTela.Show()
                objTela.tabWUI101.SelectedTab = objTela.tabLin
                ComDialogo("frmWUI101_RepGrafLin",
                    Sub(objGrafico As frmWUI101_RepGrafLin)
                        objGrafico.dgViewLin.Rows(0).Cells(2).Value = 123
                        objGrafico.cmdValidar.PerformClick()
                    End Sub,
                    Sub() objTela.cmdLinAnaGrafico.PerformClick())
                objSaida = objTela.dgViewLin.Rows(0).Cells(2).Value
            End Sub))
        Dim blnUsavel As Boolean = Garravel.My.MyProject.Forms.frmMain.Enabled And objTela.Enabled
        ApoioModelo.FechaTelas()
        Assert.Equal(123.0, CDbl(objSaida))
        Assert.True(blnUsavel)
    End Sub

    ''' <summary>
    ''' WUI101 linearization table at 0.00: a point moved up with the arrow button keeps its
    ''' decimal places, and so does the point it changes place with.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_LinearizationMoveUpKeepsTheDecimalPlaces()
        Modelo(22, "WUI101")
        DefineValor("WUI101_Config", "ENGDP", 2)
        Dim objTela As frmWUI101_Config = Tela(Function() Garravel.My.MyProject.Forms.frmWUI101_Config)
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            objTela.tabWUI101.SelectedTab = objTela.tabLin
            Dim objLin As DataGridView = objTela.dgViewLin
            objLin.Rows(0).Cells(1).Value = 1.25!
            objLin.Rows(0).Cells(2).Value = 0.5!
            objLin.Rows(1).Cells(1).Value = 2.75!
            objLin.Rows(1).Cells(2).Value = 3.5!
            objLin.CurrentCell = objLin.Rows(1).Cells(1)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmd_MoveUPLine.PerformClick()))
            Assert.Equal({2.75!, 3.5!, 1.25!, 0.5!}, Enumerable.Range(0, 4).Select(Function(i) CSng(objLin.Rows(i \ 2).Cells(1 + i Mod 2).Value)).ToArray())
        Finally
            ApoioModelo.FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' WUI101 (ids 22 and 40) linear inputs: each decimal point gives the ±30000 row scaled, so a
    ''' negative minimum can be set, and Pt100 then 0 a 20 mA leaves the minimum below the maximum.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_LinearTypesTakeTheScaledRangeOfTheirRow()
        For Each intId As Integer In {22, 40}
            Modelo(intId, "WUI101")
            Dim objTela As frmWUI101_Config = Tela(Function() Garravel.My.MyProject.Forms.frmWUI101_Config)
            Dim decLimites As New List(Of Decimal)
            Assert.Empty(ProgramaTeste.FechaCaixas(
                Sub()
                    objTela.Show()
                    objTela.cmbTipoSensor.SelectedIndex = 8
                    objTela.cmbTipoSensor.SelectedIndex = 14
                    decLimites.AddRange({objTela.nUpDowIndMin.Value, objTela.nUpDowIndMax.Value})
                    objTela.cmbTipoSensor.SelectedIndex = 15
                    objTela.cmbPontoDecimal.SelectedIndex = 3
                    decLimites.AddRange({objTela.nUpDowIndMin.Minimum, objTela.nUpDowIndMax.Maximum})
                    objTela.cmbPontoDecimal.SelectedIndex = 0
                    objTela.nUpDowIndMin.Value = -50
                    objTela.nUpDowIndMax.Value = 150
                    decLimites.AddRange({objTela.nUpDowIndMin.Minimum, objTela.nUpDowIndMax.Maximum, objTela.nUpDowIndMin.Value})
                    ApoioModelo.FechaTelas()
                End Sub))
            Assert.True(decLimites(0) <= decLimites(1), "id " & intId & ": min " & decLimites(0) & " > max " & decLimites(1))
            Assert.Equal({-30D, 30D, -30000D, 30000D, -50D}, decLimites.Skip(2))
        Next
    End Sub

    ''' <summary>
    ''' WUI101 status screen: forcing relay 1 writes the relay command register of the device.
    ''' </summary>
    <Fact>
    Public Sub Status_WUI101_ForceRelay1WritesTheRelayCommand()
        Modelo(22, "WUI101")
        Using objDevice As New DispositivoStandIn(22)
            Dim objTela As frmWUI101_MonitoraStatus = Tela(Function() Garravel.My.MyProject.Forms.frmWUI101_MonitoraStatus)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Mod_Comm.gintOnLineStatus = 1
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdForceRele1.PerformClick()))
            Mod_Comm.gintOnLineStatus = 0
            Assert.Equal(1, UBound(Mod_Comm.gAsyncCmmdSend))
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            ApoioModelo.FechaTelas()
            Assert.Contains(" 01 06 " & Hex4(Offset("WUI101_Modbus", "LDREL")) & " ", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' WUI101 calibration: an operator of Users.mdb logs in, the password frame goes to the device
    ''' and its reply unlocks the calibration steps.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_WUI101_LoginUnlocksTheCalibration()
        Modelo(22, "WUI101")
        Dim strUsers As String = Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Users.mdb")
        Dim objUsers As DAO.Database = New DAO.DBEngine().OpenDatabase(strUsers)
        objUsers.Execute("DELETE FROM Cadastros WHERE Nome = 'Teste'")
        objUsers.Execute("INSERT INTO Cadastros (Nome, Sobrenome, [Usuário], Senha, [Level]) VALUES ('Teste', 'WUI', 'wui', '" & frmADLogger.SenhaCifrada("1234") & "', 0)")
        Try
            Using objDevice As New DispositivoStandIn(22)
                Dim objTela As frmWUI101_Calibracao = Tela(Function() Garravel.My.MyProject.Forms.frmWUI101_Calibracao)
                Mod_Comm.gintOnLineStatus = 1
                Assert.Empty(ProgramaTeste.FechaCaixas(
                    Sub()
                        objTela.Show()
                        objTela.txtUsuario.Text = "wui"
                        objTela.txtSenha.Text = "1234"
                        objTela.btnLogin.PerformClick()
                    End Sub))
                Assert.Equal(Mod_Comm.gcstAsyncOLSendSenhaCalibWUI101, UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
                Dim blnLiberada As Boolean = objTela.gbCalibracao.Visible And objTela.cmdSalvar.Enabled
                Mod_Comm.gintOnLineStatus = 0
                ApoioModelo.FechaTelas()
                Assert.True(blnLiberada)
                Assert.Contains(" 01 40 ", objDevice.Registro())
            End Using
        Finally
            objUsers.Execute("DELETE FROM Cadastros WHERE Nome = 'Teste'")
            objUsers.Close()
        End Try
    End Sub

    ''' <summary>
    ''' WUI101 chart: a reading adds a row with the input, the output and the temperature to the
    ''' history file.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI101_ReadingAddsAHistoryRow()
        Modelo(22, "WUI101")
        DefineValor("WUI101_Modbus", "EAI1", 250)
        DefineValor("WUI101_Modbus", "VOUT", 12)
        DefineValor("WUI101_Modbus", "TAMB", 24)
        Dim strHistorico As String = NovoHistorico("WUI101")
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI101_Chart = Garravel.My.MyProject.Forms.frmWUI101_Chart
                objTela.Show()
                objTela.FunblnUpdateChartWUI101(False)
                ApoioModelo.FechaTelas()
            End Sub))

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM [WUI101_Grafico]")
            Assert.False(rs.EOF)
            Assert.Equal(250.0, CDbl(rs.Fields("Entrada").Value), 3)
            Assert.Equal(12.0, CDbl(rs.Fields("Saida").Value), 3)
            Assert.Equal(24.0, CDbl(rs.Fields("Temperatura").Value), 3)
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' WUI211 configuration: a channel copied from the menu that a right-click on its tab builds is
    ''' pasted, from the menu of another right-click, into another channel's tab once (not once per
    ''' right-click), and OK saves each channel's settings into the working tables and closes.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI211_CopiedChannelIsPastedIntoAnother()
        Modelo(1, "WUI211")
        Dim blnAberta As Boolean = True
        Dim blnColar As Boolean = False
        Dim intColagens As Integer = 0
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmConfigWUI211 = Garravel.My.MyProject.Forms.frmConfigWUI211
                ' A right-click on the tab of the channel shown, as the mouse raises it.
                Dim objClique As Action =
                    Sub() GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(objTela.tabConfig,
                        New Object() {New MouseEventArgs(MouseButtons.Right, 1, objTela.tabConfig.GetTabRect(objTela.tabConfig.SelectedIndex).X + 5, 5, 0)})
                objTela.Show()
                objTela.cmbTipoSensor.SelectedIndex = 11
                objClique()
                objTela.CopiarToolStripMenuItem.PerformClick()
                objTela.tabConfig.SelectedIndex = 2
                objClique()
                blnColar = objTela.ColarToolStripMenuItem.Enabled And objTela.ContextMenuStrip Is objTela.ContextMenuStrip_CopyPaste
                ' Each run of the paste puts the channel into the title: counted, and the title cleared again.
                objTela.Text = ""
                Dim objTitulo As EventHandler =
                    Sub()
                        If objTela.Text <> "" Then
                            intColagens += 1
                            objTela.Text = ""
                        End If
                    End Sub
                AddHandler objTela.TextChanged, objTitulo
                objTela.ColarToolStripMenuItem.PerformClick()
                RemoveHandler objTela.TextChanged, objTitulo
                objTela.cmdOk.PerformClick()
                blnAberta = Mod_General.MGE_CheckIsFormOpened("frmConfigWUI211")
                ApoioModelo.FechaTelas()
            End Sub))

        Assert.True(blnColar)
        Assert.Equal(1, intColagens)
        Assert.False(blnAberta)
        Assert.Equal(11, CInt(Campo("SELECT TipoSensor FROM [WUI211_Config] WHERE IndexCanal = 1")))
        Assert.Equal(11, CInt(Campo("SELECT TipoSensor FROM [WUI211_Config] WHERE IndexCanal = 3")))
    End Sub

    ''' <summary>
    ''' WUI211/V1 configuration: Pt100 3 fios chosen in the sensor-type combo of a new file shows no
    ''' error and the indication range of its Equip_Detail row (-99.9 to 530).
    ''' </summary>
    <Fact>
    Public Sub Config_WUI211_V1Pt100ShowsItsIndicationRange()
        Modelo(1, "WUI211")
        Dim decMin As Decimal = 0
        Dim decMax As Decimal = 0
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmConfigWUI211 = Garravel.My.MyProject.Forms.frmConfigWUI211
                objTela.Show()
                objTela.cmbTipoSensor.SelectedIndex = 8
                decMin = objTela.nUpDowIndMin.Value
                decMax = objTela.nUpDowIndMax.Value
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.Equal(-99.9D, decMin)
        Assert.Equal(530D, decMax)
    End Sub

    ''' <summary>
    ''' WUI211 configuration: the download it queues writes the channels into the device, and the
    ''' upload reads them back into the working tables and the screen (channel 1, changed on the
    ''' screen since, shows the device's sensor type again); the device's address (register 23) stays.
    ''' </summary>
    <Fact>
    Public Sub Communication_WUI211_DownloadThenUploadKeepsTheChannels()
        Modelo(1, "WUI211")
        Using objDevice As New DispositivoStandIn(1)
            Mod_Comm.gintOnLineStatus = 1
            Dim objTela As frmConfigWUI211 = Tela(Function() Garravel.My.MyProject.Forms.frmConfigWUI211)
            Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(
                Sub()
                    objTela.Show()
                    objTela.cmbTipoSensor.SelectedIndex = 11
                    ' Its question (download now?) closed is not "No": the download is queued.
                    objTela.cmdDownload.PerformClick()
                End Sub)
            Assert.Equal(Mod_General.GetStrings(375 + Mod_General.gintLanguage), Assert.Single(lstCaixas))
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnline, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))

            Mod_General.gdbTrab.Execute("UPDATE [WUI211_Config] SET TipoSensor = 0")
            Assert.Empty(ProgramaTeste.FechaCaixas(
                Sub()
                    objTela.cmbTipoSensor.SelectedIndex = 3
                    objTela.cmdUpload.PerformClick()
                End Sub))
            Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWUI211, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            ' The screen shows the channel as the device holds it.
            Assert.Equal(11, objTela.cmbTipoSensor.SelectedIndex)
            Mod_Comm.gintOnLineStatus = 0
            ApoioModelo.FechaTelas()
        End Using
        Assert.Equal(11, CInt(Campo("SELECT TipoSensor FROM [WUI211_Config] WHERE IndexCanal = 1")))
        Assert.Equal(1.0!, Valor("WUI211_Modbus", "ID"))
        ' The screen opened again shows channel 1, the tab it opens on, as uploaded.
        Dim intTipo As Integer = -1
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Garravel.My.MyProject.Forms.frmConfigWUI211.Show()
                intTipo = Garravel.My.MyProject.Forms.frmConfigWUI211.cmbTipoSensor.SelectedIndex
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.Equal(11, intTipo)
    End Sub

    ''' <summary>
    ''' WUI211, Tools > Online with the configuration screen open: the scan finds the device, its
    ''' Upload reads it into a new file, and the screen shows channel 1 as the device holds it.
    ''' </summary>
    <Fact>
    Public Sub Online_WUI211_UploadWithTheScreenOpenShowsTheDeviceChannels()
        Modelo(1, "WUI211")
        Tela(Function() Garravel.My.MyProject.Forms.frmOnline)
        Dim intTipo As Integer = -1
        Using objDevice As New DispositivoStandIn(1)
            ' The device's channel 1 sensor type (TS01, register 11) holds 7, the screen 12.
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(11) & Chr(0) & Chr(7)))
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(
                    Sub()
                        Garravel.My.MyProject.Forms.frmConfigWUI211.Show()
                        Garravel.My.MyProject.Forms.frmConfigWUI211.cmbTipoSensor.SelectedIndex = 12
                        Mod_Comm.gobjFileStatus.FileSaved = True
                        Mod_Comm.gobjFileStatus.Modified = False
                        ComDialogo("frmOnline",
                            Sub(objOnline As frmOnline)
                                objOnline.optEndereco.Checked = True
                                objOnline.nUpDownEndereco.Value = 1
                                objOnline.cmdProcurar.PerformClick()
                                objOnline.dgViewScan.CurrentCell = objOnline.dgViewScan.Rows(0).Cells(0)
                                objOnline.cmdUpl.PerformClick()
                                ' An Upload that did nothing leaves the dialog up.
                                If objOnline.Visible Then objOnline.Close()
                            End Sub,
                            Sub() Garravel.My.MyProject.Forms.frmMain.MnuGoOnline.PerformClick())
                        intTipo = Garravel.My.MyProject.Forms.frmConfigWUI211.cmbTipoSensor.SelectedIndex
                    End Sub))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                Garravel.My.MyProject.Forms.frmMain.sub_GoOffline()
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                ApoioModelo.FechaTelas()
            End Try
        End Using
        Assert.Equal(7, intTipo)
    End Sub

    ''' <summary>
    ''' WUI211 chart: each reading adds a row with every channel's value to the history file, and a
    ''' failed poll of frmMain's polling worker a row of zeros.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI211_ReadingAddsAHistoryRowPerScan()
        Modelo(1, "WUI211")
        DefineValor("WUI211_Modbus", "EAI3", 42)
        DefineValor("WUI211_Modbus", "TAMB", 25)
        Dim strHistorico As String = NovoHistorico("WUI211")
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI211_Chart = Garravel.My.MyProject.Forms.frmWUI211_Chart
                objTela.Show()
                objTela.FunblnUpdateChartWUI211(False)
                objTela.FunblnUpdateChartWUI211(False)
                ' A read error saves a row of zeros.
                objTela.FunblnUpdateChartWUI211(True)
                Mod_Comm.gintOnLineStatus = Mod_Comm.gcstOnlineState Or Mod_Comm.gcstOLTrendState
                For Each strTrabalho As String In New String() {"1B", "03"}
                    ApoioTela.Invoca(Garravel.My.MyProject.Forms.frmMain, "bgwThread_Comm_" & strTrabalho & "_RunWorkerCompleted", New System.ComponentModel.RunWorkerCompletedEventArgs(2, Nothing, False))
                Next
                Mod_Comm.gintOnLineStatus = 0
                ApoioModelo.FechaTelas()
            End Sub))

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM [WUI211_Grafico] ORDER BY IndexTotal")
            Assert.Equal(42.0, CDbl(rs.Fields("Canal_3").Value), 3)
            Assert.Equal(25.0, CDbl(rs.Fields("TempAmbiente").Value), 3)
            rs.MoveNext()
            Assert.Equal(2, CInt(rs.Fields("IndexTotal").Value))
            rs.MoveNext()
            Assert.Equal(3, CInt(rs.Fields("IndexTotal").Value))
            Assert.Equal(0.0, CDbl(rs.Fields("TempAmbiente").Value), 3)
            rs.MoveLast()
            Assert.Equal(5, CInt(rs.Fields("IndexTotal").Value))
            Assert.Equal(0.0, CDbl(rs.Fields("Canal_3").Value), 3)
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' WUI301: frmMain's Configuração, Gráfico and Monit. Alarmes (offline) and Calibração (online)
    ''' open the model's screens from their layouts.
    ''' </summary>
    <Fact>
    Public Sub Routes_WUI301_OpenItsScreens()
        Modelo(27, "WUI301")
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        Dim lstAbertas As New List(Of String)
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                objMain.mnuConfiguracao.PerformClick()
                objMain.mnuGrafico.PerformClick()
                objMain.MnuMonitAlarms.PerformClick()
                ' Online as frmOnline leaves it once the device answers: its Calibração menu on.
                objMain.Sub_GoOnline()
                objMain.MnuCalibracao.PerformClick()
                objMain.sub_GoOffline()
                lstAbertas.AddRange(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).Select(Function(f) f.Name))
                ApoioModelo.FechaTelas()
            End Sub))
        For Each strTela As String In New String() {"frmWUI301_Explorer", "frmWUI301_Chart", "frmWUI301_MonitoraStatus", "frmWUI301_Calibracao"}
            Assert.Contains(strTela, lstAbertas)
        Next
    End Sub

    ''' <summary>
    ''' WUI211 chart with the Scroll Bar tool: a scroll onto a history row whose ticked channel
    ''' holds no reading fails, and a start picked two days back afterwards still selects a span of
    ''' two days.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI211_PeriodPickedAfterAFailedScrollIsKept()
        Modelo(1, "WUI211")
        Dim strHistorico As String = NovoHistorico("WUI211")
        Dim datLinha As Date = #3/3/2024 2:28:00 PM#
        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Dim rs As DAO.Recordset = objBanco.OpenRecordset("WUI211_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("Sequencia").Value = Mod_General.gstructDadosTrend.sintHistoricoSequencia
        rs.Fields("Index").Value = 1
        rs.Fields("IndexTotal").Value = 1
        rs.Fields("Date_Time").Value = datLinha
        rs.Fields("date_Time_Text").Value = datLinha.ToString
        rs.Update()
        rs.Close()
        objBanco.Close()

        Dim strVisto As String = ""
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI211_Chart = Garravel.My.MyProject.Forms.frmWUI211_Chart
                objTela.Show()
                Dim objFerramenta As ComboBox = objTela.Controls.Find("InteractivityToolComboBox", True)(0)
                objFerramenta.SelectedIndex = 3
                Try
                    objTela.chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Value = datLinha.ToOADate()
                Catch ex As InvalidCastException
                End Try
                objTela.dtpDataInicial.Value = objTela.dtpDataFinal.Value.AddDays(-2)
                strVisto = objTela.optDias.Checked & " " & objTela.nUDDias.Value
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.Equal("True 2", strVisto)
    End Sub

    ' ---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' The program up with a blank working database, then the model chosen as frmSelecEquip leaves it: the
    ''' Equipamento row, the model's _Modbus (and _Config) from Constante.mdb, and for the WUI211
    ''' family one _Config row per input and one _Alarm row per input and alarm; offline, the queue
    ''' empty.
    ''' </summary>
    Private Sub Modelo(ByVal pintId As Integer, ByVal pstrNome As String)
        ProgramaTeste.Abre()
        Mod_Comm.gintOnLineStatus = 0
        ApoioModelo.FechaTelas()
        ' A blank working database from Branco.mdb, as File > New and the closing of a file leave it.
        Mod_Comm.MCO_SubCloseConfigUpl()
        Mod_General.gdbTrab.Execute("DELETE FROM Equipamento")
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("EqIndex").Value = 0
        rs.Fields("EqId").Value = pintId
        rs.Fields("Nome").Value = pstrNome
        rs.Fields("Versao").Value = 1
        rs.Update()
        rs.Close()

        Mod_DataBase.ModSub_CopiaTabela(pstrNome & "_Modbus", Mod_General.gdbConst, Mod_General.gdbTrab, Mod_General.gstrAppPathDB, "Trab.mdb", pstrNome & "_Modbus")
        If pintId = 1 Or pintId = 5 Or pintId = 6 Then
            Dim rsModelo As DAO.Recordset = Mod_General.gdbConst.OpenRecordset("SELECT * FROM Equipamento WHERE Id = " & pintId, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intEntradas As Integer = rsModelo.Fields("QtdeAnaEntradas").Value
            Dim intAlarmes As Integer = rsModelo.Fields("QtdeAlarmesCanal").Value
            rsModelo.Close()
            Mod_General.gdbTrab.Execute("DELETE FROM [" & pstrNome & "_Config]")
            Mod_General.gdbTrab.Execute("DELETE FROM [" & pstrNome & "_Alarm]")
            For intCanal As Integer = 1 To intEntradas
                Mod_General.gdbTrab.Execute("INSERT INTO [" & pstrNome & "_Config] (IndexCanal) VALUES (" & intCanal & ")")
                For intAlarme As Integer = 1 To intAlarmes
                    Mod_General.gdbTrab.Execute("INSERT INTO [" & pstrNome & "_Alarm] (IndexCanal, Alarme) VALUES (" & intCanal & ", " & intAlarme & ")")
                Next
            Next
            Mod_General.gintFlagControl = 1
            Mod_DataBase.Mod_Sub_AtualizarArrayConfigAlarm()
        Else
            Mod_DataBase.ModSub_CopiaTabela(pstrNome & "_Config", Mod_General.gdbConst, Mod_General.gdbTrab, Mod_General.gstrAppPathDB, "Trab.mdb", pstrNome & "_Config")
        End If
        ' The file open and its menus on, as frmSelecEquip leaves them.
        Mod_Comm.gobjFileStatus.FileOpened = True
        Garravel.My.MyProject.Forms.frmMain.Sub_EnableMenusStart(True)
        Mod_Comm.gintOnLineStatus = 0
        Mod_Comm.gbytID = 1
        ReDim Mod_Comm.gAsyncCmmdSend(0)
    End Sub

    ''' <summary>
    ''' A history file as frmHistorico's "new" makes it: the model's _Grafico table copied from the
    ''' working database, chosen as the trend file.
    ''' </summary>
    Private Function NovoHistorico(ByVal pstrNome As String) As String
        Dim strArquivo As String = Path.Combine(Path.GetTempPath(), "wui" & Guid.NewGuid().ToString("N") & ".his")
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        Mod_DataBase.ModSub_CopiaTabela(pstrNome & "_Grafico", Mod_General.gdbTrab, objHistorico, Path.GetDirectoryName(strArquivo) & Path.DirectorySeparatorChar, Path.GetFileName(strArquivo), pstrNome & "_Grafico")
        objHistorico.Close()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo
        Return strArquivo
    End Function

    Private Function Campo(ByVal pstrSQL As String) As Object
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Campo = rs.Fields(0).Value
        rs.Close()
    End Function

    ''' <summary>A screen of the program (its default instance), made with no message box.</summary>
    Private Function Tela(Of T As Form)(ByVal objTela As Func(Of T)) As T
        Dim objFeita As T = Nothing
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objFeita = objTela()))
        Return objFeita
    End Function

    ''' <summary>
    ''' Runs a routine that opens a modal dialog, and acts on the dialog once it is open.
    ''' </summary>
    Private Sub ComDialogo(Of T As Form)(ByVal pstrDialogo As String, ByVal objAcao As Action(Of T), ByVal objRotina As Action)
        Dim tmrDialogo As New Timer()
        tmrDialogo.Interval = 100
        AddHandler tmrDialogo.Tick,
            Sub()
                Dim objDialogo As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = pstrDialogo AndAlso f.Visible)
                If objDialogo IsNot Nothing Then
                    tmrDialogo.Stop()
                    objAcao(CType(objDialogo, T))
                End If
            End Sub
        tmrDialogo.Start()
        Try
            objRotina()
        Finally
            tmrDialogo.Dispose()
        End Try
    End Sub

    ''' <summary>A register address as the device stand-in's wire log writes it ("00 2C").</summary>
    Private Shared Function Hex4(ByVal pintValor As Integer) As String
        Return (pintValor \ 256).ToString("X2") & " " & (pintValor Mod 256).ToString("X2")
    End Function

    ''' <summary>
    ''' WUI211 configuration: a file whose relay 2 is automatic (Config_Modo_Reles 2) opens with it
    ''' shown so, and the opening alone does not mark the file as changed.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI211_Relay2AutomaticOpensUnchanged()
        Modelo(1, "WUI211")
        Mod_General.gdbTrab.Execute("UPDATE [WUI211_Config] SET Config_Modo_Reles = 2 WHERE IndexCanal = 1")
        Mod_DataBase.Mod_Sub_AtualizarArrayConfigAlarm()
        Mod_Comm.gobjFileStatus.FileSaved = True
        Mod_Comm.gobjFileStatus.Modified = False
        Dim intRele1 As Integer = -1
        Dim intRele2 As Integer = -1
        Dim blnModificado As Boolean = True
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmConfigWUI211 = Garravel.My.MyProject.Forms.frmConfigWUI211
                objTela.Show()
                intRele1 = objTela.cmdModoRele1.SelectedIndex
                intRele2 = objTela.cmdModoRele2.SelectedIndex
                blnModificado = Mod_Comm.gobjFileStatus.Modified
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.Equal(0, intRele1)
        Assert.Equal(1, intRele2)
        Assert.False(blnModificado)
    End Sub

    ''' <summary>
    ''' WUI101 linearization: a factor with a decimal part, written as the culture writes numbers,
    ''' multiplies the inputs by the whole factor (100 times 1.5 gives 150).
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_DecimalFactorMultipliesTheInputs()
        Modelo(22, "WUI101")
        Dim objEntrada As Object = Nothing
        Dim objTela As frmWUI101_Config = Tela(Function() Garravel.My.MyProject.Forms.frmWUI101_Config)
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                objTela.Show()
                objTela.tabWUI101.SelectedTab = objTela.tabLin
                objTela.dgViewLin.Rows(0).Cells(1).Value = 100
                objTela.radioFatorMulLINI.Checked = True
                objTela.txtFatorMulLINI.Text = (1.5).ToString()
                objTela.cmdFatorMulLINI.PerformClick()
                objEntrada = objTela.dgViewLin.Rows(0).Cells(1).Value
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.Equal(150.0, CDbl(objEntrada))
    End Sub

    ''' <summary>
    ''' WUI101 (id 40) totalizer: an accumulated total past 2^24 counts (ACUMH 305, ACUML 11521) is
    ''' shown in full as 20000001.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_LargeAccumulatedTotalIsShownInFull()
        Modelo(40, "WUI101")
        DefineValor("WUI101_Modbus", "ACUMH", 305)
        DefineValor("WUI101_Modbus", "ACUML", 11521)
        Dim strTotal As String = Nothing
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objExplorer As frmWUI101_Explorer = Garravel.My.MyProject.Forms.frmWUI101_Explorer
                objExplorer.Show()
                objExplorer.trwWUI101Config.SelectedNode = objExplorer.trwWUI101Config.Nodes.Find("nCConfig", True)(0)
                Dim objTela As frmWUI101_Config = Garravel.My.MyProject.Forms.frmWUI101_Config
                objTela.funblnUpdateTotMonitTOT()
                strTotal = objTela.txtMonit_Tot_Acum.Text
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.Equal("20000001", strTotal)
    End Sub

    ''' <summary>
    ''' WUI101 linearization graph: an end or start point typed several steps away brings in or
    ''' drops every point between (range 1..10 raised to 13 shows 13 points, then started at 4
    ''' shows 4..13, then started at 1 again shows 1..13, then ended at 10 shows 1..10).
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_LinearizationGraphRangeMovedSeveralSteps()
        Modelo(22, "WUI101")
        Dim strPontos As New List(Of String)
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(
                Sub()
                    Garravel.My.MyProject.Forms.frmWUI101_Config.Show()
                    Dim objGrafico As frmWUI101_RepGrafLin = Garravel.My.MyProject.Forms.frmWUI101_RepGrafLin
                    objGrafico.Show()
                    For Each intPonto() As Integer In {New Integer() {1, 13}, New Integer() {4, 13}, New Integer() {1, 13}, New Integer() {1, 10}}
                        objGrafico.nUDNumFinalReg.Value = intPonto(1)
                        objGrafico.nUDNumInicialReg.Value = intPonto(0)
                        Dim objLin As DataGridView = objGrafico.dgViewLin
                        strPontos.Add(CStr(objLin.Rows(0).Cells(0).Value) & ".." & CStr(objLin.Rows(objLin.RowCount - 1).Cells(0).Value) & "/" & objLin.RowCount)
                    Next
                End Sub))
        Finally
            ApoioModelo.FechaTelas()
        End Try
        Assert.Equal({"1..13/13", "4..13/10", "1..13/13", "1..10/10"}, strPontos)
    End Sub

    ''' <summary>
    ''' WUI101 chart: a period of 90 minutes chosen after a one-day window keeps the Minutos
    ''' option and a 90-minute window (the pickers it writes rebuilt no view of their own).
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI101_PeriodInMinutesIsKept()
        Modelo(22, "WUI101")
        Dim strVisto As String = ""
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI101_Chart = Garravel.My.MyProject.Forms.frmWUI101_Chart
                objTela.Show()
                objTela.dtpDataInicial.Value = objTela.dtpDataFinal.Value.AddDays(-1)
                objTela.optMinutos.PerformClick()
                objTela.nUDMinutos.Value = 90
                strVisto = objTela.optMinutos.Checked & " " & objTela.nUDMinutos.Value & " " & (objTela.dtpTimeFinal.Value - objTela.dtpTimeInicial.Value).ToString()
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.Equal("True 90 01:30:00", strVisto)
    End Sub

    ''' <summary>
    ''' WUI211 chart: a history session whose file is no longer there is shown as a failed load,
    ''' not dropped with the chart left as it was.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI211_HistoryThatFailsToLoadIsShown()
        Modelo(1, "WUI211")
        Dim strHistorico As String = NovoHistorico("WUI211")
        File.Delete(strHistorico)
        Mod_General.gstructDadosTrend.sintHistoricoSequencia = 1
        Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI211_Chart = Garravel.My.MyProject.Forms.frmWUI211_Chart
                objTela.Show()
                objTela.SubHistoricoWUI211Chart()
                ApoioModelo.FechaTelas()
            End Sub)
        Assert.Single(lstCaixas)
        Assert.Contains(Path.GetFileName(strHistorico), lstCaixas(0))
    End Sub

    ''' <summary>
    ''' WUI211 chart, 10 and 16 channels: the cursor pen's Canal 3 and its last entry, Temp Amb, put the
    ''' value cursor on channel 3's axis and on the ambient temperature's axis.
    ''' </summary>
    <Theory>
    <InlineData(1, "WUI211")>
    <InlineData(5, "WUI211-16")>
    Public Sub Chart_WUI211_CursorPenPutsTheCursorOnItsChannelsAxis(ByVal pintId As Integer, ByVal pstrNome As String)
        Modelo(pintId, pstrNome)
        NovoHistorico(pstrNome)
        Dim strVisto As String = ""
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI211_Chart = Garravel.My.MyProject.Forms.frmWUI211_Chart
                objTela.Show()
                Dim objPen As Object = objTela.Controls.Find("CursorPen", True)(0)
                Dim objCampo As Func(Of String, Nevron.Chart.NAxis) = Function(pstrEixo) GetType(frmWUI211_Chart).GetField(pstrEixo, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).GetValue(objTela)
                objPen.SelectedIndex = 2
                strVisto = objPen.Text & " " & objCampo("m_AxDarkCyan_C3").Cursors.Count
                objPen.SelectedIndex = objPen.Items.Count - 1
                strVisto &= "; " & objPen.Text & " " & objCampo("m_AxMagenta_TEMP").Cursors.Count
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.Equal("Canal 3 1; Temp Amb 1", strVisto)
    End Sub

    ''' <summary>
    ''' WUI211 chart, 10 channels: a reading is stored and the chart redrawn with it, reported as
    ''' done.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI211_TenChannelReadingRedrawsTheChart()
        Modelo(1, "WUI211")
        DefineValor("WUI211_Modbus", "EAI3", 42)
        NovoHistorico("WUI211")
        Dim blnLida As Boolean = False
        Dim intPontos As Integer = -1
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI211_Chart = Garravel.My.MyProject.Forms.frmWUI211_Chart
                objTela.Show()
                blnLida = objTela.FunblnUpdateChartWUI211(False)
                intPontos = objTela.chartControl.Charts(0).Series(2).Values.Count
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.True(blnLida)
        Assert.Equal(1, intPontos)
    End Sub

    ''' <summary>
    ''' WUI211 chart of a file whose model code is not set (the lookup leaves it at 0): the ten
    ''' channels it builds are read, and the ambient temperature is stored with them.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI211_ModelCodeNotSetReadsTenChannelsAndTheAmbient()
        Modelo(1, "WUI211")
        Mod_General.gdbTrab.Execute("UPDATE Equipamento SET EqId = Null")
        DefineValor("WUI211_Modbus", "TAMB", 25)
        Dim strHistorico As String = NovoHistorico("WUI211")
        Dim blnLida As Boolean = False
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI211_Chart = Garravel.My.MyProject.Forms.frmWUI211_Chart
                objTela.Show()
                blnLida = objTela.FunblnUpdateChartWUI211(False)
                ApoioModelo.FechaTelas()
            End Sub))

        Assert.True(blnLida)
        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM [WUI211_Grafico]")
            Assert.Equal(25.0, CDbl(rs.Fields("TempAmbiente").Value), 3)
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' WUI101 configuration of a saved file (input 0 a 10 V, no decimal places): the screen opened
    ''' alone leaves the file unchanged, and one decimal place chosen on it marks the file changed.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_OpenedUnchangedAndADecimalPlaceMarksTheChange()
        Modelo(22, "WUI101")
        Mod_Comm.gobjFileStatus.FileSaved = True
        Mod_Comm.gobjFileStatus.Modified = False
        Dim blnAoAbrir As Boolean = True
        Dim blnAoMudar As Boolean = False
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                Dim objTela As frmWUI101_Config = Garravel.My.MyProject.Forms.frmWUI101_Config
                objTela.Show()
                blnAoAbrir = Mod_Comm.gobjFileStatus.Modified
                objTela.cmbPontoDecimal.SelectedIndex = 1
                blnAoMudar = Mod_Comm.gobjFileStatus.Modified
                ApoioModelo.FechaTelas()
            End Sub))
        Assert.False(blnAoAbrir)
        Assert.True(blnAoMudar)
    End Sub

    ''' <summary>
    ''' WUI101 configuration opened on a working database whose Equipamento table is empty: the
    ''' failed setup of its lists is shown.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_FailedSetupIsShown()
        Modelo(22, "WUI101")
        Mod_General.gdbTrab.Execute("DELETE FROM Equipamento")
        Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(
            Sub()
                Garravel.My.MyProject.Forms.frmWUI101_Config.Show()
                ApoioModelo.FechaTelas()
            End Sub)
        Assert.Contains(lstCaixas, Function(s) s.StartsWith("Erro: "))
    End Sub

End Class
