Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' Shared by the WED701, WGE701 and WMP511 tests: a screen's handler run as its control runs it,
''' the boxes and input boxes that a handler shows answered as a user would, and a wait on the
''' program's own events (the gateway's answers, a worker's end).
''' </summary>
Friend Module ApoioTela

    ''' <summary>Runs a private event handler of a screen, as its control (objOrigem, else the screen) would.</summary>
    Friend Sub Invoca(ByVal objTela As Object, ByVal pstrNome As String, Optional ByVal objArgs As EventArgs = Nothing, Optional ByVal objOrigem As Object = Nothing)
        objTela.GetType().GetMethod(pstrNome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(objTela, New Object() {If(objOrigem, objTela), If(objArgs, EventArgs.Empty)})
    End Sub

    ''' <summary>The same, each box it shows answered with OK; returns the boxes' texts.</summary>
    Friend Function RodaEvento(ByVal objTela As Object, ByVal pstrNome As String, Optional ByVal objArgs As EventArgs = Nothing, Optional ByVal objOrigem As Object = Nothing) As List(Of String)
        Return RespondeCaixas(Sub() Invoca(objTela, pstrNome, objArgs, objOrigem), "OK")
    End Function

    ''' <summary>
    ''' Runs a routine that shows modal boxes: each one (a message box or an input box) gets
    ''' pstrTexto typed into its text box, if it has one, and its button pstrBotao clicked.
    ''' Returns the boxes' texts.
    ''' </summary>
    Friend Function RespondeCaixas(ByVal objRotina As Action, ByVal pstrBotao As String, Optional ByVal pstrTexto As String = Nothing) As List(Of String)
        Dim lstCaixas As New List(Of String)
        Dim tmrResponde As New Timer()
        tmrResponde.Interval = 100
        AddHandler tmrResponde.Tick,
            Sub()
                For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not objForm.Modal Then Continue For
                    Dim objCampo As FieldInfo = objForm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Dim strTexto As String = If(objCampo Is Nothing, "", CStr(objCampo.GetValue(objForm)))
                    Dim objBotao As Button = Nothing
                    For Each objControle As Control In objForm.Controls
                        If TypeOf objControle Is Label Then strTexto = objControle.Text
                        If TypeOf objControle Is TextBox AndAlso pstrTexto IsNot Nothing Then objControle.Text = pstrTexto
                        If TypeOf objControle Is Button AndAlso objControle.Text = pstrBotao Then objBotao = CType(objControle, Button)
                    Next
                    lstCaixas.Add(strTexto)
                    If objBotao Is Nothing Then objForm.Close() Else objBotao.PerformClick()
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
    ''' Runs the queued commands through the online executor, then empties the queue, as frmMain's
    ''' online timer does (the tests keep that timer off); each box is answered with pstrBotao; returns
    ''' the boxes' texts.
    ''' </summary>
    Friend Function ExecutaFila(Optional ByVal pstrBotao As String = "OK") As List(Of String)
        Dim lstCaixas As List(Of String) = RespondeCaixas(
            Sub()
                For Each objCmd As Mod_Comm.gtypOnLineAsyncStructure In Mod_Comm.gAsyncCmmdSend.Skip(1).ToArray()
                    Mod_Comm.MDOSub_OnlineCmdAssincrono(objCmd.CommandIndex, objCmd.Buffer, objCmd.TimeOut)
                Next
            End Sub, pstrBotao)
        ReDim Mod_Comm.gAsyncCmmdSend(0)
        Return lstCaixas
    End Function

    ''' <summary>Lets the screen's events run until the condition holds, for at most the seconds given.</summary>
    Friend Function EsperaAte(ByVal objCondicao As Func(Of Boolean), ByVal pintSegundos As Integer) As Boolean
        Dim dtmLimite As Date = Now.AddSeconds(pintSegundos)
        Do Until objCondicao() Or Now > dtmLimite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return objCondicao()
    End Function

    ''' <summary>Closes a screen; a box that its closing shows (a field's validation) is answered with OK.</summary>
    Friend Sub Fecha(ByVal objTela As Form)
        RespondeCaixas(Sub() objTela.Close(), "OK")
    End Sub

    ''' <summary>A new empty folder.</summary>
    Friend Function PastaNova() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "pasta" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

End Module

''' <summary>
''' WED701 data logger (id 21), against the device stand-in's "DL200" text port 6342 (the screens
''' always dial it): the rules' configuration, the device address, the connection test, the rules'
''' download and upload, acquisition start and stop, the status LEDs of frmMain's worker, battery,
''' clock, and the memory card (list, download, delete, format).
''' </summary>
Public Class WED701Tests

    Public Sub New()
        AbreModelo(21, "WED701", 1)
        ModSub_CopiaTabela("WED701_Comm", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", "WED701_Comm")
        gblnBaixarArquivoWED701 = False
    End Sub

    ''' <summary>The stand-in as a WED701 on port 6342, its memory card the given folder.</summary>
    Private Shared Function Logger(ByVal pstrCartao As String) As DispositivoStandIn
        Dim objDevice As New DispositivoStandIn(21, "--port 0 --wed-port 6342 --files """ & pstrCartao & """")
        Mod_Comm.gintENPort = 6342
        Return objDevice
    End Function

    ''' <summary>The Comm screen, online as its commands require.</summary>
    Private Shared Function Tela() As frmWED701_Comm
        Dim objTela As frmWED701_Comm = Garravel.My.MyProject.Forms.frmWED701_Comm
        objTela.Show()
        Mod_Comm.gintOnLineStatus = 1
        ReDim Mod_Comm.gAsyncCmmdSend(0)
        ' frmMain's online timer, left running by a test that went online, would run the queue itself.
        Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = False
        Return objTela
    End Function



    Private Shared Function Regra(ByVal pintRegra As Integer, ByVal pstrCampo As String) As Object
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("SELECT * FROM WED701_Config WHERE Regra = " & pintRegra, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Regra = rs.Fields(pstrCampo).Value
        rs.Close()
    End Function

    Private Shared Sub DefineRegra(ByVal pintRegra As Integer, ByVal pstrCampo As String, ByVal objValor As Object)
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("SELECT * FROM WED701_Config WHERE Regra = " & pintRegra, DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.Edit()
        rs.Fields(pstrCampo).Value = objValor
        rs.Update()
        rs.Close()
    End Sub

    ''' <summary>
    ''' Config: a rule edited on the screen is saved into its WED701_Config row and shown again.
    ''' </summary>
    <Fact>
    Public Sub Config_RuleIsSavedAndShownAgain()
        Dim objTela As frmWED701_Config = Garravel.My.MyProject.Forms.frmWED701_Config
        objTela.Show()
        Assert.True(objTela.FunBlnGetBDDadosCanal(2))
        objTela.nUDREndFinal.Value = 20
        Assert.True(objTela.FunBlnSalvarBDDadosCanal(2))
        Assert.Equal(20, CInt(Regra(2, "EndFinal")))
        Assert.Equal(9, CInt(Regra(1, "EndFinal")))

        Assert.True(objTela.FunBlnGetBDDadosCanal(1))
        Assert.Equal(9D, objTela.nUDREndFinal.Value)
        Assert.True(objTela.FunBlnGetBDDadosCanal(2))
        Assert.Equal(20D, objTela.nUDREndFinal.Value)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Device address: Apply keeps the IP and mask in WED701_Comm, the link dials the new IP, and
    ''' the screen opened again shows them.
    ''' </summary>
    <Fact>
    Public Sub Address_IsKeptAndDialled()
        Dim objTela As frmWED701_Comm = Tela()
        objTela.txtIPAddress.Text = "127.0.0.2"
        objTela.txtMask.Text = "255.255.0.0"
        RodaEvento(objTela, "cmdComSettApply_Click")
        Assert.Equal("127.0.0.2", Mod_General.gstrENIP)
        Assert.Equal("127.0.0.2", objTela.txtIPAtual.Text)
        objTela.Close()

        objTela = Tela()
        Assert.Equal("127.0.0.2", objTela.txtIPAddress.Text)
        Assert.Equal("255.255.0.0", objTela.txtMask.Text)
        objTela.Close()
    End Sub

    ''' <summary>Test connection, offline: the device's status answer is reported as a good connection.</summary>
    <Fact>
    Public Sub TestConnection_ReportsTheDevice()
        Dim objTela As frmWED701_Comm = Tela()
        Mod_Comm.gintOnLineStatus = 0
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            Assert.Equal({"Conexão OK!"}, RespondeCaixas(Sub() Invoca(objTela, "cmdTesteConexao_Click"), "OK"))
            Assert.Contains("|DL200 STATUS|", objDevice.Registro())
        End Using
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Rules: the download sends each checked rule ("DL200 CONFn"); the upload reads all four back
    ''' ("DL200 UPLOADn") into WED701_Config.
    ''' </summary>
    <Fact>
    Public Sub Rules_DownloadThenUpload_ComeBackFromTheDevice()
        DefineRegra(2, "EndFinal", 20)
        Dim objTela As frmWED701_Comm = Tela()
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            objTela.chkRegra1.Checked = True
            objTela.chkRegra2.Checked = True
            objTela.chkRegra3.Checked = False
            objTela.chkRegra4.Checked = False
            Assert.Empty(RespondeCaixas(Sub() objTela.FunBlnDwlConfigRegras(), "OK"))
            Assert.Contains("|DL200 CONF2 ", objDevice.Registro())
            Assert.DoesNotContain("|DL200 CONF3 ", objDevice.Registro())

            DefineRegra(2, "EndFinal", 5)
            Assert.Empty(RespondeCaixas(Sub() objTela.FunBlnUplConfigRegras(), "OK"))
            Assert.Contains("|DL200 UPLOAD4|", objDevice.Registro())
        End Using
        Assert.Equal(20, CInt(Regra(2, "EndFinal")))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Rules: "LOG_A" and "LOG_B" both go to the device as "LOG", so Download refuses them and
    ''' sends no rule.
    ''' </summary>
    <Fact>
    Public Sub Rules_NamesAlikeBeforeTheUnderscoreAreRefused()
        DefineRegra(1, "NomeArquivo", "LOG_A")
        DefineRegra(2, "NomeArquivo", "LOG_B")
        Dim objTela As frmWED701_Comm = Tela()
        objTela.tabComm.SelectedTab = objTela.tabDownUpl
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            objTela.chkRegra1.Checked = True
            objTela.chkRegra2.Checked = True
            objTela.cmdDownload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdDwlRegras, UltimoComando().CommandIndex)
            Assert.Equal({"Existem nomes de arquivos repetidos. Este download não pode continuar. Por favor escolha outro nome para as regras repetidas!"}, ExecutaFila())
            Assert.DoesNotContain("|DL200 CONF", objDevice.Registro())
        End Using
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Rules: a rule whose end address is empty goes out with end 000, not with the end of the rule
    ''' sent before it (rule 1's 009).
    ''' </summary>
    <Fact>
    Public Sub Rules_AnEmptyFieldIsNotTakenFromTheRuleBefore()
        DefineRegra(2, "EndFinal", DBNull.Value)
        Dim objTela As frmWED701_Comm = Tela()
        objTela.tabComm.SelectedTab = objTela.tabDownUpl
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            objTela.chkRegra1.Checked = True
            objTela.chkRegra2.Checked = True
            objTela.chkRegra3.Checked = False
            objTela.chkRegra4.Checked = False
            objTela.cmdDownload.PerformClick()
            Assert.Empty(ExecutaFila())
            Assert.Contains("|DL200 CONF1 001 000 009 001 ", objDevice.Registro())
            Assert.Contains("|DL200 CONF2 001 000 000 001 ", objDevice.Registro())
        End Using
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Explorer: a right click on a rule while the tree's root is selected (a right click does not
    ''' move the selection) is taken without an error.
    ''' </summary>
    <Fact>
    Public Sub Explorer_RightClickOnARuleWithTheRootSelected()
        Mod_Comm.gintOnLineStatus = 0
        Dim objExplorer As frmWED701_Explorer = Garravel.My.MyProject.Forms.frmWED701_Explorer
        objExplorer.Show()
        objExplorer.trwWED701Config.SelectedNode = objExplorer.trwWED701Config.Nodes(0)
        Dim objRegra As TreeNode = objExplorer.trwWED701Config.Nodes(0).Nodes(0).Nodes(1)
        Assert.Empty(RodaEvento(objExplorer, "trwWED701Config_NodeMouseClick", New TreeNodeMouseClickEventArgs(objRegra, MouseButtons.Right, 1, 0, 0), objExplorer.trwWED701Config))
        Garravel.My.MyProject.Forms.frmWED701_Config.Close()
        objExplorer.Close()
    End Sub

    ''' <summary>
    ''' Explorer: a rule whose ID is empty does not load; leaving it for another rule keeps its
    ''' stored row, not the half-filled screen.
    ''' </summary>
    <Fact>
    Public Sub Explorer_ARuleThatDidNotLoadIsNotSavedOver()
        DefineRegra(2, "ID", DBNull.Value)
        DefineRegra(2, "EndFinal", 20)
        Mod_Comm.gintOnLineStatus = 0
        Dim objExplorer As frmWED701_Explorer = Garravel.My.MyProject.Forms.frmWED701_Explorer
        objExplorer.Show()
        Dim objRegras As TreeNodeCollection = objExplorer.trwWED701Config.Nodes(0).Nodes(0).Nodes
        RespondeCaixas(Sub() objExplorer.trwWED701Config.SelectedNode = objRegras(1), "OK")
        RespondeCaixas(Sub() objExplorer.trwWED701Config.SelectedNode = objRegras(2), "OK")
        Assert.Equal(20, CInt(Regra(2, "EndFinal")))
        Garravel.My.MyProject.Forms.frmWED701_Config.Close()
        objExplorer.Close()
    End Sub

    ''' <summary>
    ''' Acquisition: rule 4's Start and Stop queue rule 4's commands, and the executor sends
    ''' "DL200 CAPTURE4" and "DL200 STOP4".
    ''' </summary>
    <Fact>
    Public Sub Acquisition_Rule4StartsAndStops()
        Dim objTela As frmWED701_Comm = Tela()
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            RodaEvento(objTela, "cmdAquiR4Iniciar_Click")
            Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdIniciarRegra4, UltimoComando().CommandIndex)
            Assert.Empty(ExecutaFila())
            RodaEvento(objTela, "cmdAquiR4Parar_Click")
            Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdPararRegra4, UltimoComando().CommandIndex)
            Assert.Empty(ExecutaFila())
            Dim strRegistro As String = objDevice.Registro()
            Assert.Contains("|Start Log4 Append OK.|", strRegistro)
            Assert.Contains("|Stop Log4 OK.|", strRegistro)
        End Using
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Acquisition: Start pressed again on rule 2 while it logs is taken as done ("Log2 already it
    ''' was initiated."), with no error box.
    ''' </summary>
    <Fact>
    Public Sub Acquisition_Rule2StartedAgainWhileLogging()
        Dim objTela As frmWED701_Comm = Tela()
        objTela.tabComm.SelectedTab = objTela.tabIniPararAqui
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            objTela.cmdAquiR2Iniciar.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdIniciarRegra2, UltimoComando().CommandIndex)
            Assert.Empty(ExecutaFila())
            objTela.cmdAquiR2Iniciar.PerformClick()
            Assert.Empty(ExecutaFila())
            Assert.Contains("|Log2 already it was initiated.|", objDevice.Registro())
        End Using
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Status: frmMain's WED701 worker reads "DL200 STATUS" and lights the status screen's LED of
    ''' each rule that logs.
    ''' </summary>
    <Fact>
    Public Sub Status_WorkerLightsTheLoggingRules()
        Dim objTela As frmWED701_MonitoraStatus = Garravel.My.MyProject.Forms.frmWED701_MonitoraStatus
        objTela.Show()
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            Assert.True(Mod_WED701.FunBlnSendCmdIniciarRegra(1))
            Assert.True(Mod_WED701.FunBlnSendCmdIniciarRegra(4))
            Mod_Comm.gintOnLineStatus = Mod_Comm.gcstOnlineState Or Mod_Comm.gcstOLUpdateStatusAlarm
            Dim objWorker As System.ComponentModel.BackgroundWorker = Garravel.My.MyProject.Forms.frmMain.bgwThread_Comm_Status_WED701
            objWorker.RunWorkerAsync()
            Assert.True(EsperaAte(Function() Not objWorker.IsBusy And objTela.lblStatusRegra1.Text <> "", 10))
            Mod_Comm.gintOnLineStatus = 0
        End Using
        Assert.Equal("Logando", objTela.lblStatusRegra1.Text)
        Assert.Equal("Não Logando", objTela.lblStatusRegra2.Text)
        Dim objLuz As GraphicsServer.GSNet.Widgets.StopLight = objTela.VbWidgetSRegra4.Widget.DeviceList.Item(0)
        Assert.True(objLuz.BulbList.GetBulb(0).IsActive)
        objTela.Close()
    End Sub

    ''' <summary>Battery: the voltage read is shown in volts.</summary>
    <Fact>
    Public Sub Battery_IsShownInVolts()
        Dim objTela As frmWED701_Comm = Tela()
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            RodaEvento(objTela, "cmdLerVoltBat_Click")
            Assert.Empty(ExecutaFila())
        End Using
        Assert.Equal(CStr(3.6!) & " V", objTela.lblVoltsBat.Text)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Clock: the date and time set on the screen go to the device, and a read shows them back;
    ''' "Relógio PC" puts the PC's date and time on the screen, and Send sends those.
    ''' </summary>
    <Fact>
    Public Sub Clock_IsSetAndReadBack()
        Dim objTela As frmWED701_Comm = Tela()
        Using objDevice As DispositivoStandIn = Logger(PastaNova())
            objTela.dtpDataRelogioPC.Value = New Date(2024, 3, 5)
            objTela.dtpTimeRelogioPC.Value = New Date(2024, 3, 5, 14, 7, 0)
            RodaEvento(objTela, "cmdEnviarRelogio_Click")
            Assert.Empty(ExecutaFila())
            Assert.Contains("|DL200 TIME SET 14:07:00, 05/03/2024.|", objDevice.Registro())
            objTela.lblDataHora.Text = ""

            RodaEvento(objTela, "cmdLerDataHora_Click")
            Assert.Empty(ExecutaFila())
            Assert.StartsWith("Time: 05/03/2024 14:07:0", objTela.lblDataHora.Text)

            Dim dtmAntes As Date = Now
            RodaEvento(objTela, "cmdRelogioPC_Click")
            Dim dtmDepois As Date = Now
            RodaEvento(objTela, "cmdEnviarRelogio_Click")
            Assert.Empty(ExecutaFila())
            Dim strRegistro As String = objDevice.Registro()
            Assert.Contains({dtmAntes, dtmDepois}.Select(Function(d) d.ToString("'|DL200 TIME SET 'HH':'mm':'ss', 'dd'/'MM'/'yyyy'.|'")),
                            Function(strCmd) strRegistro.Contains(strCmd))
        End Using
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Memory: Download all brings each listed file, frame by frame, into the chosen folder.
    ''' </summary>
    <Fact>
    Public Sub Memory_DownloadAllBringsTheFiles()
        Dim strCartao As String = PastaNova()
        Dim strDados As String = "FORMAT: N" & vbCrLf & String.Join(vbCrLf, Enumerable.Range(1, 120).Select(Function(i) "10:00:" & i & ";" & (i * 7)))
        File.WriteAllText(Path.Combine(strCartao, "REGRA1.TXT"), strDados)
        Dim strPasta As String = PastaNova()
        Dim objTela As frmWED701_Comm = Tela()
        Using objDevice As DispositivoStandIn = Logger(strCartao)
            RodaEvento(objTela, "cmdExplorarMem_Click")
            ExecutaFila()
            objTela.txtFileOpened.Text = strPasta
            RodaEvento(objTela, "MnuBaixarTodos_Click")
            Assert.Equal(Mod_Comm.gCmmd618_DL200_BAIXAR_TODOS_ARQUIVOS, UltimoComando().CommandIndex)
            Assert.Empty(ExecutaFila())
        End Using
        Assert.StartsWith(strDados, File.ReadAllText(Path.Combine(strPasta, "REGRA1.TXT")))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Memory: Download all with no folder chosen (its dialog cancelled) warns once and brings
    ''' nothing, not even the files listed by the Download all before.
    ''' </summary>
    <Fact>
    Public Sub Memory_DownloadAllWithNoFolderBringsNothing()
        Dim strCartao As String = PastaNova()
        File.WriteAllText(Path.Combine(strCartao, "REGRA1.TXT"), "FORMAT: N")
        File.WriteAllText(Path.Combine(strCartao, "REGRA2.TXT"), "FORMAT: N")
        Dim strPasta As String = PastaNova()
        Dim objTela As frmWED701_Comm = Tela()
        Using objDevice As DispositivoStandIn = Logger(strCartao)
            RodaEvento(objTela, "cmdExplorarMem_Click")
            ExecutaFila()
            objTela.txtFileOpened.Text = strPasta
            objTela.ListView1.Items(0).Selected = True
            Assert.True(objTela.MnuBaixarTodos.Available)
            RespondeCaixas(Sub() objTela.MnuBaixarTodos.PerformClick(), "OK")
            ExecutaFila()
            Array.ForEach(Directory.GetFiles(strPasta), AddressOf File.Delete)
            objTela.txtFileOpened.Text = ""
            Assert.Equal({"É necessário selecionar um caminho para download do arquivo!"}, RespondeCaixas(Sub() objTela.MnuBaixarTodos.PerformClick(), "OK"))
            Assert.Empty(ExecutaFila())
        End Using
        Assert.Empty(Directory.GetFiles(strPasta))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Memory: Download file brings the selected file, frame by frame, into the chosen folder,
    ''' through the screen's own download worker; a file of that name there is replaced once the
    ''' user answers Yes.
    ''' </summary>
    <Fact>
    Public Sub Memory_DownloadTheSelectedFile()
        Dim strCartao As String = PastaNova()
        Dim strDados As String = "FORMAT: N" & vbCrLf & String.Join(vbCrLf, Enumerable.Range(1, 120).Select(Function(i) "10:00:" & i & ";" & (i * 7)))
        File.WriteAllText(Path.Combine(strCartao, "REGRA1.TXT"), "FORMAT: N")
        File.WriteAllText(Path.Combine(strCartao, "REGRA2.TXT"), strDados)
        Dim strPasta As String = PastaNova()
        File.WriteAllText(Path.Combine(strPasta, "REGRA2.TXT"), "velho")
        Dim objTela As frmWED701_Comm = Tela()
        Using objDevice As DispositivoStandIn = Logger(strCartao)
            RodaEvento(objTela, "cmdExplorarMem_Click")
            ExecutaFila()
            objTela.txtFileOpened.Text = strPasta
            objTela.ListView1.Items(1).Selected = True
            ' Mono's PerformClick clicks a hidden item too.
            Assert.True(objTela.MnuBaixarFile.Available)
            Dim lstCaixas As List(Of String) = RespondeCaixas(
                Sub()
                    objTela.MnuBaixarFile.PerformClick()
                    Assert.True(EsperaAte(Function() Not objTela.bgwThread_Comm_Baixar_WED701.IsBusy, 10))
                End Sub, "Yes")
            Assert.Contains("Arquivo recebido com sucesso!", lstCaixas)
            Assert.Contains("|DL200 DWL REGRA2.TXT|", objDevice.Registro())
        End Using
        Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = False
        Assert.StartsWith(strDados, File.ReadAllText(Path.Combine(strPasta, "REGRA2.TXT")))
        Assert.Equal(1, objTela.ListView1.Items(1).ImageIndex)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Memory: Download file asked while frmMain's status poll runs starts once the poll has ended,
    ''' so the two never share the link.
    ''' </summary>
    <Fact>
    Public Sub Memory_DownloadWaitsForTheStatusPoll()
        Dim strCartao As String = PastaNova()
        File.WriteAllText(Path.Combine(strCartao, "REGRA1.TXT"), "FORMAT: N")
        Dim objTela As frmWED701_Comm = Tela()
        Dim objStatus As System.ComponentModel.BackgroundWorker = Garravel.My.MyProject.Forms.frmMain.bgwThread_Comm_Status_WED701
        Dim blnJuntos As Boolean
        Using objDevice As DispositivoStandIn = Logger(strCartao)
            RodaEvento(objTela, "cmdExplorarMem_Click")
            ExecutaFila()
            objTela.txtFileOpened.Text = PastaNova()
            objTela.ListView1.Items(0).Selected = True
            RespondeCaixas(
                Sub()
                    objStatus.RunWorkerAsync()
                    objTela.MnuBaixarFile.PerformClick()
                    blnJuntos = objTela.bgwThread_Comm_Baixar_WED701.IsBusy And objStatus.IsBusy
                    EsperaAte(Function() Not objTela.bgwThread_Comm_Baixar_WED701.IsBusy And Not objStatus.IsBusy, 10)
                End Sub, "OK")
        End Using
        Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = False
        objTela.Close()
        Assert.False(blnJuntos)
    End Sub

    ''' <summary>
    ''' Memory: Delete with the list still empty warns and queues nothing; "DL200 DIR" fills the
    ''' list with each file's name and size; the selected file is deleted from the card; Format
    ''' empties it.
    ''' </summary>
    <Fact>
    Public Sub Memory_DeleteAFileThenFormat()
        Dim strCartao As String = PastaNova()
        File.WriteAllText(Path.Combine(strCartao, "REGRA1.TXT"), "FORMAT: N")
        File.WriteAllText(Path.Combine(strCartao, "REGRA2.TXT"), New String("b"c, 80))
        Dim objTela As frmWED701_Comm = Tela()
        Using objDevice As DispositivoStandIn = Logger(strCartao)
            Assert.Equal({"Não existe arquivo selecionado! Função Apagar arquivo não pode continuar."}, RespondeCaixas(Sub() objTela.MnuDeletar.PerformClick(), "OK"))
            Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))
            RodaEvento(objTela, "cmdExplorarMem_Click")
            Assert.Empty(ExecutaFila())
            Assert.Equal(2, objTela.ListView1.Items.Count)
            Assert.Equal("REGRA2.TXT", objTela.ListView1.Items(1).Text)
            Assert.Equal("80", objTela.ListView1.Items(1).SubItems(1).Text)
            objTela.ListView1.Items(1).Selected = True
            RodaEvento(objTela, "MnuDeletar_Click")
            Assert.Equal({"Arquivo apagado com sucesso."}, ExecutaFila())
            Assert.Equal({"REGRA1.TXT"}, Directory.GetFiles(strCartao).Select(Function(f) Path.GetFileName(f)))

            RespondeCaixas(Sub() Invoca(objTela, "cmdFormatarMem_Click"), "Yes")
            Assert.Equal(Mod_Comm.gCmmd615_DL200_FORMATA_MEMORIA, UltimoComando().CommandIndex)
            ExecutaFila()
        End Using
        Assert.Empty(Directory.GetFiles(strCartao))
        objTela.Close()
    End Sub

End Class

''' <summary>
''' WGE701 gateway (Tools > Gateway), against the device stand-in's discovery on UDP 4048: find the
''' devices, view a device's port, send changed parameters, unlock the MAC and serial, choose the
''' PC's network card, and upload the configuration of a WED701 found behind it.
''' </summary>
Public Class WGE701Tests

    Public Sub New()
        ProgramaTeste.Abre()
        Mod_Comm.gintOnLineStatus = 0
        Mod_General.gstrIP_InterfaceSel = "127.0.0.1"
    End Sub

    ''' <summary>The stand-in answering the discovery as the model given, with its options.</summary>
    Private Shared Function Gateway(ByVal pintId As Integer, Optional ByVal pstrOpcoes As String = "") As DispositivoStandIn
        Return New DispositivoStandIn(pintId, "--port 0 --udp-port 4048 " & pstrOpcoes)
    End Function

    ''' <summary>The gateway screen after Find (its broadcast sent at once, as its timer does) has listed the device.</summary>
    Private Shared Function Localiza() As frmWGE701
        Dim objTela As frmWGE701 = Garravel.My.MyProject.Forms.frmWGE701
        objTela.Show()
        RodaEvento(objTela, "cmdLocalizar_Click")
        RodaEvento(objTela, "tmrSendCmd_Tick")
        Assert.True(EsperaAte(Function() objTela.trwGate.Nodes.Find("C1", True).Length > 0, 8))
        Return objTela
    End Function

    ''' <summary>Clicks a device's node in the tree.</summary>
    Private Shared Sub Seleciona(ByVal objTela As frmWGE701, ByVal pstrNo As String)
        Dim objNo As TreeNode = objTela.trwGate.Nodes.Find(pstrNo, True)(0)
        RodaEvento(objTela, "trwGate_NodeClick", New TreeNodeMouseClickEventArgs(objNo, MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>A device's node shows its network settings, serial number, firmware and its port's settings.</summary>
    <Fact>
    Public Sub Node_ShowsTheDeviceAndItsPort()
        Using objDevice As DispositivoStandIn = Gateway(16, "--baud 19200 --parity EVEN --serial 321")
            Dim objTela As frmWGE701 = Localiza()
            Seleciona(objTela, "C1")
            Assert.Equal("127.0.0.1", objTela.txtIPAddress.Text)
            Assert.Equal("02.00.00.00.00.01", objTela.txtMacAddress.Text)
            Assert.Equal({255, 0, 0, 0}, objTela.txtMask.Text.Split("."c).Select(Function(p) CInt(p)))
            Assert.Equal("321", objTela.txtSerialShow.Text)
            Assert.Equal("V2.8.16", objTela.lblFirmVersionShow.Text)
            Assert.Equal("19200", objTela.cmbBR_C1.Text)
            Assert.Equal("EVEN", objTela.cmbParidade_C1.Text)
            Assert.Equal("500", objTela.txtTimeOut_C1.Text)
            Fecha(objTela)
        End Using
    End Sub

    ''' <summary>
    ''' Send: the changed port settings go out in " ChangeALL"; the gateway takes them, and the new
    ''' search that its answer starts shows them.
    ''' </summary>
    <Fact>
    Public Sub Send_ChangesThePortSettings()
        Using objDevice As DispositivoStandIn = Gateway(16)
            Dim objTela As frmWGE701 = Localiza()
            Seleciona(objTela, "C1")
            objTela.cmbBR_C1.SelectedIndex = 3
            objTela.txtTimeOut_C1.Text = "800"
            RodaEvento(objTela, "cmdEnviar_Click")
            Assert.Equal("Stop", objTela.cmdEnviar.Text)
            RodaEvento(objTela, "tmrCmdChangePrm_Tick")
            Assert.True(EsperaAte(Function() Mod_General.typDataCurrent.GetLength(1) > 1 AndAlso Mod_General.typDataCurrent(0, 1).TimeOut = 800, 8))
            Assert.Equal(3, CInt(Mod_General.typDataCurrent(0, 1).BR))
            Assert.Contains("| ChangeALL", objDevice.Registro())
            Fecha(objTela)
        End Using
    End Sub

    ''' <summary>A port's tab left with its timeout box empty still keeps the port's other settings.</summary>
    <Fact>
    Public Sub Tabs_AnEmptyTimeoutKeepsThePortSettings()
        Using objDevice As DispositivoStandIn = Gateway(16, "--gateway-type 20")
            Dim objTela As frmWGE701 = Localiza()
            objTela.trwGate.SelectedNode = objTela.trwGate.Nodes.Find("C1", True)(0)
            Seleciona(objTela, "C1")
            objTela.tabGeneral.SelectedTabPage = objTela.tabGenModbus
            objTela.tabModbus.SelectedTabPage = objTela.tabCanal1
            objTela.txtTimeOut_C1.Text = ""
            objTela.cmbParidade_C1.SelectedIndex = 2
            objTela.tabModbus.SelectedTabPage = objTela.tabCanal2
            Assert.Equal(2, CInt(Mod_General.typDataCurrent(0, 1).Parity))
            Fecha(objTela)
        End Using
    End Sub

    ''' <summary>Stop ends a send even when a field was changed to a wrong value meanwhile.</summary>
    <Fact>
    Public Sub Send_StopsWithAWrongField()
        Using objDevice As DispositivoStandIn = Gateway(16)
            Dim objTela As frmWGE701 = Localiza()
            Seleciona(objTela, "C1")
            RodaEvento(objTela, "cmdEnviar_Click")
            Assert.Equal("Stop", objTela.cmdEnviar.Text)
            objTela.txtTimeOut_C1.Text = "70000"
            Assert.Empty(RodaEvento(objTela, "cmdEnviar_Click"))
            Assert.Equal("Send", objTela.cmdEnviar.Text)
            Assert.False(objTela.tmrCmdChangePrm.Enabled)
            Fecha(objTela)
        End Using
    End Sub

    ''' <summary>The MAC and the serial number open for editing with the password only.</summary>
    <Fact>
    Public Sub Password_UnlocksMacAndSerial()
        Dim objTela As frmWGE701 = Garravel.My.MyProject.Forms.frmWGE701
        objTela.Show()
        Assert.True(objTela.txtMacAddress.ReadOnly)
        Assert.Empty(RespondeCaixas(Sub() Invoca(objTela, "cmdPasswordNet_Click"), "OK", "002eml").Where(Function(s) s.Contains("Wrong")))
        Assert.False(objTela.txtMacAddress.ReadOnly)
        Assert.False(objTela.cmdPasswordNet.Enabled)

        Assert.Contains("Wrong password!", RespondeCaixas(Sub() Invoca(objTela, "cmdPwSerial_Click"), "OK", "1234"))
        Assert.True(objTela.txtSerialShow.ReadOnly)
        Assert.True(objTela.cmdPwSerial.Enabled)
        Fecha(objTela)
    End Sub

    ''' <summary>The password is taken as typed: its upper-case form leaves the MAC read-only.</summary>
    <Fact>
    Public Sub Password_UpperCaseIsRefused()
        Using objDevice As DispositivoStandIn = Gateway(16)
            Dim objTela As frmWGE701 = Localiza()
            Seleciona(objTela, "C1")
            Assert.Contains("Wrong password!", RespondeCaixas(Sub() objTela.cmdPasswordNet.PerformClick(), "OK", "002EML"))
            Assert.True(objTela.txtMacAddress.ReadOnly)
            Fecha(objTela)
        End Using
    End Sub

    ''' <summary>Interfaces: the PC's network cards are listed; the one chosen is where the search goes out.</summary>
    <Fact>
    Public Sub Interfaces_TheChosenCardIsKept()
        Dim objGateway As frmWGE701 = Garravel.My.MyProject.Forms.frmWGE701
        objGateway.Show()
        Mod_General.gstrIP_InterfaceSel = ""
        Dim objTela As frmWGE701_Interfaces = Garravel.My.MyProject.Forms.frmWGE701_Interfaces
        objTela.Show()
        Dim objLinha As DataGridViewRow = objTela.dgViewInterfaces.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "127.0.0.1")
        objTela.dgViewInterfaces.ClearSelection()
        objLinha.Selected = True
        RodaEvento(objTela, "dgViewInterfaces_Click")
        RodaEvento(objTela, "cmdCancel_Click")
        Assert.Equal("127.0.0.1", Mod_General.gstrIP_InterfaceSel)
        Assert.Equal("Interface Card Selected: 127.0.0.1", objGateway.TSL_InterfaceCard.Text)
        Fecha(objGateway)
    End Sub

    ''' <summary>
    ''' Find broadcasts " RequestIP"; the WED701's answer ends the search and becomes a node with its
    ''' address. Upload Config of that WED701: it becomes the open configuration, its rules read from
    ''' the device.
    ''' </summary>
    <Fact>
    Public Sub UploadConfig_OpensTheWED701WithItsRules()
        Using objDevice As DispositivoStandIn = Gateway(21, "--wed-port 6342")
            Dim objTela As frmWGE701 = Localiza()
            Assert.Equal("WED701: IP: 127.0.0.1", objTela.trwGate.Nodes.Find("C1", True)(0).Text)
            Assert.Equal(21, CInt(Mod_General.typDataCurrent(0, 1).ID))
            Assert.Equal("Find", objTela.cmdLocalizar.Text)
            Assert.Contains("| RequestIP from ", objDevice.Registro())
            Seleciona(objTela, "C1")
            Assert.True(objTela.cmdUploadConfig.Visible)
            RespondeCaixas(Sub() Invoca(objTela, "cmdUploadConfig_Click"), "No")
            Assert.Contains("|DL200 UPLOAD4|", objDevice.Registro())
        End Using
        Dim intId As Integer = 0
        Dim strNome As String = ""
        Mod_Comm.Sub_GetIDandNomeEqui(intId, strNome)
        Assert.Equal(21, intId)
        Assert.True(MGE_CheckIsFormOpened("frmWED701_Explorer"))
        ' The stand-in's rules were never configured: it gives zeros.
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("SELECT * FROM WED701_Config WHERE Regra = 1", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Assert.Equal(0, CInt(rs.Fields("EndFinal").Value))
        rs.Close()
        Garravel.My.MyProject.Forms.frmWED701_Comm.Close()
        Garravel.My.MyProject.Forms.frmWED701_Explorer.Close()
        Mod_Comm.gintOnLineStatus = 0
    End Sub

    ''' <summary>
    ''' Upload Config of a WUC712 found behind the gateway: its configuration is read from the
    ''' address the gateway gave (on port 502, where this path always dials) and opens online.
    ''' </summary>
    <Fact>
    Public Sub UploadConfig_OpensTheWUC712Online()
        Using objDevice As DispositivoStandIn = Gateway(26, "--port 502")
            Dim objTela As frmWGE701 = Localiza()
            Assert.Equal("WUC712: IP: 127.0.0.1", objTela.trwGate.Nodes.Find("C1", True)(0).Text)
            Seleciona(objTela, "C1")
            Assert.True(objTela.cmdUploadConfig.Visible)
            RespondeCaixas(Sub() Invoca(objTela, "cmdUploadConfig_Click"), "No")
            Assert.Contains("tcp:502 RX ", objDevice.Registro())
        End Using
        Dim intId As Integer = 0
        Dim strNome As String = ""
        Mod_Comm.Sub_GetIDandNomeEqui(intId, strNome)
        Assert.Equal(26, intId)
        Assert.Equal(1, Mod_Comm.gintOnLineStatus And 1)
        Assert.True(MGE_CheckIsFormOpened("frmWUC712Explorer"))
        Garravel.My.MyProject.Forms.frmWUC712Explorer.Close()
        Mod_Comm.gintOnLineStatus = 0
    End Sub

End Class
