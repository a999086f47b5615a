Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit
Imports Garravel

''' <summary>
''' The program up in the test process, as its start leaves it (frmMain shown, its Load run: the language,
''' the INI, DB_Inst_N with Constante.mdb and Trab.mdb), and its online executor run as frmMain's timer
''' runs it. Under the test runner the first argument of the command line is the test assembly, which
''' frmMain_Load opens as a configuration file: the box that tells it is no such file is closed.
''' </summary>
Friend Module ProgramaTeste

    Private mobjMain As frmMain
    Private mstrAppPath As String
    Private mstrAppPathDB As String

    Friend Sub Abre()
        LiberaTelas()
        ' My.Forms is one object a thread ([ThreadStatic]), and the tests run on more than one thread
        ' (xunit's workers, the STA threads of some classes): every thread gets the one frmMain.
        If mobjMain IsNot Nothing AndAlso Not mobjMain.IsDisposed Then
            Garravel.My.MyProject.Forms.m_frmMain = mobjMain
            ' A test before went online and back: offline, the link is free again for this one, and
            ' no tick of the online timer is left to come (offline, a tick takes the link down and
            ' empties the command queue).
            If (Mod_Comm.gintOnLineStatus And 1) = 0 Then
                Mod_Comm.gblnIsCommPolling.IsCommPoll = False
                mobjMain.tmrOnLineComm.Enabled = False
            End If
            ' A test class that moved the databases to a folder of its own: back to the folder that
            ' frmMain_Load made.
            If Mod_General.gstrAppPathDB <> mstrAppPathDB Then
                Mod_General.gstrAppPath = mstrAppPath
                Mod_General.gstrAppPathDB = mstrAppPathDB
                Mod_General.gdbConst = DAODBEngine_definst.OpenDatabase(mstrAppPathDB & "Constante.mdb")
                Mod_General.gdbTrab = DAODBEngine_definst.OpenDatabase(mstrAppPathDB & "Trab.mdb")
            End If
            If Not mobjMain.Visible Then FechaCaixas(Sub() mobjMain.Show())
            Exit Sub
        End If
        ' frmMain_Load takes its data folder from My.Application.Info: under xunit's -noappdomain that is
        ' the runner's folder, with shadow copying a copy of the assemblies alone; the load then fails and
        ' its End ends the run with no results.
        If Not File.Exists(Path.Combine(Garravel.My.MyProject.Application.Info.DirectoryPath, "Linguagem.mdb")) Then
            Throw New InvalidOperationException("No Linguagem.mdb in " & Garravel.My.MyProject.Application.Info.DirectoryPath & ": run the tests with -noshadow, in an AppDomain (no -noappdomain).")
        End If
        If mobjMain Is Nothing Then
            AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf Fecha
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf Falha
        End If
        mobjMain = Garravel.My.MyProject.Forms.frmMain
        FechaCaixas(Sub() mobjMain.Show())
        mstrAppPath = Mod_General.gstrAppPath
        mstrAppPathDB = Mod_General.gstrAppPathDB
    End Sub

    ''' <summary>
    ''' Under Mono a font that nothing holds any more is freed on the finalizer thread, and libgdiplus
    ''' frees it (GdipDeleteFont) while this thread makes the fonts of a new screen: the two meet in
    ''' fontconfig and corrupt the heap (the suite's native crashes, each as a test began). The screens
    ''' closed so far are let go here, and their fonts freed while nothing else draws.
    ''' </summary>
    Friend Sub LiberaTelas()
        Dim objTelas As Object = Garravel.My.MyProject.Forms
        For Each objCampo As Reflection.FieldInfo In objTelas.GetType().GetFields()
            Dim objTela As System.Windows.Forms.Form = TryCast(objCampo.GetValue(objTelas), System.Windows.Forms.Form)
            If objTela IsNot Nothing AndAlso objTela.IsDisposed Then objCampo.SetValue(objTelas, Nothing)
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' An exception that an event of the program's forms lets out (a Load, a timer's Tick, a click
    ''' that came as a message) is handed here by Windows Forms. With no handler Mono prints it and
    ''' runs Application.Exit, which closes frmMain in the middle of the run (its FormClosing then
    ''' waits on the save box): it goes on to the test instead.
    ''' </summary>
    Private Sub Falha(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Throw New InvalidOperationException("A form's event failed: " & e.Exception.Message, e.Exception)
    End Sub

    ''' <summary>
    ''' Before the test domain unloads. Under Mono a ToolStripControlHost (frmMain's status-bar progress
    ''' bar, once a download has shown it) disposes its hosted control from its own finalizer, and that
    ''' control's back buffer has a finalizer too: at the unload both run, the second fails in
    ''' DestroyOffscreenDrawable and the unload times out. The forms are disposed first, while the
    ''' display is still up.
    ''' </summary>
    Private Sub Fecha(ByVal sender As Object, ByVal e As EventArgs)
        For Each objForm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
            objForm.Dispose()
        Next
        mobjMain.Dispose()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' Runs one queued command through the online executor, as tmrOnLineComm_Tick does. Returns the
    ''' texts of the message boxes it showed.
    ''' </summary>
    Friend Function Executa(ByVal pintCommandIndex As Integer, ByVal pstrBuffer As String) As List(Of String)
        Return FechaCaixas(Sub() Mod_Comm.MDOSub_OnlineCmdAssincrono(pintCommandIndex, pstrBuffer, 1000))
    End Function

    ''' <summary>
    ''' Runs a routine of the program, closing each message box it shows (MsgBox waits for a click);
    ''' returns their texts. A file dialog it shows gets the file pstrArquivo, as the user types it.
    ''' </summary>
    Friend Function FechaCaixas(ByVal objRotina As Action, Optional ByVal pstrArquivo As String = Nothing) As List(Of String)
        Dim lstCaixas As New List(Of String)
        Dim tmrFecha As New System.Windows.Forms.Timer()
        Dim enmCampos As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        tmrFecha.Interval = 100
        AddHandler tmrFecha.Tick,
            Sub()
                For Each objForm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
                    If objForm.GetType().Name.Contains("MessageBox") Then
                        Dim objCampo As Reflection.FieldInfo = objForm.GetType().GetField("msgbox_text", enmCampos)
                        lstCaixas.Add(If(objCampo Is Nothing, objForm.Text, CStr(objCampo.GetValue(objForm))))
                        objForm.Close()
                    ElseIf pstrArquivo IsNot Nothing AndAlso objForm.GetType().Name = "DialogForm" AndAlso objForm.Visible Then
                        ' Mono's file dialog: its name box and its Open/Save button.
                        Dim objDialogo As Object = objForm.GetType().GetField("owner", enmCampos).GetValue(objForm)
                        CType(GetType(System.Windows.Forms.FileDialog).GetField("fileNameComboBox", enmCampos).GetValue(objDialogo), System.Windows.Forms.ComboBox).Text = pstrArquivo
                        CType(GetType(System.Windows.Forms.FileDialog).GetField("openSaveButton", enmCampos).GetValue(objDialogo), System.Windows.Forms.Button).PerformClick()
                    End If
                Next
            End Sub
        tmrFecha.Start()
        Try
            objRotina()
        Finally
            tmrFecha.Dispose()
        End Try
        Return lstCaixas
    End Function

End Module

''' <summary>
''' The program's start and its core: Sub Main and frmMain_Load, the INI file, the port check of
''' Mod_Comm and the online executor.
''' </summary>
Public Class CoreTests
    Implements IDisposable

    ' The settings that these tests change go back as they were for the tests that follow: the
    ' program stays up in the test process.
    Private ReadOnly mobjRestaura As Action = GuardaConfiguracao()

    Public Sub Dispose() Implements IDisposable.Dispose
        mobjRestaura()
    End Sub

    Private Shared Function GuardaConfiguracao() As Action
        Dim strAppPath As String = Mod_General.gstrAppPath
        Dim strHistNome() As String = If(Mod_General.gstrFileHistoryName Is Nothing, Nothing, CType(Mod_General.gstrFileHistoryName.Clone(), String()))
        Dim strHistPasta() As String = If(Mod_General.gstrFileHistoryPath Is Nothing, Nothing, CType(Mod_General.gstrFileHistoryPath.Clone(), String()))
        Dim bytTipo As Byte = Mod_Comm.gbytTipoConexao
        Dim strPorta As String = Mod_Comm.gstrNumPortaCom
        Dim lngTimeOut As Integer = Mod_Comm.glngTimeOutUser
        Dim intRetrans As Integer = Mod_Comm.gbytNumRetrans
        Dim strIP As String = Mod_General.gstrENIP
        Dim intPorta As Short = Mod_Comm.gintENPort
        Return Sub()
                   Mod_General.gstrAppPath = strAppPath
                   ' Before frmMain's first Load the list is not made yet: the one that Load made stays.
                   If strHistNome IsNot Nothing Then
                       Mod_General.gstrFileHistoryName = strHistNome
                       Mod_General.gstrFileHistoryPath = strHistPasta
                   End If
                   Mod_Comm.gbytTipoConexao = bytTipo
                   Mod_Comm.gstrNumPortaCom = strPorta
                   Mod_Comm.glngTimeOutUser = lngTimeOut
                   Mod_Comm.gbytNumRetrans = intRetrans
                   Mod_General.gstrENIP = strIP
                   Mod_Comm.gintENPort = intPorta
               End Sub
    End Function


    ''' <summary>
    ''' The program as it is started: frmMain_Load writes the default INI, copies Constante.mdb and
    ''' Branco.mdb into the first free DB_Inst_N folder, builds Trab.mdb there and logs its command
    ''' line as its last step; the program then keeps running until its window closes. It runs in
    ''' a copy of its folder (its start clears the DB_Inst_N folders that the tests' own use).
    ''' </summary>
    <Fact>
    Public Sub Start_RunsTheLoadSetupToItsEndAndKeepsRunning()
        Dim strDir As String = NovaPasta()
        For Each strArquivo As String In Directory.GetFiles(Path.GetDirectoryName(GetType(frmMain).Assembly.Location))
            If Not strArquivo.EndsWith(".INI", StringComparison.OrdinalIgnoreCase) Then File.Copy(strArquivo, Path.Combine(strDir, Path.GetFileName(strArquivo)))
        Next
        Dim strExe As String = Path.Combine(strDir, "Garravel.exe")
        Dim strLog As String = Path.Combine(strDir, "GarravelLogError.txt")
        Dim strIni As String = Path.Combine(strDir, "Garravel.INI")
        If File.Exists(strLog) Then File.Delete(strLog)

        Dim objInfo As New ProcessStartInfo("mono", """" & strExe & """")
        objInfo.UseShellExecute = False
        objInfo.WorkingDirectory = strDir
        objInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim objProcesso As Process = Process.Start(objInfo)
        Try
            Dim dtmLimite As Date = Now.AddSeconds(90)
            Do Until (File.Exists(strLog) AndAlso File.ReadAllText(strLog).Contains("Argumento 1")) Or Now > dtmLimite Or objProcesso.HasExited
                Threading.Thread.Sleep(250)
            Loop
            Assert.True(File.Exists(strLog) AndAlso File.ReadAllText(strLog).Contains("Argumento 1"), "frmMain_Load did not reach its end")
            Assert.True(File.Exists(strIni))
            Assert.True(File.Exists(Path.Combine(strDir, "DB_Inst_1", "Trab.mdb")))
            Assert.True(File.Exists(Path.Combine(strDir, "DB_Inst_1", "Constante.mdb")))
            Threading.Thread.Sleep(2000)
            Assert.False(objProcesso.HasExited, "the program ended after Sub Main")
        Finally
            If Not objProcesso.HasExited Then objProcesso.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Sub_INISave(False), as the program runs it on closing, keeps the settings and the recent-file
    ''' list, which Sub_INISetup reads back into the File menu at the next start.
    ''' </summary>
    <Fact>
    Public Sub Ini_SaveThenSetup_KeepsTheSettingsAndTheRecentFiles()
        Dim strDir As String = NovaPasta()
        File.WriteAllText(strDir & "Linha1.wbs", "")
        File.WriteAllText(strDir & "Linha2.wbs", "")
        File.WriteAllText(strDir & "Linha4.wbs", "")
        Mod_General.gstrAppPath = strDir
        ReDim Mod_General.gstrFileHistoryName(4)
        ReDim Mod_General.gstrFileHistoryPath(4)
        For intSlot As Integer = 0 To 3
            Mod_General.gstrFileHistoryPath(intSlot) = strDir
        Next
        Mod_General.gstrFileHistoryName(0) = "Linha1.wbs"
        Mod_General.gstrFileHistoryName(1) = "Linha2.wbs"
        ' Gone from disk: the entry after it moves up into its slot.
        Mod_General.gstrFileHistoryName(2) = "Linha3.wbs"
        Mod_General.gstrFileHistoryName(3) = "Linha4.wbs"
        Mod_Comm.gbytTipoConexao = 2
        Mod_Comm.glngTimeOutUser = 1500
        Mod_Comm.gbytNumRetrans = 5
        Mod_General.gstrENIP = "localhost"

        Using objForm As New frmMain
            objForm.Sub_INISave(False)
            Mod_Comm.gbytTipoConexao = 0
            Mod_Comm.glngTimeOutUser = 0
            Mod_Comm.gbytNumRetrans = 0
            Mod_General.gstrENIP = ""
            ReDim Mod_General.gstrFileHistoryName(4)
            ReDim Mod_General.gstrFileHistoryPath(4)

            objForm.Sub_INISetup()

            Assert.Equal(2, CInt(Mod_Comm.gbytTipoConexao))
            Assert.Equal(1500, Mod_Comm.glngTimeOutUser)
            Assert.Equal(5, Mod_Comm.gbytNumRetrans)
            Assert.Equal("localhost", Mod_General.gstrENIP)
            Assert.Equal("Linha1.wbs", Mod_General.gstrFileHistoryName(0))
            Assert.Equal(strDir & "Linha1.wbs", objForm.mnuHistoryFilePath0.ToolTipText)
            Assert.StartsWith("1. ", objForm.mnuHistoryFilePath0.Text)
            Assert.Equal(strDir & "Linha4.wbs", objForm.mnuHistoryFilePath2.ToolTipText)
            Assert.StartsWith("3. ", objForm.mnuHistoryFilePath2.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A serial port that cannot be opened is an error with its reason, also kept in
    ''' gblnErrorPortNumber; the network link needs no port.
    ''' </summary>
    <Fact>
    Public Sub Comm_PortCheck_SerialPortMissing_IsAnError()
        Dim blnErro As Boolean = False
        Dim strMsg As String = Nothing
        Mod_Comm.gbytTipoConexao = 1
        Mod_Comm.gstrNumPortaCom = "99"

        Mod_Comm.MCO_SubChecaPortaCom(blnErro, strMsg)
        Assert.True(blnErro)
        Assert.False(String.IsNullOrEmpty(strMsg))
        Assert.True(Mod_Comm.gblnErrorPortNumber)

        Mod_Comm.gbytTipoConexao = 2
        Mod_Comm.MCO_SubChecaPortaCom(blnErro, strMsg)
        Assert.False(blnErro)
        Assert.False(Mod_Comm.gblnErrorPortNumber)
    End Sub

    ''' <summary>
    ''' Download and upload queued by the WUC211 communication screen go through the executor to the
    ''' device: the download writes the settings into it (function 16 from register 0), the upload
    ''' reads them back into WUC211_Config, which the configuration screen shows.
    ''' </summary>
    <Fact>
    Public Sub Online_DownloadAndUploadQueuedByTheScreen_ReachTheDeviceAndComeBack()
        ProgramaTeste.Abre()
        ApoioModelo.AbreModelo(24, "WUC211", 1)
        DefineValor("WUC211_Config", "ENGHI", 750)
        Using objDevice As New DispositivoStandIn(24)
            Mod_Comm.gintOnLineStatus = 1
            Dim objTela As frmWUC211_Dwl_Up = Garravel.My.MyProject.Forms.frmWUC211_Dwl_Up
            objTela.Show()

            objTela.cmdDownload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWUC211, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Assert.Contains(" 01 10 00 00 ", objDevice.Registro())

            DefineValor("WUC211_Config", "ENGHI", 0)
            objTela.cmdUpload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWUC211, UltimoComando().CommandIndex)
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            objTela.Close()
        End Using
        Assert.Equal(750.0!, Valor("WUC211_Config", "ENGHI"))
    End Sub

    ''' <summary>
    ''' A calibration step queued by its screen (WUC211, span 10 V) goes to the device through the
    ''' executor, and the value and the converter count of the reply land in the screen's fields.
    ''' </summary>
    <Fact>
    Public Sub Online_CalibrationQueuedByTheScreen_ShowsTheReplyOnTheScreen()
        ProgramaTeste.Abre()
        Using objDevice As New DispositivoStandIn(24)
            Dim objTela As frmWUC211_Calibracao = Garravel.My.MyProject.Forms.frmWUC211_Calibracao
            objTela.Show()
            ' The steps show once the calibration password is accepted (liberarCalibração).
            objTela.gbCalibracao.Visible = True
            If Not objTela.tabCalibracao.TabPages.Contains(objTela.tabGeral) Then objTela.tabCalibracao.TabPages.Add(objTela.tabGeral)
            objTela.tabCalibracao.SelectedTab = objTela.tabGeral
            objTela.txtSpan10V.Text = ""
            objTela.txtSpanAD10V.Text = ""
            Mod_General.gintSenhaCalibWUC211 = 0
            Mod_Comm.gbytID = 1
            Mod_Comm.gintOnLineStatus = 1
            ReDim Mod_Comm.gAsyncCmmdSend(0)

            objTela.cmdSpan10V.PerformClick()

            Assert.Equal(1, UBound(Mod_Comm.gAsyncCmmdSend))
            Assert.Empty(ProgramaTeste.Executa(Mod_Comm.gAsyncCmmdSend(1).CommandIndex, Mod_Comm.gAsyncCmmdSend(1).Buffer))
            Assert.Contains("RX 00 00 00 00 00 07 01 40 00 00 07 00 00", objDevice.Registro())
            ' The stand-in measures nothing: it answers 0 and a count of 0.
            Assert.Equal("0", objTela.txtSpan10V.Text)
            Assert.Equal("0", objTela.txtSpanAD10V.Text)
            objTela.Close()
        End Using
    End Sub

    ''' <summary>
    ''' File > Save As writes the working database to the file chosen, which heads the recent-file
    ''' list; File > Close leaves no file open; a click on the file in the recent list, and File >
    ''' Open, each bring the saved configuration back into the working database.
    ''' </summary>
    <Fact>
    Public Sub File_SaveAsCloseThenOpen_BringTheConfigurationBack_AlsoFromTheRecentList()
        ApoioModelo.AbreModelo(24, "WUC211", 1)
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        Dim strArquivo As String = NovaPasta() & "linha.wbs"
        ' The menus as File > New leaves them (frmSelecEquip).
        objMain.Sub_EnableMenusStart(True)
        objMain.sub_AjustaMenuToolBar(objMain.mnuFileSaveAs, , True)
        gobjFileStatus.FileOpened = True
        ApoioModelo.DefineValor("WUC211_Config", "ENGHI", 750)
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileSaveAs.PerformClick(), strArquivo))
            Assert.True(File.Exists(strArquivo))
            Assert.Equal("linha.wbs", objMain.stBarTitle.Text)
            Assert.Equal(strArquivo, objMain.mnuHistoryFilePath0.ToolTipText)
            ' File > Save writes the saved file again where it was removed meanwhile.
            File.Delete(strArquivo)
            objMain.Sub_IndicarMudanca(True)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileSave.PerformClick()))
            Assert.True(File.Exists(strArquivo))

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileClose.PerformClick()))
            Assert.False(gobjFileStatus.FileOpened)
            Assert.False(objMain.mnuFileSaveAs.Enabled)
            ' What the working database holds after Close is not the file's.
            ApoioModelo.DefineValor("WUC211_Config", "ENGHI", 0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuHistoryFilePath0.PerformClick()))
            Assert.Equal(750.0!, ApoioModelo.Valor("WUC211_Config", "ENGHI"))
            Assert.True(gobjFileStatus.FileOpened)

            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileClose.PerformClick()))
            ApoioModelo.DefineValor("WUC211_Config", "ENGHI", 0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileOpen.PerformClick(), strArquivo))
            Assert.Equal(750.0!, ApoioModelo.Valor("WUC211_Config", "ENGHI"))
            Assert.Equal(strArquivo, gobjFileStatus.FilePath)
            ' The model's screen opens once its tag is confirmed on frmSelecEquip.
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Garravel.My.MyProject.Forms.frmSelecEquip.cmdFechar.PerformClick()))
            Assert.True(Mod_General.MGE_CheckIsFormOpened("frmWUC211_Explorer"))
        Finally
            FechaArquivo()
        End Try
    End Sub

    ''' <summary>
    ''' File > Open of a file of an older structure (a WUI211 file made from Branco.mdb without the
    ''' column Canal_Inicial of WUI211_Config) keeps the file as it was in a .B01 backup beside it,
    ''' tells so, adds the column to the file with its default in every row and opens it, changed.
    ''' </summary>
    <Fact>
    Public Sub FileOpen_OlderFile_IsUpgradedAndKeepsABackup()
        ProgramaTeste.Abre()
        ApoioModelo.FechaTelas()
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        Dim strArquivo As String = NovaPasta() & "painel.wbs"
        File.Copy(Mod_General.gstrAppPathDB & "Branco.mdb", strArquivo)
        Dim objBanco As DAO.Database = DAODBEngine_definst.OpenDatabase(strArquivo)
        objBanco.Execute("INSERT INTO Equipamento (EqIndex, EqId, Nome, Versao) VALUES (1, 1, 'WUI211', 1)")
        objBanco.Execute("INSERT INTO Information (VersionMajor, VersionMinor, VersionBuild, Revision) VALUES (0, 0, 0, 0)")
        objBanco.Execute("INSERT INTO WUI211_Config (IndexCanal) VALUES (1)")
        objBanco.Execute("ALTER TABLE WUI211_Config DROP COLUMN Canal_Inicial")
        objBanco.Close()
        Mod_Comm.gintOnLineStatus = 0
        gobjFileStatus.FileOpened = False
        Try
            Dim lstCaixas As List(Of String) = ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileOpen.PerformClick(), strArquivo)
            Assert.True(lstCaixas.Count = 1, String.Join(" | ", lstCaixas))
            Assert.Contains(strArquivo & ".B01", lstCaixas(0))
            Assert.Equal(strArquivo, gobjFileStatus.FilePath)
            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("WUI211_Config")
            Assert.Equal(1, CInt(rs.Fields("Canal_Inicial").Value))
            rs.Close()
            Assert.True(gobjFileStatus.Modified)
        Finally
            FechaArquivo()
        End Try
        objBanco = DAODBEngine_definst.OpenDatabase(strArquivo & ".B01")
        Try
            Assert.False(Mod_DataBase.MOD_FunBool_CampoExistente(objBanco, "WUI211_Config", "Canal_Inicial"))
            Assert.True(Mod_DataBase.MOD_FunBool_CampoExistente(objBanco, "WUI211_Config", "Tempo_Varredura"))
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' File > Open of a WMT305 file whose configuration lacks the parameter TEMPCOEF (but holds
    ''' SSCO1) brings its configuration table up to the current one.
    ''' </summary>
    <Fact>
    Public Sub FileOpen_WMT305FileMissingAParameter_IsUpgraded()
        ProgramaTeste.Abre()
        ApoioModelo.FechaTelas()
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        Dim strDir As String = NovaPasta()
        File.Copy(Mod_General.gstrAppPathDB & "Branco.mdb", strDir & "wmt.wbs")
        Dim objBanco As DAO.Database = DAODBEngine_definst.OpenDatabase(strDir & "wmt.wbs")
        objBanco.Execute("INSERT INTO Equipamento (EqIndex, EqId, Nome, Versao) VALUES (1, 36, 'WMT305', 1)")
        Mod_DataBase.ModSub_CopiaTabela("WMT305_Config", gdbConst, objBanco, strDir, "wmt.wbs", "WMT305_Config")
        Mod_DataBase.ModSub_CopiaTabela("WMT305_Modbus", gdbConst, objBanco, strDir, "wmt.wbs", "WMT305_Modbus")
        objBanco.Execute("DELETE FROM WMT305_Config WHERE Mnemonico = 'TEMPCOEF'")
        objBanco.Close()
        Mod_Comm.gintOnLineStatus = 0
        gobjFileStatus.FileOpened = False
        Try
            ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileOpen.PerformClick(), strDir & "wmt.wbs")
            Assert.Equal(strDir & "wmt.wbs", gobjFileStatus.FilePath)
            Assert.True(Mod_DataBase.MOD_NeedToUpdateAllConfigTable(gdbTrab, "WMT305_Config", "Mnemonico", "TEMPCOEF"))
        Finally
            FechaArquivo()
        End Try
    End Sub

    ''' <summary>
    ''' Tools > English keeps the language in the registry and re-translates frmMain's menus and the
    ''' open forms (Tools > Communication); Tools > Portuguese brings them back.
    ''' </summary>
    <Fact>
    Public Sub Language_SwitchRetranslatesTheOpenFormsAndIsKept()
        ProgramaTeste.Abre()
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        Dim objChave As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Fenbenix\Garravel")
        Mod_Comm.gintOnLineStatus = 0
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuComunicacao.PerformClick()))
        Dim objTela As frmComunicacao = Garravel.My.MyProject.Forms.frmComunicacao
        Dim lstCaixas As List(Of String)
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objMain.mnuLangEnglish.PerformClick()))
            Assert.Equal("2", CStr(objChave.GetValue("linguagem")))
            Assert.Equal("&Open", objMain.mnuFileOpen.Text)
            Assert.Equal(Mod_General.GetStrings(10058), objTela.Text)
            Assert.False(objMain.mnuLangEnglish.Enabled)
        Finally
            lstCaixas = ProgramaTeste.FechaCaixas(Sub() objMain.mnuLangPortuguese.PerformClick())
            ApoioModelo.FechaTelas()
        End Try
        Assert.Empty(lstCaixas)
        Assert.Equal("1", CStr(objChave.GetValue("linguagem")))
        Assert.Equal(0, Mod_General.gintLanguage)
        Assert.Equal("&Abrir", objMain.mnuFileOpen.Text)
        Assert.True(objMain.mnuLangEnglish.Enabled)
    End Sub

    ''' <summary>
    ''' No file open and no screen left, with no box to answer: as File > Close leaves the program.
    ''' </summary>
    Private Shared Sub FechaArquivo()
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        objMain.Sub_IndicarMudanca(False)
        objMain.Sub_EnableMenusStart(True)
        ProgramaTeste.FechaCaixas(Sub() objMain.mnuFileClose.PerformClick())
        ApoioModelo.FechaTelas()
    End Sub

    Private Function NovaPasta() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "core" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' With Preferences' "generate file" on, a WUI211 download that fails (no device on the link)
    ''' closes the .dmc file it was writing, so the next download, with the device there, goes
    ''' through and writes the channels into it.
    ''' </summary>
    <Fact>
    Public Sub Download_WUI211_FailedWithTheFileOn_TheNextDownloadGoesThrough()
        ProgramaTeste.Abre()
        ApoioModelo.FechaTelas()
        Mod_Comm.MCO_SubCloseConfigUpl()
        gdbTrab.Execute("DELETE FROM Equipamento")
        gdbTrab.Execute("INSERT INTO Equipamento (EqIndex, EqId, Nome, Versao) VALUES (0, 1, 'WUI211', 1)")
        Mod_DataBase.ModSub_CopiaTabela("WUI211_Modbus", gdbConst, gdbTrab, Mod_General.gstrAppPathDB, "Trab.mdb", "WUI211_Modbus")
        For intCanal As Integer = 1 To 10
            gdbTrab.Execute("INSERT INTO [WUI211_Config] (IndexCanal) VALUES (" & intCanal & ")")
            gdbTrab.Execute("INSERT INTO [WUI211_Alarm] (IndexCanal, Alarme) VALUES (" & intCanal & ", 1)")
            gdbTrab.Execute("INSERT INTO [WUI211_Alarm] (IndexCanal, Alarme) VALUES (" & intCanal & ", 2)")
        Next
        Mod_General.gintFlagControl = 1
        Mod_DataBase.Mod_Sub_AtualizarArrayConfigAlarm()
        Mod_Comm.gintOnLineStatus = 0
        Mod_Comm.gbytID = 1
        Dim strArquivo As String = gobjFileStatus.FilePath
        gobjFileStatus.FilePath = NovaPasta() & "linha.wbs"
        Mod_General.gblnGeraArqCaliDM = True
        Dim blnEnviado As Boolean = True
        Try
            Using objDevice As New DispositivoStandIn(1)
            End Using
            Assert.NotEmpty(ProgramaTeste.FechaCaixas(Sub() blnEnviado = Mod_Comm.MCM_FunBool_Download()))
            Assert.False(blnEnviado)

            Using objDevice As New DispositivoStandIn(1)
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() blnEnviado = Mod_Comm.MCM_FunBool_Download()))
                Assert.True(blnEnviado)
                Assert.Contains(" 01 10 ", objDevice.Registro())
            End Using
        Finally
            Mod_General.gblnGeraArqCaliDM = False
            gobjFileStatus.FilePath = strArquivo
        End Try
    End Sub

    ''' <summary>
    ''' frmMain's Download (answered Yes) for a WUI301 queues the WUI301 download, with the timeout
    ''' that the other models' downloads get.
    ''' </summary>
    <Fact>
    Public Sub Download_WUI301_QueuesTheWUI301DownloadCommand()
        ApoioModelo.AbreModelo(27, "WUI301", 1)
        Dim objMain As frmMain = Garravel.My.MyProject.Forms.frmMain
        Try
            ' Online, the Download menu on, as Sub_GoOnline leaves them.
            Mod_Comm.gintOnLineStatus = 1
            objMain.sub_AjustaMenuToolBar(objMain.MnuDownload, , True)
            Assert.Single(ApoioTela.RespondeCaixas(Sub() objMain.MnuDownload.PerformClick(), "Yes"))
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWUI301, UltimoComando().CommandIndex)
            Assert.Equal(1000L, UltimoComando().TimeOut)
        Finally
            Mod_Comm.gintOnLineStatus = 0
            ReDim Mod_Comm.gAsyncCmmdSend(0)
        End Try
    End Sub

    ''' <summary>
    ''' The register poll of a WCC201 keeps its alarm status word (SALAR) as it came when its bit 15
    ''' is set (alarm 16 on): it holds bits, not a negative number.
    ''' </summary>
    <Fact>
    Public Sub Poll_WCC201AlarmStatusWithBit15_KeepsTheWord()
        ApoioModelo.AbreModelo(30, "WCC201", 1)
        Dim intErro As Integer = 0
        Using objDevice As New DispositivoStandIn(30)
            ' SALAR (register 115) holds &H8001.
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(115) & Chr(128) & Chr(1)))
            Assert.True(Mod_Comm.Funbln_UpdateTabelaModbusCmd03(intErro))
        End Using
        Assert.Equal(32769.0!, Valor("WCC201_Modbus", "SALAR"))
    End Sub

    ''' <summary>
    ''' The register poll of a table whose row count is an exact multiple of its packet of 100 (a
    ''' WCC201 table cut to offsets 0 to 99): the last packet asks for the full 100 registers, so
    ''' its rows take the device's words.
    ''' </summary>
    <Fact>
    Public Sub Poll_RowCountAnExactMultipleOfThePacket_ReadsTheLastPacket()
        ApoioModelo.AbreModelo(30, "WCC201", 1)
        gdbTrab.Execute("DELETE FROM [WCC201_Modbus] WHERE Offset >= 100")
        Dim intErro As Integer = 0
        Using objDevice As New DispositivoStandIn(30)
            ' FLTIN (register 5) holds 25.
            Assert.True(Mod_Comm.FunBlnSendGenericCmd06(Chr(1) & Chr(6) & Chr(0) & Chr(5) & Chr(0) & Chr(25)))
            Assert.True(Mod_Comm.Funbln_UpdateTabelaModbusCmd03(intErro))
        End Using
        Assert.Equal(25.0!, Valor("WCC201_Modbus", "FLTIN"))
    End Sub

End Class

''' <summary>
''' The device stand-in (stubs/Device: Device.exe beside the tests) on the network link, as the program
''' reaches it; it keeps its wire log (one line a frame, RX from the program, in hex) in a file. Options in
''' pstrOpcoes come last on its command line, so they override the ones before.
''' </summary>
Friend Class DispositivoStandIn
    Implements IDisposable

    Private ReadOnly mobjProcesso As Process
    Private ReadOnly mstrRegistro As String = Path.Combine(Path.GetTempPath(), "device" & Guid.NewGuid().ToString("N") & ".log")

    Public Sub New(ByVal pintId As Integer, Optional ByVal pstrOpcoes As String = "")
        Dim strDir As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        ' gintENPort is a Short: a free port below 32768.
        Dim intPorta As Integer
        Do
            Dim objServidor As New TcpListener(IPAddress.Loopback, New Random().Next(20000, 32000))
            Try
                objServidor.Start()
                intPorta = CType(objServidor.LocalEndpoint, IPEndPoint).Port
                objServidor.Stop()
                Exit Do
            Catch ex As SocketException
            End Try
        Loop
        Dim objInfo As New ProcessStartInfo("mono", """" & Path.Combine(strDir, "Device.exe") & """ --id " & pintId & " --port " & intPorta & _
                                            " --wed-port 0 --udp-port 0 --log """ & mstrRegistro & """ " & pstrOpcoes)
        objInfo.UseShellExecute = False
        mobjProcesso = Process.Start(objInfo)
        Dim dtmLimite As Date = Now.AddSeconds(30)
        Do Until Registro().Contains("listening") Or Now > dtmLimite Or mobjProcesso.HasExited
            Threading.Thread.Sleep(100)
        Loop
        If Not Registro().Contains("listening") AndAlso Not mobjProcesso.HasExited Then mobjProcesso.Kill()
        Assert.Contains("listening", Registro())

        ' The program's link from an earlier test is dropped first.
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        Mod_Comm.gbytTipoConexao = 2
        Mod_General.gstrENIP = "127.0.0.1"
        Mod_Comm.gintENPort = CShort(intPorta)
        Mod_Comm.glngTimeOutUser = 1000
        Mod_Comm.gbytNumRetrans = 0
        Mod_Comm.gblnGetout = False
    End Sub

    Public Function Registro() As String
        If Not File.Exists(mstrRegistro) Then Return ""
        Using objLeitor As New StreamReader(New FileStream(mstrRegistro, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return objLeitor.ReadToEnd()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        If Not mobjProcesso.HasExited Then mobjProcesso.Kill()
    End Sub

End Class
