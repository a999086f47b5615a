Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks
Imports Xunit
Imports Garravel

''' <summary>
''' The program's start and its core: Sub Main and frmMain_Load, the INI file, the network send and
''' receive path and the port check of Mod_Comm.
''' </summary>
Public Class CoreTests

    ''' <summary>
    ''' The program as it is started: frmMain_Load writes the default INI, copies Constante.mdb and
    ''' Branco.mdb into the first free DB_Inst_N folder, builds Trab.mdb there and logs its command
    ''' line as its last step; the program then keeps running until its window closes.
    ''' </summary>
    <Fact>
    Public Sub Start_RunsTheLoadSetupToItsEndAndKeepsRunning()
        Dim strExe As String = GetType(frmMain).Assembly.Location
        Dim strDir As String = Path.GetDirectoryName(strExe)
        Dim strLog As String = Path.Combine(strDir, "GarravelLogError.txt")
        Dim strIni As String = Path.Combine(strDir, "Garravel.INI")
        If File.Exists(strLog) Then File.Delete(strLog)
        If File.Exists(strIni) Then File.Delete(strIni)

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
    ''' With no INI file, Sub_INISetup has Sub_INISave(True) write the defaults and reads them.
    ''' </summary>
    <Fact>
    Public Sub Ini_MissingFile_IsWrittenWithTheDefaults()
        Dim strDir As String = NovaPasta()
        Mod_General.gstrAppPath = strDir
        ReDim Mod_General.gstrFileHistoryName(4)
        ReDim Mod_General.gstrFileHistoryPath(4)
        Mod_Comm.gbytTipoConexao = 2
        Mod_Comm.glngTimeOutUser = 0
        Mod_Comm.gbytNumRetrans = 0

        Using objForm As New frmMain
            objForm.Sub_INISetup()
        End Using

        Assert.True(File.Exists(strDir & Mod_General.gcstINIAppName & ".INI"))
        Assert.Equal(1, CInt(Mod_Comm.gbytTipoConexao))
        Assert.Equal(3000, Mod_Comm.glngTimeOutUser)
        Assert.Equal(3, Mod_Comm.gbytNumRetrans)
    End Sub

    ''' <summary>
    ''' Sub_INISave(False), as the program runs it on closing, keeps the settings and the recent-file
    ''' list, which Sub_INISetup reads back into the File menu at the next start.
    ''' </summary>
    <Fact>
    Public Sub Ini_SaveThenSetup_KeepsTheSettingsAndTheRecentFiles()
        Dim strDir As String = NovaPasta()
        File.WriteAllText(strDir & "Linha1.wbs", "")
        Mod_General.gstrAppPath = strDir
        ReDim Mod_General.gstrFileHistoryName(4)
        ReDim Mod_General.gstrFileHistoryPath(4)
        Mod_General.gstrFileHistoryPath(0) = strDir
        Mod_General.gstrFileHistoryName(0) = "Linha1.wbs"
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
        End Using
    End Sub

    ''' <summary>
    ''' One exchange over the network link: the frame goes out behind the six-byte header with its
    ''' length, and the reply comes back without its header.
    ''' </summary>
    <Fact>
    Public Sub Comm_Network_SendsTheFrameAndReturnsTheReply()
        Dim objServidor As TcpListener = NovoServidor()
        Dim bytRecebido() As Byte = Nothing
        Dim objTarefa As Task = Task.Run(
            Sub()
                Using objCliente As TcpClient = objServidor.AcceptTcpClient()
                    Dim objStream As NetworkStream = objCliente.GetStream()
                    Dim bytBuffer(255) As Byte
                    Dim intLidos As Integer = objStream.Read(bytBuffer, 0, bytBuffer.Length)
                    bytRecebido = bytBuffer.Take(intLidos).ToArray()
                    Dim bytResposta() As Byte = {0, 0, 0, 0, 0, 3, 1, 3, 0}
                    objStream.Write(bytResposta, 0, bytResposta.Length)
                End Using
            End Sub)

        Mod_Comm.gbytTipoConexao = 2
        Mod_General.gstrENIP = "127.0.0.1"
        Mod_Comm.gintENPort = CShort(CType(objServidor.LocalEndpoint, IPEndPoint).Port)
        Mod_Comm.glngTimeOutUser = 1000
        Mod_Comm.gblnGetout = False
        Dim strResposta As String = Nothing

        Assert.True(Mod_Comm.MCO_FunboolEnvRecDado(0, Chr(1) & Chr(3), strResposta, 3))
        Assert.True(objTarefa.Wait(5000))
        objServidor.Stop()
        Assert.Equal(New Byte() {0, 0, 0, 0, 0, 2, 1, 3}, bytRecebido)
        Assert.Equal(Chr(1) & Chr(3) & Chr(0), strResposta)
    End Sub

    ''' <summary>
    ''' The network link that cannot be opened is reported as False, without a message when none is
    ''' asked for.
    ''' </summary>
    <Fact>
    Public Sub Comm_Network_NoDevice_OpeningFails()
        Dim objServidor As TcpListener = NovoServidor()
        Dim intPorta As Integer = CType(objServidor.LocalEndpoint, IPEndPoint).Port
        objServidor.Stop()
        Mod_Comm.gbytTipoConexao = 2
        Mod_General.gstrENIP = "127.0.0.1"
        Mod_Comm.gintENPort = CShort(intPorta)

        Assert.False(Mod_Comm.MCO_FunBool_AbrirConexao(True, False))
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
    ''' A frame queued as it goes on the line (the relay reset of the alarm screen, function 6) is
    ''' sent by the online executor behind the network header, and the link is free afterwards.
    ''' </summary>
    <Fact>
    Public Sub Online_QueuedFrame_IsSentToTheDevice()
        Dim strQuadro As String = Chr(1) & Chr(6) & Chr(0) & Chr(44) & Chr(0) & Chr(1)
        Dim objServidor As TcpListener = NovoServidor()
        Dim bytRecebido() As Byte = Nothing
        Dim objTarefa As Task = Task.Run(Sub() bytRecebido = Responder(objServidor, strQuadro))
        Conectar(objServidor)

        Mod_Comm.MDOSub_OnlineCmdAssincrono(Mod_Comm.gcstAsyncOLSendCmdWUI211ResetRele1, strQuadro, 1000)

        Assert.True(objTarefa.Wait(5000))
        objServidor.Stop()
        Assert.Equal(Cabecalho(strQuadro), bytRecebido)
        Assert.False(Mod_Comm.gblnIsCommPolling.IsCommPoll)
    End Sub

    ''' <summary>
    ''' A calibration step queued by its screen (WUC211, span 10 V) goes to the device through the
    ''' executor, and the value and the converter count of the reply land in the screen's fields.
    ''' </summary>
    <Fact>
    Public Sub Online_CalibrationQueuedByTheScreen_ShowsTheReplyOnTheScreen()
        Dim objTela As frmWUC211_Calibracao = Garravel.My.MyProject.Forms.frmWUC211_Calibracao
        objTela.Show()
        ' The steps show once the calibration password is accepted.
        objTela.gbCalibracao.Visible = True
        Mod_General.gintSenhaCalibWUC211 = 0
        Mod_Comm.gbytID = 1
        Mod_Comm.gintOnLineStatus = 1
        ReDim Mod_Comm.gAsyncCmmdSend(0)

        objTela.cmdSpan10V.PerformClick()

        Assert.Equal(1, UBound(Mod_Comm.gAsyncCmmdSend))
        Dim objEntrada As Mod_Comm.gtypOnLineAsyncStructure = Mod_Comm.gAsyncCmmdSend(1)
        Dim strResposta As String = Chr(1) & "@" & Chr(0) & Chr(0) & Chr(7) & Chr(3) & Chr(235) & Chr(1) & Chr(188)
        Dim objServidor As TcpListener = NovoServidor()
        Dim bytRecebido() As Byte = Nothing
        Dim objTarefa As Task = Task.Run(Sub() bytRecebido = Responder(objServidor, strResposta))
        Conectar(objServidor)

        Mod_Comm.MDOSub_OnlineCmdAssincrono(objEntrada.CommandIndex, objEntrada.Buffer, objEntrada.TimeOut)

        Assert.True(objTarefa.Wait(5000))
        objServidor.Stop()
        Assert.Equal(Cabecalho(Chr(1) & "@" & Chr(0) & Chr(0) & Chr(7) & Chr(0) & Chr(0)), bytRecebido)
        Assert.Equal(CStr(1003 / 100), objTela.txtSpan10V.Text)
        Assert.Equal("444", objTela.txtSpanAD10V.Text)
    End Sub

    Private Sub Conectar(ByVal objServidor As TcpListener)
        Mod_Comm.gbytTipoConexao = 2
        Mod_General.gstrENIP = "127.0.0.1"
        Mod_Comm.gintENPort = CShort(CType(objServidor.LocalEndpoint, IPEndPoint).Port)
        Mod_Comm.glngTimeOutUser = 1000
        Mod_Comm.gbytNumRetrans = 0
        Mod_Comm.gblnGetout = False
    End Sub

    ''' <summary>
    ''' The test device: reads one request and answers pstrResposta with its CRC, behind the
    ''' network header. Returns the bytes of the request.
    ''' </summary>
    Private Function Responder(ByVal objServidor As TcpListener, ByVal pstrResposta As String) As Byte()
        Using objCliente As TcpClient = objServidor.AcceptTcpClient()
            Dim objStream As NetworkStream = objCliente.GetStream()
            Dim bytBuffer(255) As Byte
            Dim intLidos As Integer = objStream.Read(bytBuffer, 0, bytBuffer.Length)
            Dim bytResposta() As Byte = Cabecalho(pstrResposta & Mod_Comm.MCO_Fun0GeraCRC(pstrResposta))
            objStream.Write(bytResposta, 0, bytResposta.Length)
            Return bytBuffer.Take(intLidos).ToArray()
        End Using
    End Function

    Private Function Cabecalho(ByVal pstrQuadro As String) As Byte()
        Dim bytQuadro As New List(Of Byte) From {0, 0, 0, 0, 0, CByte(Len(pstrQuadro))}
        For Each chrByte As Char In pstrQuadro
            bytQuadro.Add(CByte(Asc(chrByte)))
        Next
        Return bytQuadro.ToArray()
    End Function

    Private Function NovaPasta() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "core" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' gintENPort is a Short, so the test device listens on a port below 32768.
    ''' </summary>
    Private Function NovoServidor() As TcpListener
        Dim objRandom As New Random()
        Do
            Dim objServidor As New TcpListener(IPAddress.Loopback, objRandom.Next(20000, 32000))
            Try
                objServidor.Start()
                Return objServidor
            Catch ex As SocketException
            End Try
        Loop
    End Function

End Class
