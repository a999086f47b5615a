Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' The shared screens: the calibration log that the calibration screens write through frmADLogger,
''' and the response-delay rules of frmCommPrm's change of a device's own comm parameters.
''' </summary>
Public Class SharedScreensTests

    ''' <summary>
    ''' A calibration screen logs a serial number's AD values: the first record is added with the
    ''' operator's name, a second calibration of the same serial updates that record.
    ''' </summary>
    <Fact>
    Public Sub AdLog_Serial_FirstRecordIsAddedThenUpdated()
        Dim strBanco As String = CopiaBanco("ADLog.mdb")
        Mod_General.strADLogDBPath = strBanco

        ProgramaTeste.Abre()
        Dim objLogger As frmADLogger = Forms.frmADLogger
        objLogger.loggedNome = "Ana"
        objLogger.loggedSobrenome = "Lima"
        Assert.Equal(2, ProgramaTeste.FechaCaixas(
            Sub()
                objLogger.WUI101_ADLog(4711, 1, "VERDE", 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, "2.9.0", "1.0")
                objLogger.WUI101_ADLog(4711, 0, "VERMELHO", 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 99, "2.9.1", "1.0")
            End Sub).Count)

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strBanco)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM WUI101Log WHERE Serial = 4711")
            Assert.False(rs.EOF)
            Assert.Equal("VERMELHO", CStr(rs.Fields("Cor").Value))
            Assert.Equal(99, CInt(rs.Fields("Span PT100 AD").Value))
            Assert.Equal("2.9.1", CStr(rs.Fields("Firmware Version").Value))
            Assert.Equal("Ana Lima", CStr(rs.Fields("Responsável").Value))
            rs.MoveNext()
            Assert.True(rs.EOF)
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The delay a device keeps is a factor over its baud rate's minimum: older firmware shows
    ''' (k + factor) * 3, newer firmware factor + m, so a new baud rate proposes the same factor
    ''' over its own minimum (frmCommPrm's baud-rate change and the write of both ports). A delay
    ''' below the baud rate's minimum, or an unknown baud code, is refused with -1, which makes the
    ''' change end in its error message instead of writing a bad delay.
    ''' </summary>
    <Fact>
    Public Sub CommPrm_DelayFactor_KeepsTheDeviceFactorAcrossBaudRates()
        ' Older firmware: 9600 shows (1 + 2) * 3 = 9.
        Assert.Equal(2, frmCommPrm.FunGetFatorDelay(9600, 9))
        Assert.Equal(0, frmCommPrm.FunGetFatorDelay(1200, 15))
        ' Newer firmware: 19200 shows factor + 2, 4800 factor + 3.
        Assert.Equal(5, frmCommPrm.FunGetFatorDelayV1(19200, 7))
        Assert.Equal(0, frmCommPrm.FunGetFatorDelayV1(4800, 3))
        ' WMB101 family: the delay itself is written, for the device's baud code.
        Assert.Equal(12, frmCommPrm.FunGetFatorDelayWMB101(0, 12))
        Assert.Equal(0, frmCommPrm.FunGetFatorDelayWMB101(4, 0))
        ' Below the minimum, or an unknown baud code: -1.
        Assert.Equal(-1, frmCommPrm.FunGetFatorDelay(2400, 6))
        Assert.Equal(-1, frmCommPrm.FunGetFatorDelayV1(1200, 4))
        Assert.Equal(-1, frmCommPrm.FunGetFatorDelayWMB101(1, 4))
        Assert.Equal(-1, frmCommPrm.FunGetFatorDelayWMB101(5, 50))
    End Sub

    Private Shared Function Forms() As Garravel.My.MyProject.MyForms
        Return Garravel.My.MyProject.Forms
    End Function

    Private Shared Sub Fecha(ByVal ParamArray pstrTelas() As String)
        For Each strTela As String In pstrTelas
            For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If StrComp(objForm.Name, strTela, CompareMethod.Text) = 0 Then objForm.Close()
            Next
        Next
    End Sub

    ''' <summary>
    ''' The model opened as File > New leaves it (ApoioModelo.AbreModelo), with the menus that frmSelecEquip
    ''' enables.
    ''' </summary>
    Private Shared Sub AbreModelo(ByVal pintId As Integer, ByVal pstrNome As String, ByVal pintVersao As Integer)
        ApoioModelo.AbreModelo(pintId, pstrNome, pintVersao)
        Forms.frmMain.Sub_EnableMenusStart(True)
        gobjFileStatus.FileOpened = True
    End Sub

    ''' <summary>
    ''' Online with the device at address 1, as frmOnline leaves the program once it found it (its
    ''' firmware in gtypCmdLook) and went online; the scan period (Tools > Communication) is 0.2 s.
    ''' </summary>
    Private Shared Sub VaiOnline(ByVal pstrFirmware As String)
        Mod_Comm.gsngMonitorPeriod = 0.2
        Mod_Comm.gtypCmdLook.intID = 1
        Mod_Comm.gtypCmdLook.strFirmwareVersion = pstrFirmware
        Forms.frmMain.Sub_GoOnline()
    End Sub

    ''' <summary>
    ''' Offline again, as frmMain's online button leaves the program, once its poll has ended.
    ''' </summary>
    Private Shared Sub VaiOffline()
        Mod_Comm.gintOnLineStatus = 0
        Forms.frmMain.sub_GoOffline()
        Espera(Function() Not (Forms.frmMain.tmrOnLineComm.Enabled Or Forms.frmMain.bgwThread_Comm_03.IsBusy Or Forms.frmMain.bgwThread_Comm_11.IsBusy Or Forms.frmMain.bgwThread_Comm_1B.IsBusy))
    End Sub

    ''' <summary>
    ''' Tools > Communication lists the baud rates and parities of Constante.mdb, and its Close keeps
    ''' the link chosen on it: Ethernet, the IP typed in four parts, the device id, time-out and retries.
    ''' </summary>
    <Fact>
    Public Sub Comunicacao_KeepsTheChosenLink()
        ProgramaTeste.Abre()
        Mod_Comm.gintOnLineStatus = 0
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuComunicacao.PerformClick()))
        Dim objTela As frmComunicacao = Forms.frmComunicacao
        Try
            Assert.True(objTela.Visible)
            Assert.Contains(19200, objTela.cmbBaudRate.Items.Cast(Of Object)().Select(Function(o) CInt(o)))
            Assert.Contains("EVEN", objTela.cmbParity.Items.Cast(Of Object)().Select(Function(o) CStr(o).ToUpper()))
            objTela.optEthernet.Checked = True
            objTela.txtENIP_1.Text = "127"
            objTela.txtENIP_2.Text = "0"
            objTela.txtENIP_3.Text = "0"
            objTela.txtENIP_4.Text = "1"
            objTela.cmbID.SelectedIndex = 4
            objTela.txtTimeOut.Text = "1500"
            objTela.trbTimesOfRetry.Value = 2
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdClose.PerformClick()))
        Finally
            Fecha("frmComunicacao")
        End Try
        Assert.Equal(2, CInt(Mod_Comm.gbytTipoConexao))
        Assert.Equal("127.0.0.1", Mod_General.gstrENIP)
        Assert.Equal(5, Mod_Comm.gbytID)
        Assert.Equal(1500, Mod_Comm.glngTimeOutUser)
        Assert.Equal(2, Mod_Comm.gbytNumRetrans)
    End Sub

    ''' <summary>
    ''' File > New: the model chosen on frmSelecEquip is written in Equipamento, its tables are copied
    ''' into the new working database and its editor opens.
    ''' </summary>
    <Fact>
    Public Sub FileNew_ChosenModelGetsItsTablesAndEditor()
        Try
            Assert.Empty(NovoArquivo("WUC211/V1"))
            Assert.True(Mod_General.MGE_CheckIsFormOpened("frmWUC211_Explorer"))
            Dim intId As Integer = 0
            Dim strNome As String = ""
            Mod_Comm.Sub_GetIDandNomeEqui(intId, strNome)
            Assert.Equal(24, intId)
            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("SELECT * FROM WUC211_Config")
            Assert.False(rs.EOF)
            rs.Close()
            Assert.True(gobjFileStatus.FileOpened)
        Finally
            Fecha("frmWUC211_Explorer", "frmWUC211_Config", "frmSelecEquip")
        End Try
    End Sub

    ''' <summary>
    ''' File > New with the model pstrModelo ("Name/Vn") chosen on frmSelecEquip, as the user does it;
    ''' returns the texts of the message boxes its editor showed.
    ''' </summary>
    Private Shared Function NovoArquivo(ByVal pstrModelo As String) As List(Of String)
        ProgramaTeste.Abre()
        Mod_Comm.gintOnLineStatus = 0
        gobjFileStatus.FileOpened = False
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuFileNew.PerformClick()))
        Dim objTela As frmSelecEquip = Forms.frmSelecEquip
        Dim intItem As Integer = -1
        For i As Integer = 0 To objTela.lUESelectDevice.Items.Count - 1
            objTela.lUESelectDevice.ItemIndex = i
            If CStr(objTela.lUESelectDevice.GetColumnValue("Name")) = pstrModelo Then intItem = i : Exit For
        Next
        Assert.NotEqual(-1, intItem)
        NovoArquivo = ProgramaTeste.FechaCaixas(Sub() objTela.cmdFechar.PerformClick())
        Mod_Comm.gbytID = 1
        ReDim Mod_Comm.gAsyncCmmdSend(0)
    End Function

    ''' <summary>
    ''' Tools > Online: the scan of one address finds the device by its report id; Download writes the
    ''' open file into it and goes online; back offline, Upload reads it into a new file and opens the
    ''' family's editor with the values read.
    ''' </summary>
    <Fact>
    Public Sub Online_ScanDownloadThenUpload()
        AbreModelo(24, "WUC211", 1)
        ApoioModelo.DefineValor("WUC211_Config", "ENGHI", 750)
        gobjFileStatus.FileOpened = True
        gobjFileStatus.FileSaved = True
        gobjFileStatus.Modified = False
        Dim objTela As frmOnline = Forms.frmOnline
        Using objDevice As New DispositivoStandIn(24)
            Try
                objTela.Show()
                ' While a poll runs the scan is refused, and the screen's buttons stay usable.
                Mod_Comm.gblnIsCommPolling.IsCommPoll = True
                Assert.Single(ProgramaTeste.FechaCaixas(Sub() objTela.cmdProcurar.PerformClick()))
                Mod_Comm.gblnIsCommPolling.IsCommPoll = False
                Assert.True(objTela.cmdProcurar.Enabled And objTela.cmdSair.Enabled)
                objTela.optEndereco.Checked = True
                objTela.nUpDownEndereco.Value = 1
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdProcurar_Click(objTela.cmdProcurar, EventArgs.Empty)))
                Assert.Equal(1, objTela.dgViewScan.Rows.Count)
                Assert.Equal("WUC211/V1", CStr(objTela.dgViewScan.Rows(0).Cells(1).Value))
                Assert.True(objTela.cmdDwl.Enabled)

                objTela.dgViewScan.CurrentCell = objTela.dgViewScan.Rows(0).Cells(0)
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdDwl.PerformClick()))
                Assert.Contains(" 01 10 00 00 ", objDevice.Registro())
                Assert.Equal(1, Mod_Comm.gintOnLineStatus And 1)

                VaiOffline()
                Fecha("frmWUC211_Explorer", "frmWUC211_Config")
                ApoioModelo.DefineValor("WUC211_Config", "ENGHI", 0)
                objTela.Show()
                objTela.dgViewScan.CurrentCell = objTela.dgViewScan.Rows(0).Cells(0)
                ' The open file is saved and unchanged (opening its screens marks nothing), so the upload
                ' asks nothing before it replaces it.
                Dim lstCaixas As List(Of String) = Responde(Sub() objTela.cmdUpl.PerformClick(), DialogResult.No)
                Assert.True(lstCaixas.Count = 0, String.Join(" | ", lstCaixas))
                Assert.True(Mod_General.MGE_CheckIsFormOpened("frmWUC211_Explorer"))
                Assert.Equal(750.0!, ApoioModelo.Valor("WUC211_Config", "ENGHI"))
                Assert.True(gobjFileStatus.FileOpened)
                Assert.False(gobjFileStatus.FileSaved)
            Finally
                VaiOffline()
                Fecha("frmWUC211_Explorer", "frmWUC211_Config", "frmOnline")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Online > Com Prm: the device found by the scan shows its own address, baud rate, parity
    ''' and delay; new ones are written to it, and its report id answers at the new address.
    ''' </summary>
    <Fact>
    Public Sub Online_CommPrm_ReadsAndChangesTheDeviceLink()
        AbreModelo(24, "WUC211", 1)
        Dim objTela As frmOnline = Forms.frmOnline
        Using objDevice As New DispositivoStandIn(24)
            Try
                objTela.Show()
                objTela.optEndereco.Checked = True
                objTela.nUpDownEndereco.Value = 1
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdProcurar_Click(objTela.cmdProcurar, EventArgs.Empty)))
                objTela.dgViewScan.CurrentCell = objTela.dgViewScan.Rows(0).Cells(0)
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdCommPrm.PerformClick()))
                Dim objPrm As frmCommPrm = Forms.frmCommPrm
                Assert.Equal("1", objPrm.txtAtualIDP1.Text)
                Assert.Equal("9600", objPrm.txtAtualBaudRateP1.Text)
                Assert.True(objPrm.cmdEnviar.Enabled)

                objPrm.cmbNovoIDP1.SelectedIndex = 4
                objPrm.cmbNovoBaudRateP1.SelectedIndex = objPrm.cmbNovoBaudRateP1.Items.IndexOf(19200)
                objPrm.cmbNovoParidadeP1.SelectedIndex = 0
                objPrm.nUDDelayRespostaP1.Value = 20
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objPrm.cmdEnviar.PerformClick()))

                Assert.Contains("RX 00 00 00 00 00 0A 01 10 00 05 00 01 00 00 00 14", objDevice.Registro())
                Assert.Equal("5", objPrm.txtAtualIDP1.Text)
                Assert.Equal("19200", objPrm.txtAtualBaudRateP1.Text)
                Assert.Contains("RX 00 00 00 00 00 02 05 11", objDevice.Registro())
            Finally
                Fecha("frmCommPrm", "frmOnline")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Online > Com Prm with a WTC211 (T5sm): the answer delay shown is the one the device
    ''' holds (11 at 9600), also as the new delay offered.
    ''' </summary>
    <Fact>
    Public Sub Online_CommPrm_ShowsAWTC211sDelay()
        AbreModelo(31, "WTC211", 1)
        Dim objTela As frmOnline = Forms.frmOnline
        Using objDevice As New DispositivoStandIn(31)
            Try
                objTela.Show()
                objTela.optEndereco.Checked = True
                objTela.nUpDownEndereco.Value = 1
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdProcurar_Click(objTela.cmdProcurar, EventArgs.Empty)))
                objTela.dgViewScan.CurrentCell = objTela.dgViewScan.Rows(0).Cells(0)
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdCommPrm.PerformClick()))
                Dim objPrm As frmCommPrm = Forms.frmCommPrm
                Assert.Equal("9600", objPrm.txtAtualBaudRateP1.Text)
                Assert.Equal("11", objPrm.txtDR1Atual.Text)
                Assert.Equal(11D, objPrm.nUDDelayRespostaP1.Value)
            Finally
                Fecha("frmCommPrm", "frmOnline")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Online > Com Prm with a WMT305: its own change (frmCommPrm.Fun_Bln_ChangeCommPrm_WMT305) writes the new
    ''' address, baud code (from 9600), parity and response delay, and the device answers at the new address.
    ''' </summary>
    <Fact>
    Public Sub Online_CommPrm_ChangesAWMT305sLink()
        AbreModelo(36, "WMT305", 1)
        Dim objTela As frmOnline = Forms.frmOnline
        Using objDevice As New DispositivoStandIn(36)
            Try
                objTela.Show()
                objTela.optEndereco.Checked = True
                objTela.nUpDownEndereco.Value = 1
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdProcurar_Click(objTela.cmdProcurar, EventArgs.Empty)))
                objTela.dgViewScan.CurrentCell = objTela.dgViewScan.Rows(0).Cells(0)
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdCommPrm.PerformClick()))
                Dim objPrm As frmCommPrm = Forms.frmCommPrm
                Assert.Equal("9600", objPrm.txtAtualBaudRateP1.Text)

                objPrm.cmbNovoIDP1.SelectedIndex = 6
                objPrm.cmbNovoBaudRateP1.SelectedIndex = objPrm.cmbNovoBaudRateP1.Items.IndexOf(38400)
                objPrm.cmbNovoParidadeP1.SelectedIndex = 1
                objPrm.nUDDelayRespostaP1.Value = 20
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objPrm.cmdEnviar.PerformClick()))

                Assert.Contains("RX 00 00 00 00 00 0A 01 10 00 07 00 02 00 01 00 14", objDevice.Registro())
                Assert.Equal("38400", objPrm.txtAtualBaudRateP1.Text)
                Assert.Equal("20", objPrm.txtDR1Atual.Text)
                Assert.Contains("RX 00 00 00 00 00 02 07 11", objDevice.Registro())
            Finally
                Fecha("frmCommPrm", "frmOnline")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Online > Com Prm with a WUC211: when the device gives no reply to the change, the change
    ''' is reported as failed, not as done.
    ''' </summary>
    <Fact>
    Public Sub Online_CommPrm_NoReplyToTheChangeIsAFailure()
        Assert.Contains("Problemas na troca de parametros de porta de comunicação.", MudaSemResposta(24, "WUC211"))
    End Sub

    ''' <summary>
    ''' Tools > Online > Com Prm with a WMT305: when the device gives no reply to its change, the change
    ''' is reported as failed, not as done.
    ''' </summary>
    <Fact>
    Public Sub Online_CommPrm_NoReplyToAWMT305sChangeIsAFailure()
        Assert.Contains("Problemas na troca de parametros de porta de comunicação.", MudaSemResposta(36, "WMT305"))
    End Sub

    ''' <summary>
    ''' Com Prm opened on the device found by the scan; new settings are sent while the link leads to a
    ''' device that takes the connection and never answers. Returns the message boxes shown.
    ''' </summary>
    Private Shared Function MudaSemResposta(ByVal pintId As Integer, ByVal pstrNome As String) As List(Of String)
        AbreModelo(pintId, pstrNome, 1)
        Dim objTela As frmOnline = Forms.frmOnline
        Using objDevice As New DispositivoStandIn(pintId)
            Dim objMudo As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, Mod_Comm.gintENPort + 1)
            Try
                objMudo.Start()
                objTela.Show()
                objTela.optEndereco.Checked = True
                objTela.nUpDownEndereco.Value = 1
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdProcurar_Click(objTela.cmdProcurar, EventArgs.Empty)))
                objTela.dgViewScan.CurrentCell = objTela.dgViewScan.Rows(0).Cells(0)
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdCommPrm.PerformClick()))
                Dim objPrm As frmCommPrm = Forms.frmCommPrm
                objPrm.cmbNovoIDP1.SelectedIndex = 4
                objPrm.cmbNovoBaudRateP1.SelectedIndex = objPrm.cmbNovoBaudRateP1.Items.IndexOf(19200)
                objPrm.cmbNovoParidadeP1.SelectedIndex = 0
                objPrm.nUDDelayRespostaP1.Value = 20
                Mod_Comm.gintENPort += 1S
                Return ProgramaTeste.FechaCaixas(Sub() objPrm.cmdEnviar.PerformClick())
            Finally
                objMudo.Stop()
                Fecha("frmCommPrm", "frmOnline")
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Tools > Communication Test, offline: the hex frame typed is sent to the device and its reply is
    ''' shown in hex with its CRC; a Profibus preset gets its checksum and end byte, and a frame sent
    ''' cyclically as Profibus has its reply shown too.
    ''' </summary>
    <Fact>
    Public Sub TestComm_SendsTheTypedFrameAndShowsTheReply()
        AbreModelo(24, "WUC211", 1)
        Using objDevice As New DispositivoStandIn(24)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuTestComm.PerformClick()))
            Dim objTela As frmTestComm = Forms.frmTestComm
            Try
                objTela.txtSend.Text = "01 11"
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdSend.PerformClick()))
                Assert.Contains("RX 00 00 00 00 00 02 01 11", objDevice.Registro())
                Assert.StartsWith("01  11  0A  DE", objTela.txtRec.Text)

                objTela.chkProfibus.Checked = True
                objTela.cb.SelectedIndex = 2
                Assert.Equal("10 07 02 49 52 16", objTela.txtSend.Text)

                ' Sent cyclically as a Profibus frame, the reply is shown as well.
                objTela.cmdClean.PerformClick()
                objTela.txtSend.Text = "01 11"
                objTela.txtTimer.Text = "100"
                objTela.cmdCyclic.PerformClick()
                Espera(Function() objTela.txtRec.Text.StartsWith("01  11"))
                objTela.cmdCyclic.PerformClick()
            Finally
                Fecha("frmTestComm")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Preferência shows the calibration-file flag and the WED701 TCP adjustment, and keeps
    ''' what is changed on it.
    ''' </summary>
    <Fact>
    Public Sub Preferencia_KeepsTheChangedPreferences()
        ProgramaTeste.Abre()
        Mod_General.gblnGeraArqCaliDM = False
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuPreferencia.PerformClick()))
        Dim objTela As frmPreferencia = Forms.frmPreferencia
        Try
            Assert.False(objTela.chkGeraArquivo.Checked)
            objTela.chkGeraArquivo.Checked = True
            objTela.nUDAjusteTCPWED701.Value = 50
            objTela.cmdSair.PerformClick()
        Finally
            Fecha("frmPreferencia")
        End Try
        Assert.True(Mod_General.gblnGeraArqCaliDM)
        Assert.Equal(50, Mod_WED701.gintAjusteTCPWED701)
    End Sub

    ''' <summary>
    ''' Tools > Gerenciador, past its password: an operator account is registered in Users.mdb and
    ''' listed, its login is accepted with its name, and it is removed again.
    ''' </summary>
    <Fact>
    Public Sub Gerenciador_RegistersLogsInAndRemovesAnOperator()
        ProgramaTeste.Abre()
        Dim strUsuario As String = "op" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim objTela As frmADLogger = Forms.frmADLogger
        Try
            objTela.Show()
            objTela.gbSenhaADLogger.Visible = False
            objTela.gbADLogger.Visible = True
            objTela.txtNome.Text = "Ana"
            objTela.txtSobrenome.Text = "Lima"
            objTela.txtUser.Text = strUsuario
            objTela.txtSenha.Text = "s1"
            Assert.Single(ProgramaTeste.FechaCaixas(Sub() objTela.btnCadastrar.PerformClick()))
            Dim strItem As String = "Ana Lima (" & strUsuario & ")"
            Assert.Contains(strItem, objTela.lbUsers.Items.Cast(Of Object)().Select(Function(o) CStr(o)))

            Assert.True(objTela.verificarCadastro(strUsuario, "s1"))
            Assert.Equal("Ana", objTela.loggedNome)
            Assert.Single(ProgramaTeste.FechaCaixas(Sub() Assert.False(objTela.verificarCadastro(strUsuario, "s2"))))

            objTela.lbUsers.SelectedItem = strItem
            Responde(Sub() objTela.btnRemover.PerformClick(), DialogResult.Yes)
            Assert.DoesNotContain(strItem, objTela.lbUsers.Items.Cast(Of Object)().Select(Function(o) CStr(o)))
        Finally
            Fecha("frmADLogger")
        End Try
    End Sub

    ''' <summary>
    ''' Tools > English with the WUC711 calibration screen open re-translates that screen.
    ''' </summary>
    <Fact>
    Public Sub Language_SwitchRetranslatesAnOpenWUC711Calibration()
        AbreModelo(2, "WUC711", 1)
        Dim objMain As frmMain = Forms.frmMain
        Dim objTela As frmWUC711Calibration = Forms.frmWUC711Calibration
        Try
            objTela.Show()
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuLangEnglish.PerformClick()))
            Assert.Equal(Mod_General.GetStrings(36 + Mod_General.gintLanguage), objTela.cmdSalvar.Text)
        Finally
            ProgramaTeste.FechaCaixas(Sub() objMain.mnuLangPortuguese.PerformClick())
            Fecha("frmWUC711Calibration", "frmGeneralCalibration")
        End Try
    End Sub

    ''' <summary>
    ''' Tools > Gerenciador: a registered operator's password is kept in Users.mdb in a stored form,
    ''' not as typed, and its login still takes it.
    ''' </summary>
    <Fact>
    Public Sub Gerenciador_KeepsNoPlainPassword()
        ProgramaTeste.Abre()
        Dim strUsuario As String = "op" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim objTela As frmADLogger = Forms.frmADLogger
        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Users.mdb"))
        Try
            objTela.Show()
            objTela.gbSenhaADLogger.Visible = False
            objTela.gbADLogger.Visible = True
            objTela.txtNome.Text = "Ana"
            objTela.txtSobrenome.Text = "Lima"
            objTela.txtUser.Text = strUsuario
            objTela.txtSenha.Text = "s1"
            Assert.Single(ProgramaTeste.FechaCaixas(Sub() objTela.btnCadastrar.PerformClick()))
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT Senha FROM Cadastros WHERE [Usuário] = '" & strUsuario & "'")
            Assert.NotEqual("s1", CStr(rs.Fields("Senha").Value))
            rs.Close()
            Assert.True(objTela.verificarCadastro(strUsuario, "s1"))
        Finally
            objBanco.Execute("DELETE FROM Cadastros WHERE [Usuário] = '" & strUsuario & "'")
            objBanco.Close()
            Fecha("frmADLogger")
        End Try
    End Sub

    ''' <summary>
    ''' frmHistorico, opened by a chart's History button: New makes a history file with the model's
    ''' chart table; an existing file lists its recorded sequences, and OK shows the chosen one on the
    ''' chart.
    ''' </summary>
    <Fact>
    Public Sub Historico_NewFileThenItsSequencesAreListedAndShown()
        AbreModelo(24, "WUC211", 1)
        Dim strArquivo As String = Path.Combine(NovaPasta(), "linha.his")
        Try
            Forms.frmWUC211_Chart.Show()
            Forms.frmWUC211_Chart.cmdHistorico.PerformClick()
            Dim objTela As frmHistorico = Forms.frmHistorico
            Assert.True(objTela.Visible)
            Assert.Empty(Responde(Sub() objTela.cmdNovo.PerformClick(), DialogResult.None, strArquivo))
            Assert.Equal(strArquivo, Mod_General.gstructDadosTrend.strPathFileHistoricoTrend)
            GravaSequencia(strArquivo, "WUC211", 24, 1, 3)

            Assert.Empty(Responde(Sub() objTela.cmdExistente.PerformClick(), DialogResult.None, strArquivo))
            Assert.Equal(1, objTela.dgridHistorico.Rows.Count)
            Assert.Equal("3", CStr(objTela.dgridHistorico.Rows(0).Cells(3).Value))
            objTela.dgridHistorico.CurrentCell = objTela.dgridHistorico.Rows(0).Cells(0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdOk.PerformClick()))
            Assert.Equal(1, Mod_General.gstructDadosTrend.sintHistoricoSequencia)
            Assert.Equal(strArquivo, Forms.frmWUC211_Chart.Text)
        Finally
            Fecha("frmHistorico", "frmWUC211_Chart")
        End Try
    End Sub

    ''' <summary>
    ''' frmHistorico on a WUI101 V2 (Id 40): an existing history file of the model lists its
    ''' sequences, and so does the History button once that file is the chart's history.
    ''' </summary>
    <Fact>
    Public Sub Historico_WUI101V2FileListsItsSequences()
        AbreModelo(40, "WUI101", 2)
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = ""
        Dim strPasta As String = NovaPasta()
        Dim strArquivo As String = Path.Combine(strPasta, "linha.his")
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        Mod_DataBase.ModSub_CopiaTabela("WUI101_Grafico", gdbTrab, objHistorico, strPasta & Path.DirectorySeparatorChar, "linha.his", "WUI101_Grafico")
        objHistorico.Close()
        GravaSequencia(strArquivo, "WUI101", 40, 1, 3)
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmWUI101_Chart.Show()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmWUI101_Chart.cmdHistorico.PerformClick()))
            Assert.Empty(Responde(Sub() Forms.frmHistorico.cmdExistente.PerformClick(), DialogResult.None, strArquivo))
            Assert.Equal(1, Forms.frmHistorico.dgridHistorico.Rows.Count)
            Assert.Equal("3", CStr(Forms.frmHistorico.dgridHistorico.Rows(0).Cells(3).Value))
            Fecha("frmHistorico")

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmWUI101_Chart.cmdHistorico.PerformClick()))
            Assert.Equal(1, Forms.frmHistorico.dgridHistorico.Rows.Count)
        Finally
            Fecha("frmHistorico", "frmWUI101_Chart")
        End Try
    End Sub

    ''' <summary>
    ''' frmHistorico on a WUI101 V2 (Id 40): a WMT305's history file (Id 36) is refused as another
    ''' device's, and it is not taken as the history.
    ''' </summary>
    <Fact>
    Public Sub Historico_WUI101V2RefusesAWMT305File()
        AbreModelo(40, "WUI101", 2)
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = ""
        Dim strPasta As String = NovaPasta()
        Dim strArquivo As String = Path.Combine(strPasta, "wmt.his")
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        Mod_DataBase.ModSub_CopiaTabela("WMT305_Grafico", gdbTrab, objHistorico, strPasta & Path.DirectorySeparatorChar, "wmt.his", "WMT305_Grafico")
        objHistorico.Execute("INSERT INTO [WMT305_Grafico] (Sequencia, [Index], Tipo_Equip) VALUES (1, 1, 36)")
        objHistorico.Close()
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmWUI101_Chart.Show()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmWUI101_Chart.cmdHistorico.PerformClick()))
            Dim strCaixa As String = Assert.Single(Responde(Sub() Forms.frmHistorico.cmdExistente.PerformClick(), DialogResult.None, strArquivo))
            Assert.StartsWith(Mod_General.GetStrings(271 + Mod_General.gintLanguage), strCaixa)
            Assert.Equal("", Mod_General.gstructDadosTrend.strPathFileHistoricoTrend)
        Finally
            Fecha("frmHistorico", "frmWUI101_Chart")
        End Try
    End Sub

    ''' <summary>
    ''' Tools > Export: each sequence of the history file chosen goes to its own sheet of the
    ''' spreadsheet file chosen.
    ''' </summary>
    <Fact>
    Public Sub Export_HistorySequencesGoToASpreadsheet()
        AbreModelo(24, "WUC211", 1)
        Dim strPasta As String = NovaPasta()
        Dim strHistorico As String = Path.Combine(strPasta, "linha.his")
        Dim strPlanilha As String = Path.Combine(strPasta, "linha.xls")
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strHistorico, "")
        Mod_DataBase.ModSub_CopiaTabela("WUC211_Grafico", gdbTrab, objHistorico, strPasta & Path.DirectorySeparatorChar, "linha.his", "WUC211_Grafico")
        objHistorico.Close()
        GravaSequencia(strHistorico, "WUC211", 24, 1, 2)
        GravaSequencia(strHistorico, "WUC211", 24, 2, 2)

        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuExport.PerformClick()))
        Dim objTela As frmExportToExcel = Forms.frmExportToExcel
        Try
            Assert.Empty(Responde(Sub() objTela.cmbAbrir.PerformClick(), DialogResult.None, strHistorico))
            Assert.Equal(strHistorico, objTela.txtFileOpened.Text)
            Assert.Empty(Responde(Sub() objTela.cmdExport.PerformClick(), DialogResult.None, strPlanilha))
            Assert.Equal(strPlanilha, objTela.txtFileExported.Text)
        Finally
            Fecha("frmExportToExcel")
        End Try
        Dim objPlanilha As New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(strPlanilha))
        Assert.Equal(2, objPlanilha.NumberOfSheets)
        Assert.Equal("Sequencia_2", objPlanilha.GetSheetName(1))
        Assert.Equal(2, objPlanilha.GetSheetAt(1).LastRowNum)
    End Sub

    ''' <summary>
    ''' Tools > Conversor Configuração: a WMT305 V1 file, saved as the program saves it, is opened and
    ''' converted to WMT305 V2: its Equipamento row and tables become the V2 model's, and the screen
    ''' shows the converted file.
    ''' </summary>
    <Fact>
    Public Sub Conversor_ConvertsAWMT305FileToVersion2()
        AbreModelo(36, "WMT305", 1)
        Dim strArquivo As String = Path.Combine(NovaPasta(), "sonda.wbs")
        gobjFileStatus.FileSaved = False
        Assert.Empty(Responde(Sub() Forms.frmMain.cmdFileSave(), DialogResult.None, strArquivo))
        Assert.True(File.Exists(strArquivo))

        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuConversorConfiguracao.PerformClick()))
        Dim objTela As frmConversorConfiguracao = Forms.frmConversorConfiguracao
        Try
            Assert.Single(Responde(Sub() objTela.cmbAbrir.PerformClick(), DialogResult.OK, strArquivo))
            Assert.Equal("WMT305", objTela.lblEquip.Text)
            Assert.Equal("1", objTela.lblVersao.Text)
            Assert.Equal({"Arquivo convertido com sucesso!"}, Responde(Sub() objTela.cmdConverterToWMT305_V2.PerformClick(), DialogResult.OK))
            Assert.Equal("2", objTela.lblVersao.Text)
        Finally
            Fecha("frmConversorConfiguracao")
        End Try
        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strArquivo)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("Equipamento")
            Assert.Equal(38, CInt(rs.Fields("EqId").Value))
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Tools > Conversor Configuração, WMT305 V1 to V2 (both named WMT305): the file's own settings
    ''' and process names are carried over, not replaced by the model's blank tables.
    ''' </summary>
    <Fact>
    Public Sub Conversor_ToVersion2KeepsTheFilesSettingsAndProcessNames()
        AbreModelo(36, "WMT305", 1)
        Dim strArquivo As String = Path.Combine(NovaPasta(), "sonda.wbs")
        gobjFileStatus.FileSaved = False
        Assert.Empty(Responde(Sub() Forms.frmMain.cmdFileSave(), DialogResult.None, strArquivo))
        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strArquivo)
        objBanco.Execute("UPDATE [WMT305_Config] SET Valor = 25 WHERE Mnemonico = 'FLTIN'")
        objBanco.Execute("UPDATE [WMT305_NOMEPROCESSO] SET NOMEPROCESSO = 'Suco' WHERE CURVA = 'RF1'")
        objBanco.Close()

        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuConversorConfiguracao.PerformClick()))
        Dim objTela As frmConversorConfiguracao = Forms.frmConversorConfiguracao
        Try
            Assert.Single(Responde(Sub() objTela.cmbAbrir.PerformClick(), DialogResult.OK, strArquivo))
            Assert.Equal({"Arquivo convertido com sucesso!"}, Responde(Sub() objTela.cmdConverterToWMT305_V2.PerformClick(), DialogResult.OK))
        Finally
            Fecha("frmConversorConfiguracao")
        End Try
        objBanco = New DAO.DBEngine().OpenDatabase(strArquivo)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT Valor FROM [WMT305_Config] WHERE Mnemonico = 'FLTIN'")
            Assert.Equal(25, CInt(rs.Fields("Valor").Value))
            rs.Close()
            rs = objBanco.OpenRecordset("SELECT NOMEPROCESSO FROM [WMT305_NOMEPROCESSO] WHERE CURVA = 'RF1'")
            Assert.Equal("Suco", CStr(rs.Fields("NOMEPROCESSO").Value))
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Tools > Monitoring, online: the screen lists the device's Modbus table; its cyclic read has
    ''' frmMain's poll bring the device's registers into it, and the table is exported to a
    ''' spreadsheet file.
    ''' </summary>
    <Fact>
    Public Sub Monitoracao_CyclicReadShowsTheDeviceRegistersAndExports()
        AbreModelo(24, "WUC211", 1)
        Dim strPlanilha As String = Path.Combine(NovaPasta(), "monit.xls")
        Using objDevice As New DispositivoStandIn(24)
            ' The device's input type register (TYPIN, 40001) holds 7.
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(7)))
            VaiOnline("02.08.16")
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuMonitoracao.PerformClick()))
                Espera(Function() Mod_General.MGE_CheckIsFormOpened("frmmonitoracao"))
                Dim objTela As frmmonitoracao = Forms.frmmonitoracao
                Assert.Equal(Contagem("SELECT Modbus_End FROM [WUC211_Modbus] WHERE Pertence = True"), objTela.DataGridView1.Rows.Count)
                Assert.Equal("TYPIN", CStr(objTela.DataGridView1.Rows(0).Cells("colMnemonico").Value))

                objTela.cmdCyclic.PerformClick()
                Espera(Function() CStr(objTela.DataGridView1.Rows(0).Cells("colValor").Value) = "7")
                objTela.cmdCyclic.PerformClick()
                Assert.Equal(0, Mod_Comm.gintOnLineStatus And Mod_Comm.gcstOLMonitoringState)

                Assert.Single(Responde(Sub() objTela.cmbExportToExcel.PerformClick(), DialogResult.None, strPlanilha))
            Finally
                VaiOffline()
                Fecha("frmmonitoracao")
            End Try
        End Using
        Dim objPlanilha As New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(strPlanilha))
        Assert.Equal(Contagem("SELECT Modbus_End FROM [WUC211_Modbus] WHERE Pertence = True"), objPlanilha.GetSheetAt(0).LastRowNum)
        Assert.Equal(7.0, objPlanilha.GetSheetAt(0).GetRow(1).GetCell(2).NumericCellValue)
    End Sub

    ''' <summary>
    ''' Tools > Monitoring, online with a WUC211: Read fetches the device's register table once
    ''' through the online executor and shows it on the screen; its one decimal point (ENGDP,
    ''' register 40002) scales the rows marked TemPontoDecimal, as the cyclic read does.
    ''' </summary>
    <Fact>
    Public Sub Monitoracao_ReadOnceShowsTheDeviceRegisters()
        AbreModelo(24, "WUC211", 1)
        Using objDevice As New DispositivoStandIn(24)
            ' TYPIN (register 0) holds 7, ENGDP (register 1) 1, the input offset OFSIN (register 2) 1234.
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(7)))
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(1) & Chr(0) & Chr(1)))
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(2) & Chr(4) & Chr(210)))
            VaiOnline("02.08.16")
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuMonitoracao.PerformClick()))
                Espera(Function() Mod_General.MGE_CheckIsFormOpened("frmmonitoracao"))
                Dim objTela As frmmonitoracao = Forms.frmmonitoracao
                Dim objLinha As DataGridViewRow = objTela.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("colMnemonico").Value) = "OFSIN")
                objTela.cmdRead.PerformClick()
                Espera(Function() CStr(objLinha.Cells("colValor").Value) = CStr(123.4))
                Assert.Equal("TYPIN", CStr(objTela.DataGridView1.Rows(0).Cells("colMnemonico").Value))
                Assert.Equal("7", CStr(objTela.DataGridView1.Rows(0).Cells("colValor").Value))
            Finally
                VaiOffline()
                Fecha("frmmonitoracao")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Monitoring, online with a WUI101: Read scales its rows by its decimal point (ENGDP,
    ''' register 40002), as with the WUC211.
    ''' </summary>
    <Fact>
    Public Sub Monitoracao_ReadOnceScalesTheWUI101()
        AbreModelo(22, "WUI101", 1)
        Using objDevice As New DispositivoStandIn(22)
            ' ENGDP (register 1) holds 1, ENGHI (register 2) 1234.
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(1) & Chr(0) & Chr(1)))
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(2) & Chr(4) & Chr(210)))
            VaiOnline("02.08.16")
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuMonitoracao.PerformClick()))
                Espera(Function() Mod_General.MGE_CheckIsFormOpened("frmmonitoracao"))
                Dim objTela As frmmonitoracao = Forms.frmmonitoracao
                Dim objLinha As DataGridViewRow = objTela.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("colMnemonico").Value) = "ENGHI")
                objTela.cmdRead.PerformClick()
                Espera(Function() {"1234", CStr(123.4)}.Contains(CStr(objLinha.Cells("colValor").Value)))
                Assert.Equal(CStr(123.4), CStr(objLinha.Cells("colValor").Value))
            Finally
                VaiOffline()
                Fecha("frmmonitoracao")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Monitoring, online with a WTC211: Read scales each channel's rows by that channel's
    ''' own decimal point (PD0 to PD4, registers 40090 to 40099, not side by side).
    ''' </summary>
    <Fact>
    Public Sub Monitoracao_ReadOnceScalesEachWTC211Channel()
        AbreModelo(31, "WTC211", 1)
        Using objDevice As New DispositivoStandIn(31)
            ' Offsets of channels 1 and 3 (OF01, OF03) hold 1234; PD0 holds 1, PD2 (offset 96) 2.
            For Each intRegistro As Integer In {0, 2}
                Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(intRegistro) & Chr(4) & Chr(210)))
            Next
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(89) & Chr(0) & Chr(1)))
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(96) & Chr(0) & Chr(2)))
            VaiOnline("02.08.16")
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.mnuMonitoracao.PerformClick()))
                Espera(Function() Mod_General.MGE_CheckIsFormOpened("frmmonitoracao"))
                Dim objTela As frmmonitoracao = Forms.frmmonitoracao
                Dim objLinhas As Dictionary(Of String, DataGridViewRow) = objTela.DataGridView1.Rows.Cast(Of DataGridViewRow)().ToDictionary(Function(r) CStr(r.Cells("colMnemonico").Value))
                objTela.cmdRead.PerformClick()
                Espera(Function() CStr(objLinhas("OF01").Cells("colValor").Value) = CStr(123.4))
                Assert.Equal(CStr(12.34), CStr(objLinhas("OF03").Cells("colValor").Value))
            Finally
                VaiOffline()
                Fecha("frmmonitoracao")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Monitoring Alarms, online with a WUC711: its read has frmMain's poll bring the alarm
    ''' states into the LEDs (bit n of MSA1 is channel n + 1), and the relay buttons send the reset
    ''' and force words to the relay register R101.
    ''' </summary>
    <Fact>
    Public Sub MonitAlarmes_ShowsTheAlarmStatesAndResetsAndForcesTheRelays()
        NovoArquivo("WUC711/V1")
        Using objDevice As New DispositivoStandIn(2)
            ' Alarm 1 on in channels 1 and 3 (MSA1, register 239).
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(239) & Chr(0) & Chr(5)))
            VaiOnline("02.06.03")
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.MnuMonitAlarms.PerformClick()))
                Espera(Function() Mod_General.MGE_CheckIsFormOpened("frmMonit_Alarmes"))
                Dim objTela As frmMonit_Alarmes = Forms.frmMonit_Alarmes
                Assert.True(objTela.cmdForceRele1.Visible)

                objTela.cmdLeitura.PerformClick()
                Espera(Function() Aceso(objTela.VbWidgetAl1C1) And Aceso(objTela.VbWidgetAl1C3))
                Assert.False(Aceso(objTela.VbWidgetAl1C2))
                objTela.cmdLeitura.PerformClick()
                Assert.Equal(0, Mod_Comm.gintOnLineStatus And Mod_Comm.gcstOLUpdateStatusAlarm)

                objTela.cmdResetRele1.PerformClick()
                Espera(Function() objDevice.Registro().Contains("RX 00 00 00 00 00 06 01 06 00 F2 00 01"))
                objTela.cmdForceRele2.PerformClick()
                Espera(Function() objDevice.Registro().Contains("RX 00 00 00 00 00 06 01 06 00 F2 00 08"))
            Finally
                VaiOffline()
                Fecha("frmMonit_Alarmes", "frmWUC711Explorer")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' frmMonit_Alarmes' own read of the alarm words (Sub_ReadAlarmesWUI211, what its timer runs), from a
    ''' device that takes the connection and never answers: once the attempts are spent the failure is
    ''' shown, and the timer is left off instead of starting the next read.
    ''' </summary>
    <Fact>
    Public Sub MonitAlarmes_NoReplyToTheReadIsAFailure()
        NovoArquivo("WUC711/V1")
        Using objDevice As New DispositivoStandIn(2)
            Dim objMudo As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, Mod_Comm.gintENPort + 1)
            Dim objTela As frmMonit_Alarmes = Forms.frmMonit_Alarmes
            Try
                objMudo.Start()
                Mod_Comm.gintENPort += 1S
                objTela.tmrWUI211Alarme.Enabled = True
                Dim intMSA1, intMSA2, intSR01 As Integer
                Assert.Contains(Mod_General.GetStrings(99 + Mod_General.gintLanguage),
                                ProgramaTeste.FechaCaixas(Sub() objTela.Sub_ReadAlarmesWUI211(intMSA1, intMSA2, intSR01)))
                Assert.False(objTela.tmrWUI211Alarme.Enabled)
            Finally
                objTela.tmrWUI211Alarme.Enabled = False
                objMudo.Stop()
                Fecha("frmMonit_Alarmes", "frmWUC711Explorer")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' File > Save As, then File > Save, offline while a status bit other than the online one is still
    ''' set (bit 64, which a calibration screen's Ler button sets): the file is written at once, not
    ''' queued for an online poll that does not run.
    ''' </summary>
    <Fact>
    Public Sub File_SaveOfflineWithAReadBitSetWritesTheFile()
        AbreModelo(24, "WUC211", 1)
        Dim objMain As frmMain = Forms.frmMain
        Dim strArquivo As String = Path.Combine(NovaPasta(), "leitura.wbs")
        objMain.sub_AjustaMenuToolBar(objMain.mnuFileSaveAs, , True)
        ReDim Mod_Comm.gAsyncCmmdSend(0)
        Mod_Comm.gintOnLineStatus = 64
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileSaveAs.PerformClick(), strArquivo))
            Assert.True(File.Exists(strArquivo))
            File.Delete(strArquivo)
            objMain.Sub_IndicarMudanca(True)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileSave.PerformClick()))
            Assert.True(File.Exists(strArquivo))
            Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))
        Finally
            Mod_Comm.gintOnLineStatus = 0
            ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileClose.PerformClick())
        End Try
    End Sub

    ''' <summary>The LED of a status widget: its one StopLight's one Bulb.</summary>
    Private Shared Function Aceso(ByVal objWidget As GraphicsServer.GSNet.Widgets.VBWidgetWin) As Boolean
        Return CType(objWidget.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0).IsActive
    End Function

    ''' <summary>
    ''' Tools > Calibração, online with a WUI211/V2: a registered operator logs in (the device takes the
    ''' calibration password), then zero, the 10 V span and channel 1's 20 mA span go to the device
    ''' with the reply shown in their fields, the serial number is written and the calibration saved.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_LoginZeroSpansSerialAndSave()
        AbreModelo(6, "WUI211", 2)
        Dim strUsuario As String = NovoOperador(1)
        Using objDevice As New DispositivoStandIn(6)
            VaiOnline("02.09.00")
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.MnuCalibracao.PerformClick()))
                Dim objTela As frmGeneralCalibration = Forms.frmGeneralCalibration
                Assert.True(objTela.Visible)
                Assert.False(objTela.gbCalibracao.Visible)
                objTela.txtUsuario.Text = strUsuario
                objTela.txtSenha.Text = "s1"
                objTela.btnLogin.PerformClick()
                Espera(Function() objTela.gbCalibracao.Visible)
                Assert.Equal("Ana Lima", objTela.lblnomeCompleto.Text)
                Assert.Contains("RX 00 00 00 00 00 07 01 40 27 0F 00 00 00", objDevice.Registro())

                objTela.tabCalibracao.SelectedTab = objTela.tabGeral
                objTela.cmdZero.PerformClick()
                Espera(Function() objDevice.Registro().Contains("RX 00 00 00 00 00 08 01 40 27 0F 01 00 00 00"))
                objTela.txtSpan10V.Text = ""
                objTela.cmdSpan10V.PerformClick()
                Espera(Function() objTela.txtSpan10V.Text = "0")

                objTela.tabCalibracao.SelectedTab = objTela.tabCorrente
                objTela.txtSpanCorrente_20mA_C1.Text = ""
                objTela.cmdSpanCorrente_20mA_C1.PerformClick()
                Espera(Function() objTela.txtSpanCorrente_20mA_C1.Text = "0")

                objTela.tabCalibracao.SelectedTab = objTela.TabTrocaSerial
                objTela.nUDSerial.Value = 4711
                objTela.cmdEnviarSerial.PerformClick()
                Espera(Function() objDevice.Registro().Contains("RX 00 00 00 00 00 08 01 40 27 0F 18 00 12 67"))

                objTela.cmdSalvar.PerformClick()
                Espera(Function() objDevice.Registro().Contains("RX 00 00 00 00 00 07 01 40 27 0F 14 00 00"))
            Finally
                VaiOffline()
                Fecha("frmGeneralCalibration")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Tools > Calibração, online with a WUI211/V2: an A/D reference voltage typed with its unit
    ''' ("1,5 V") gets the range message and nothing goes to the device; 1,5 then goes out as 1500 mV.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_ReferenceVoltageNotANumberGetsTheRangeMessage()
        AbreModelo(6, "WUI211", 2)
        Dim strUsuario As String = NovoOperador(1)
        Using objDevice As New DispositivoStandIn(6)
            VaiOnline("02.09.00")
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmMain.MnuCalibracao.PerformClick()))
                Dim objTela As frmGeneralCalibration = Forms.frmGeneralCalibration
                objTela.txtUsuario.Text = strUsuario
                objTela.txtSenha.Text = "s1"
                objTela.btnLogin.PerformClick()
                Espera(Function() objTela.gbCalibracao.Visible)

                objTela.tabCalibracao.SelectedTab = objTela.tabGeral
                objTela.txtTensaoRefAD.Text = "1,5 V"
                Assert.Equal(Mod_General.GetStrings(250 + Mod_General.gintLanguage), Assert.Single(ProgramaTeste.FechaCaixas(Sub() objTela.cmdTensaoRefAD.PerformClick())))
                Assert.DoesNotContain(" 01 40 27 0F 13 ", objDevice.Registro())
                objTela.txtTensaoRefAD.Text = "1,5"
                objTela.cmdTensaoRefAD.PerformClick()
                Espera(Function() objDevice.Registro().Contains("RX 00 00 00 00 00 08 01 40 27 0F 13 00 05 DC"))
            Finally
                VaiOffline()
                Fecha("frmGeneralCalibration")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' An operator account (Ana Lima, password s1) of the level given in the program's Users.mdb, as
    ''' Tools > Gerenciador registers it; returns its user name.
    ''' </summary>
    Private Shared Function NovoOperador(ByVal pintNivel As Integer) As String
        Dim strUsuario As String = "op" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Users.mdb"))
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("Cadastros", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.AddNew()
            rs.Fields("Nome").Value = "Ana"
            rs.Fields("Sobrenome").Value = "Lima"
            rs.Fields("Usuário").Value = strUsuario
            rs.Fields("Senha").Value = frmADLogger.SenhaCifrada("s1")
            rs.Fields("Level").Value = pintNivel
            rs.Update()
            rs.Close()
        Finally
            objBanco.Close()
        End Try
        Return strUsuario
    End Function

    ''' <summary>
    ''' User screens, from the WUC211 Explorer's Animação menu: a new screen is named and opened, a
    ''' gauge is placed on it and bound to a register (TYPIN, 40001), and once the screen runs online
    ''' frmMain's poll moves the gauge to the device's value; stopped, then deleted.
    ''' </summary>
    <Fact>
    Public Sub TelaUsuario_WidgetBoundToARegisterMovesOnline()
        NovoArquivo("WUC211/V1")
        Dim objExplorer As frmWUC211_Explorer = Forms.frmWUC211_Explorer
        Dim objArvore As TreeView = objExplorer.trwWUC211Config
        Dim objAnimacao As TreeNode = objArvore.Nodes.Find("nAnimation", True)(0)
        Using objDevice As New DispositivoStandIn(24)
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(37)))
            Try
                CliqueDireito(objArvore, objAnimacao)
                RespondeTela(Of frmScreenPropriedade)(Sub() objExplorer.MnuNovo.PerformClick(),
                    Sub(objPropriedade)
                        objPropriedade.txtName.Text = "Linha"
                        objPropriedade.txtComentario.Text = "Tanque"
                        objPropriedade.cmdOk.PerformClick()
                    End Sub)
                Assert.Equal("Linha", objAnimacao.Nodes(0).Text)
                Assert.Equal(1, Contagem("SELECT * FROM TelasDef WHERE Indice = 0 AND Nome = 'Linha'"))
                Dim objTela As frmScreen = CType(Mod_General.MGE_GetFormOpened("Tela_0"), frmScreen)

                ' The gauge (4th kind) placed, then clicked and bound to TYPIN.
                objTela.ImageListBoxControl1.SelectedIndex = 3
                Dim objGauge As Object = Nothing
                For Each objItem As Object In objTela.VbWidgetWin1.Widget.DeviceList
                    If objItem.DeviceName = "Gauge_V_1" Then objGauge = objItem
                Next
                Assert.True(objGauge.IsVisible)
                GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(objTela.VbWidgetWin1,
                    {New MouseEventArgs(MouseButtons.Left, 1, objGauge.Location.X + 20, objGauge.Location.Y + 20, 0)})
                RespondeTela(Of frmScreenMenu)(Sub() objTela.MnuObjectPropriety.PerformClick(),
                    Sub(objMenu)
                        objMenu.chkAnimate.Checked = True
                        For i As Integer = 0 To objMenu.cmbGetVariable.Items.Count - 1
                            objMenu.cmbGetVariable.SelectedIndex = i
                            If objMenu.cmbGetVariable.SelectedItem.Col1() = "40001" Then Exit For
                        Next
                        objMenu.txtLimMax.Text = "50"
                        objMenu.cmdOk.PerformClick()
                    End Sub)
                Assert.Equal(1, Contagem("SELECT * FROM TelaControleDef WHERE IndiceTela = 0 AND Tipo = 4 AND Instancia = 1 AND Habilitado = -1 AND Var1 = 40001 AND [Max] = 50"))

                VaiOnline("02.08.16")
                CliqueDireito(objArvore, objAnimacao.Nodes(0))
                objExplorer.MnuRun.PerformClick()
                Espera(Function() objGauge.NeedleList.Item(0).Value = 37)
                CliqueDireito(objArvore, objAnimacao.Nodes(0))
                objExplorer.mnuParar.PerformClick()
                Assert.Equal(0, Mod_Comm.gintOnLineStatus And Mod_Comm.gcstOLAnimation)

                CliqueDireito(objArvore, objAnimacao.Nodes(0))
                objExplorer.MnuDeletar.PerformClick()
                Assert.Equal(0, objAnimacao.Nodes.Count)
                Assert.Equal(0, Contagem("SELECT * FROM TelaControleDef WHERE IndiceTela = 0"))
            Finally
                VaiOffline()
                Fecha("Tela_0", "frmWUC211_Explorer", "frmWUC211_Config")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Two user screens on the WUC211 Explorer, the first one selected: a right click on the second
    ''' (the tree does not select it) and Deletar remove the second screen, not the first.
    ''' </summary>
    <Fact>
    Public Sub TelaUsuario_DeletarRemovesTheScreenRightClicked()
        NovoArquivo("WUC211/V1")
        Dim objExplorer As frmWUC211_Explorer = Forms.frmWUC211_Explorer
        Dim objArvore As TreeView = objExplorer.trwWUC211Config
        Dim objAnimacao As TreeNode = objArvore.Nodes.Find("nAnimation", True)(0)
        Try
            For Each strNome As String In {"Linha", "Tanque"}
                CliqueDireito(objArvore, objAnimacao)
                RespondeTela(Of frmScreenPropriedade)(Sub() objExplorer.MnuNovo.PerformClick(),
                    Sub(objPropriedade)
                        objPropriedade.txtName.Text = strNome
                        objPropriedade.cmdOk.PerformClick()
                    End Sub)
            Next
            objArvore.SelectedNode = objAnimacao.Nodes(0)
            GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(objArvore,
                {New TreeNodeMouseClickEventArgs(objAnimacao.Nodes(1), MouseButtons.Right, 1, 0, 0)})
            objExplorer.MnuDeletar.PerformClick()
            Assert.Equal({"Linha"}, objAnimacao.Nodes.Cast(Of TreeNode)().Select(Function(objNo) objNo.Text).ToArray())
            Assert.Equal(1, Contagem("SELECT * FROM TelasDef WHERE Indice = 0 AND Nome = 'Linha'"))
            Assert.Equal(0, Contagem("SELECT * FROM TelasDef WHERE Nome = 'Tanque'"))

            CliqueDireito(objArvore, objAnimacao.Nodes(0))
            objExplorer.MnuDeletar.PerformClick()
        Finally
            Fecha("Tela_0", "Tela_1", "frmWUC211_Explorer", "frmWUC211_Config")
        End Try
    End Sub

    ''' <summary>
    ''' A user screen's Deletar removes the widget selected; pressed with nothing selected, it
    ''' removes no widget (not the one deleted before and placed again).
    ''' </summary>
    <Fact>
    Public Sub TelaUsuario_DeletarWithNothingSelectedKeepsTheWidgets()
        NovoArquivo("WUC211/V1")
        Dim objExplorer As frmWUC211_Explorer = Forms.frmWUC211_Explorer
        Dim objArvore As TreeView = objExplorer.trwWUC211Config
        Dim objAnimacao As TreeNode = objArvore.Nodes.Find("nAnimation", True)(0)
        Try
            CliqueDireito(objArvore, objAnimacao)
            RespondeTela(Of frmScreenPropriedade)(Sub() objExplorer.MnuNovo.PerformClick(),
                Sub(objPropriedade)
                    objPropriedade.txtName.Text = "Linha"
                    objPropriedade.cmdOk.PerformClick()
                End Sub)
            Dim objTela As frmScreen = CType(Mod_General.MGE_GetFormOpened("Tela_0"), frmScreen)
            Dim objClique As Action(Of Drawing.Point) =
                Sub(objPonto) GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(objTela.VbWidgetWin1,
                    {New MouseEventArgs(MouseButtons.Left, 1, objPonto.X, objPonto.Y, 0)})

            ' Two gauges placed; the second one clicked and deleted, then placed again.
            objTela.ImageListBoxControl1.SelectedIndex = 3
            objTela.ImageListBoxControl1.SelectedIndex = 3
            objClique(New Drawing.Point(180, 90))
            objTela.MnuDeletar.PerformClick()
            Assert.Equal(0, Contagem("SELECT * FROM TelaControleDef WHERE IndiceTela = 0 AND Tipo = 4 AND Instancia = 2"))
            objTela.ImageListBoxControl1.SelectedIndex = 3
            Assert.Equal(1, Contagem("SELECT * FROM TelaControleDef WHERE IndiceTela = 0 AND Tipo = 4 AND Instancia = 2"))

            ' A click on the empty screen selects nothing, and Deletar then removes no widget.
            objClique(New Drawing.Point(600, 500))
            objTela.MnuDeletar.PerformClick()
            Assert.Equal(2, Contagem("SELECT * FROM TelaControleDef WHERE IndiceTela = 0 AND Tipo = 4"))

            CliqueDireito(objArvore, objAnimacao.Nodes(0))
            objExplorer.MnuDeletar.PerformClick()
        Finally
            Fecha("Tela_0", "frmWUC211_Explorer", "frmWUC211_Config")
        End Try
    End Sub

    ''' <summary>
    ''' User screens of the WTC211 and the WCC201: Animação > Novo, named in frmScreenPropriedade,
    ''' gives the new screen its node in the Explorer's tree; then deleted.
    ''' </summary>
    <Fact>
    Public Sub TelaUsuario_NovaNoWTC211ENoWCC201()
        For Each strModelo As String In {"WTC211", "WCC201"}
            NovoArquivo(strModelo & "/V1")
            Dim objExplorer As Form = Mod_General.MGE_GetFormOpened("frm" & strModelo & "_Explorer")
            Dim objArvore As TreeView = objExplorer.Controls.Find("trw" & strModelo & "Config", True)(0)
            Dim objAnimacao As TreeNode = objArvore.Nodes.Find("nAnimation", True)(0)
            Try
                CliqueDireito(objArvore, objAnimacao)
                RespondeTela(Of frmScreenPropriedade)(Sub() objExplorer.ContextMenuStrip.Items("MnuNovo").PerformClick(),
                    Sub(objPropriedade)
                        objPropriedade.txtName.Text = "Linha"
                        objPropriedade.cmdOk.PerformClick()
                    End Sub)
                Assert.Equal("Linha", objAnimacao.Nodes(0).Text)
                CliqueDireito(objArvore, objAnimacao.Nodes(0))
                objExplorer.ContextMenuStrip.Items("MnuDeletar").PerformClick()
            Finally
                Fecha("Tela_0", "frm" & strModelo & "_Explorer", "frm" & strModelo & "_Config")
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The same on a WUI101 V2 (Id 40), whose Explorer is the WUI101's: the screen named gets its node.
    ''' </summary>
    <Fact>
    Public Sub TelaUsuario_NovaNoWUI101V2()
        AbreModelo(40, "WUI101", 2)
        Dim objExplorer As frmWUI101_Explorer = Forms.frmWUI101_Explorer
        Dim objAnimacao As TreeNode = objExplorer.trwWUI101Config.Nodes.Find("nAnimation", True)(0)
        Try
            ProgramaTeste.FechaCaixas(Sub() objExplorer.Show())
            CliqueDireito(objExplorer.trwWUI101Config, objAnimacao)
            RespondeTela(Of frmScreenPropriedade)(Sub() objExplorer.MnuNovo.PerformClick(),
                Sub(objPropriedade)
                    objPropriedade.txtName.Text = "Linha"
                    objPropriedade.cmdOk.PerformClick()
                End Sub)
            Assert.Equal("Linha", objAnimacao.Nodes(0).Text)
            CliqueDireito(objExplorer.trwWUI101Config, objAnimacao.Nodes(0))
            objExplorer.MnuDeletar.PerformClick()
        Finally
            Fecha("Tela_0", "frmWUI101_Explorer", "frmWUI101_Config")
        End Try
    End Sub

    ''' <summary>
    ''' frmVBChart, the generic trend (offline, as the WED701 Explorer opens it): its History button makes
    ''' the history file; the user scale (frmEscalaUsuarioTrend) is kept for
    ''' the chart, and Zoom Out goes back to the automatic scale.
    ''' </summary>
    <Fact>
    Public Sub VBChart_HistoryFileUserScaleAndZoomOut()
        ' (The WUI211 editor's channel tabs show string-table boxes; they are not what this test checks.)
        NovoArquivo("WUI211/V1")
        Fecha("frmConfigWUI211")
        Dim strArquivo As String = Path.Combine(NovaPasta(), "trend.his")
        Dim objTela As frmVBChart = Forms.frmVBChart
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdHistorico.PerformClick()))
            Assert.Empty(Responde(Sub() Forms.frmHistorico.cmdNovo.PerformClick(), DialogResult.None, strArquivo))
            Assert.Equal(strArquivo, Mod_General.gstructDadosTrend.strPathFileHistoricoTrend)
            Fecha("frmHistorico")

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdEscUser.PerformClick()))
            Dim objEscala As frmEscalaUsuarioTrend = Forms.frmEscalaUsuarioTrend
            objEscala.optEscUser.Checked = True
            objEscala.ndVMaxX.Value = 80
            objEscala.ndVMinX.Value = -10
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objEscala.cmdOk.PerformClick()))
            Assert.Equal(1, Mod_General.gstrucChart.TipoEscala)
            Assert.Equal(80.0, CDbl(Mod_General.gstrucChart.EsUsVMaxY))
            Assert.Equal(-10.0, CDbl(Mod_General.gstrucChart.EsUsVMinY))
            objTela.cmdZoomOut.PerformClick()
            Assert.Equal(0, Mod_General.gstrucChart.TipoEscala)
        Finally
            Fecha("frmEscalaUsuarioTrend", "frmVBChart")
        End Try
    End Sub

    ''' <summary>
    ''' The trend's user scale (frmEscalaUsuarioTrend): a points-per-window number too large to be
    ''' taken falls back to 60 points, as other unusable numbers do, and OK closes the dialog.
    ''' </summary>
    <Fact>
    Public Sub VBChart_UserScaleTooManyPointsFallsBackTo60()
        NovoArquivo("WUI211/V1")
        Fecha("frmConfigWUI211")
        Dim objTela As frmVBChart = Forms.frmVBChart
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdEscUser.PerformClick()))
            Dim objEscala As frmEscalaUsuarioTrend = Forms.frmEscalaUsuarioTrend
            objEscala.txtQtdPontos.Text = "99999999999"
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objEscala.cmdOk.PerformClick()))
            Assert.Equal(60, Mod_General.gstrucChart.PontosJanela)
            Assert.False(objEscala.Visible)
        Finally
            Fecha("frmEscalaUsuarioTrend", "frmVBChart")
        End Try
    End Sub

    ''' <summary>
    ''' frmVBChart opened offline has Start off; going online turns Start on, as opening it online does.
    ''' </summary>
    <Fact>
    Public Sub VBChart_GoingOnlineEnablesStart()
        NovoArquivo("WUI211/V1")
        Fecha("frmConfigWUI211")
        Dim objTela As frmVBChart = Forms.frmVBChart
        Using objDevice As New DispositivoStandIn(1)
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
                Assert.False(objTela.cmdStart.Enabled)
                VaiOnline("02.08.16")
                Assert.True(objTela.cmdStart.Enabled)
                Assert.False(objTela.cmdStop.Enabled)
            Finally
                VaiOffline()
                Fecha("frmVBChart")
            End Try
        End Using
    End Sub

    ''' <summary>A right click on a tree node, as the user gives it (it selects the node first).</summary>
    Private Shared Sub CliqueDireito(ByVal objArvore As TreeView, ByVal objNo As TreeNode)
        objArvore.SelectedNode = objNo
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(objArvore,
            {New TreeNodeMouseClickEventArgs(objNo, MouseButtons.Right, 1, 0, 0)})
    End Sub

    ''' <summary>
    ''' Runs a routine of the program that shows the dialog T modally, and fills that dialog in with
    ''' objResposta as the user would.
    ''' </summary>
    Private Shared Sub RespondeTela(Of T As Form)(ByVal objRotina As Action, ByVal objResposta As Action(Of T))
        Dim blnRespondida As Boolean = False
        Dim tmrResponde As New System.Windows.Forms.Timer()
        tmrResponde.Interval = 100
        AddHandler tmrResponde.Tick,
            Sub()
                For Each objForm As T In Application.OpenForms.OfType(Of T)().ToList()
                    If objForm.Visible And Not blnRespondida Then
                        blnRespondida = True
                        objResposta(objForm)
                    End If
                Next
            End Sub
        tmrResponde.Start()
        Try
            objRotina()
        Finally
            tmrResponde.Dispose()
        End Try
        Assert.True(blnRespondida, GetType(T).Name & " was not shown")
    End Sub

    Private Shared Function Contagem(ByVal pstrSQL As String) As Integer
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(pstrSQL)
        Contagem = 0
        Do While Not rs.EOF
            Contagem += 1
            rs.MoveNext()
        Loop
        rs.Close()
    End Function

    ''' <summary>
    ''' Lets the program's timers and workers run until the condition holds (8 s at most).
    ''' </summary>
    Private Shared Sub Espera(ByVal objCondicao As Func(Of Boolean))
        ' A message box the program shows meanwhile is closed (MsgBox waits for a click) and told.
        Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(
            Sub()
                Dim dtmLimite As Date = Now.AddSeconds(8)
                Do Until objCondicao() Or Now > dtmLimite
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Loop
            End Sub)
        Assert.True(objCondicao(), "the program did not get there in time " & String.Join(" | ", lstCaixas))
    End Sub

    ''' <summary>
    ''' A sequence of pintPontos points recorded in a history file, as a chart's recording writes it.
    ''' </summary>
    Private Shared Sub GravaSequencia(ByVal pstrArquivo As String, ByVal pstrNome As String, ByVal pintId As Integer, ByVal pintSequencia As Integer, ByVal pintPontos As Integer)
        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(pstrArquivo)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset(pstrNome & "_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
            For i As Integer = 1 To pintPontos
                rs.AddNew()
                rs.Fields("Sequencia").Value = pintSequencia
                rs.Fields("Index").Value = i
                rs.Fields("Tipo_Equip").Value = pintId
                rs.Fields("Date_Time").Value = Now.AddSeconds(i)
                rs.Fields("Entrada").Value = 10 * i
                rs.Update()
            Next
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    Private Shared Function NovaPasta() As String
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "shared" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Return strPasta
    End Function

    ''' <summary>
    ''' Runs a routine of the program answering the modal boxes it shows, as the user would: each
    ''' message box with presposta (closed when None), each file dialog with the file pstrArquivo.
    ''' Returns the texts of the message boxes.
    ''' </summary>
    Private Shared Function Responde(ByVal objRotina As Action, ByVal presposta As DialogResult, Optional ByVal pstrArquivo As String = Nothing) As List(Of String)
        Dim lstCaixas As New List(Of String)
        Dim tmrResponde As New System.Windows.Forms.Timer()
        Dim enmCampos As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        tmrResponde.Interval = 100
        AddHandler tmrResponde.Tick,
            Sub()
                For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If objForm.GetType().Name.Contains("MessageBox") Then
                        Dim objCampo As Reflection.FieldInfo = objForm.GetType().GetField("msgbox_text", enmCampos)
                        lstCaixas.Add(If(objCampo Is Nothing, objForm.Text, CStr(objCampo.GetValue(objForm))))
                        If presposta = DialogResult.None Then objForm.Close() Else objForm.DialogResult = presposta
                    ElseIf objForm.GetType().Name = "DialogForm" AndAlso pstrArquivo IsNot Nothing Then
                        ' Mono's file dialog: its name box and its Open/Save button.
                        Dim objDialogo As Object = objForm.GetType().GetField("owner", enmCampos).GetValue(objForm)
                        CType(GetType(FileDialog).GetField("fileNameComboBox", enmCampos).GetValue(objDialogo), ComboBox).Text = pstrArquivo
                        CType(GetType(FileDialog).GetField("openSaveButton", enmCampos).GetValue(objDialogo), Button).PerformClick()
                    End If
                Next
            End Sub
        tmrResponde.Start()
        Try
            objRotina()
        Finally
            tmrResponde.Dispose()
        End Try
        Return lstCaixas
    End Function

    ''' <summary>
    ''' A copy of one of the databases the build ships next to the program.
    ''' </summary>
    Private Function CopiaBanco(ByVal strNome As String) As String
        Dim strPrograma As String = Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "shared" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Dim strCopia As String = Path.Combine(strPasta, strNome)
        File.Copy(Path.Combine(strPrograma, strNome), strCopia)
        Return strCopia
    End Function

End Class
