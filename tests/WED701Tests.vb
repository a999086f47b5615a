Option Strict Off
Option Explicit On

Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading.Tasks
Imports Xunit
Imports Garravel

''' <summary>
''' A WED701 on its network port, as the program reaches it with frmOnline closed: one text command
''' a connection, answered with one text (the answers a test sets, by command).
''' </summary>
Friend Class DispositivoWED701

    Private mobjServidor As TcpListener
    Private mblnParar As Boolean
    Public ReadOnly Respostas As New Dictionary(Of String, String)
    Public ReadOnly Comandos As New List(Of String)

    ''' <summary>On a free port, or on the given one (the rules' download always dials 6342).</summary>
    Public Sub New(Optional ByVal pintPorta As Integer = 0)
        Dim objRandom As New Random()
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        Do
            mobjServidor = New TcpListener(IPAddress.Loopback, If(pintPorta > 0, pintPorta, objRandom.Next(20000, 32000)))
            Try
                mobjServidor.Start()
                Exit Do
            Catch ex As SocketException
                If pintPorta > 0 Then Throw
            End Try
        Loop
        Mod_Comm.gbytTipoConexao = 2
        Mod_General.gstrENIP = "127.0.0.1"
        Mod_Comm.gintENPort = CShort(CType(mobjServidor.LocalEndpoint, IPEndPoint).Port)
        Mod_Comm.glngTimeOutUser = 1000
        Mod_Comm.gbytNumRetrans = 0
        Mod_Comm.gblnGetout = False
        Task.Run(AddressOf Atende)
    End Sub

    Private Sub Atende()
        Try
            Do Until mblnParar
                Using objCliente As TcpClient = mobjServidor.AcceptTcpClient()
                    Dim objStream As NetworkStream = objCliente.GetStream()
                    Dim bytDados(1023) As Byte
                    Dim intN As Integer = objStream.Read(bytDados, 0, bytDados.Length)
                    If intN = 0 Then Continue Do
                    Dim strComando As String = Text.Encoding.GetEncoding(28591).GetString(bytDados, 0, intN).Trim()
                    SyncLock Comandos
                        Comandos.Add(strComando)
                    End SyncLock
                    Dim strResposta As String = strComando
                    For Each strChave As String In Respostas.Keys
                        If strComando.StartsWith(strChave) Then strResposta = Respostas(strChave)
                    Next
                    Dim bytResposta() As Byte = Text.Encoding.GetEncoding(28591).GetBytes(strResposta)
                    objStream.Write(bytResposta, 0, bytResposta.Length)
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Public Sub Para()
        mblnParar = True
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        mobjServidor.Stop()
    End Sub

End Class

''' <summary>
''' WED701 (id 21): the rules' configuration, their download, start of a rule through the online
''' executor, the status LEDs, battery and clock, the memory's file list; WGE701: the upload of a
''' WED701 found behind the gateway.
''' </summary>
Public Class WED701Tests

    Public Sub New()
        AbreModelo(21, "WED701", 1)
        ModSub_CopiaTabela("WED701_Comm", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", "WED701_Comm")
    End Sub

    Private Shared Sub Evento(ByVal objTela As Object, ByVal pstrNome As String)
        objTela.GetType().GetMethod(pstrNome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objTela, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function Regra(ByVal pintRegra As Integer, ByVal pstrCampo As String) As Object
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("SELECT * FROM WED701_Config WHERE Regra = " & pintRegra, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Regra = rs.Fields(pstrCampo).Value
        rs.Close()
    End Function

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
    ''' Download: each checked rule goes to the device as its "DL200 CONFn" command.
    ''' </summary>
    <Fact>
    Public Sub Download_SendsTheCheckedRules()
        Dim objTela As frmWED701_Comm = Garravel.My.MyProject.Forms.frmWED701_Comm
        objTela.Show()
        Dim objDispositivo As New DispositivoWED701(6342)
        Try
            objTela.chkRegra1.Checked = True
            objTela.chkRegra2.Checked = False
            objTela.chkRegra3.Checked = True
            objTela.chkRegra4.Checked = False
            objTela.FunBlnDwlConfigRegras()
        Finally
            objDispositivo.Para()
            Mod_Comm.gintOnLineStatus = 0
        End Try
        Assert.Equal(2, objDispositivo.Comandos.Where(Function(c) c.StartsWith("DL200 CONF")).Count())
        Assert.Contains(objDispositivo.Comandos, Function(c) c.StartsWith("DL200 CONF3 "))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Acquisition: rule 4's Start queues rule 4's command, and the executor sends "DL200 CAPTURE4".
    ''' </summary>
    <Fact>
    Public Sub Rule4Start_SendsCapture4()
        Dim objTela As frmWED701_Comm = Garravel.My.MyProject.Forms.frmWED701_Comm
        objTela.Show()
        Mod_Comm.gintOnLineStatus = 1
        Evento(objTela, "cmdAquiR4Iniciar_Click")
        Dim objCmd As Mod_Comm.gtypOnLineAsyncStructure = UltimoComando()
        Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdIniciarRegra4, objCmd.CommandIndex)

        Dim objDispositivo As New DispositivoWED701()
        objDispositivo.Respostas("DL200 CAPTURE4") = "Start Log4 Append OK."
        Try
            Mod_Comm.MDOSub_OnlineCmdAssincrono(objCmd.CommandIndex, objCmd.Buffer, objCmd.TimeOut)
        Finally
            objDispositivo.Para()
            Mod_Comm.gintOnLineStatus = 0
        End Try
        Assert.Equal("DL200 CAPTURE4", objDispositivo.Comandos.Last())
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Status: the rules' states read with "DL200 STATUS" light the status screen's LEDs.
    ''' </summary>
    <Fact>
    Public Sub Status_LedsShowTheLoggingRules()
        Dim objDispositivo As New DispositivoWED701()
        objDispositivo.Respostas("DL200 STATUS") = "DL200 STATUS,OK,1,0,0,1"
        Try
            Assert.True(Mod_WED701.FunBln_WED701_MonitStatus())
        Finally
            objDispositivo.Para()
        End Try

        Dim objTela As frmWED701_MonitoraStatus = Garravel.My.MyProject.Forms.frmWED701_MonitoraStatus
        objTela.Show()
        objTela.WED701_AtualizaLeds()
        Assert.Equal("Logando", objTela.lblStatusRegra1.Text)
        Assert.Equal("Não Logando", objTela.lblStatusRegra2.Text)
        Dim objLuz As GraphicsServer.GSNet.Widgets.StopLight = objTela.VbWidgetSRegra4.Widget.DeviceList.Item(0)
        Assert.True(objLuz.BulbList.GetBulb(0).IsActive)
        objTela.Close()
    End Sub

    ''' <summary>Battery and clock: the device's answers are read into volts and the clock's text.</summary>
    <Fact>
    Public Sub BatteryAndClock_AreRead()
        Dim objDispositivo As New DispositivoWED701()
        objDispositivo.Respostas("DL200 BAT") = "DL200 BAT=3.60"
        objDispositivo.Respostas("DL200 GET TIME") = "DL200 TIME=05/03/2024=14:07:00"
        Dim strHora As String = ""
        Dim sngVolts As Single
        Try
            sngVolts = Mod_WED701.FunsngSendCmdLerVoltsBateria()
            Assert.True(Mod_WED701.FunblnSendCmdLerRelogio(strHora))
        Finally
            objDispositivo.Para()
        End Try
        Assert.Equal(3.6, CDbl(sngVolts), 3)
        Assert.Equal("Time: 05/03/2024 14:07:00", strHora)
    End Sub

    ''' <summary>Memory: "DL200 DIR" fills the list with each file's name and size.</summary>
    <Fact>
    Public Sub Memory_FileListIsShown()
        Dim objTela As frmWED701_Comm = Garravel.My.MyProject.Forms.frmWED701_Comm
        objTela.Show()
        Dim objDispositivo As New DispositivoWED701()
        objDispositivo.Respostas("DL200 DIR") = "#REGRA1.TXT,1200,05-03-2024,140700,2000000#REGRA2.TXT,80,05-03-2024,140800,2000000"
        Try
            objTela.FunBlnSendCmdExplorarMem()
        Finally
            objDispositivo.Para()
        End Try
        Assert.Equal(2, objTela.ListView1.Items.Count)
        Assert.Equal("REGRA2.TXT", objTela.ListView1.Items(1).Text)
        Assert.Equal("80", objTela.ListView1.Items(1).SubItems(1).Text)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Gateway: Find broadcasts " RequestIP"; a WED701's answer (type 21) ends the search and becomes a
    ''' device of the tree, with its address.
    ''' </summary>
    <Fact>
    Public Sub Gateway_FindListsTheWED701BehindIt()
        Using objGateway As New UdpClient(New IPEndPoint(IPAddress.Loopback, 4048))
            Task.Run(Sub()
                         Try
                             Dim objOrigem As New IPEndPoint(IPAddress.Any, 0)
                             Dim bytPedido() As Byte = objGateway.Receive(objOrigem)
                             If Text.Encoding.ASCII.GetString(bytPedido).StartsWith(" RequestIP") Then
                                 Dim bytResposta As New List(Of Byte)(Text.Encoding.ASCII.GetBytes(" RequestIP"))
                                 bytResposta.Add(21)
                                 bytResposta.AddRange(New Byte() {127, 0, 0, 1, 2, 0, 0, 0, 0, 1, 255, 0, 0, 0})
                                 bytResposta.AddRange(New Byte() {1, 1, 244, 0, 0, 7, 1, 0, 10})
                                 objGateway.Send(bytResposta.ToArray(), bytResposta.Count, objOrigem)
                             End If
                         Catch ex As Exception
                         End Try
                     End Sub)
            Mod_General.gstrIP_InterfaceSel = "127.0.0.1"
            Dim objTela As frmWGE701 = Garravel.My.MyProject.Forms.frmWGE701
            objTela.Show()
            Evento(objTela, "cmdLocalizar_Click")
            Dim dtmLimite As Date = Now.AddSeconds(10)
            Do Until objTela.trwGate.Nodes.Find("C1", True).Length > 0 Or Now > dtmLimite
                System.Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop

            Assert.Equal("WED701: IP: 127.0.0.1", objTela.trwGate.Nodes.Find("C1", True)(0).Text)
            Assert.Equal(21, CInt(Mod_General.typDataCurrent(0, 1).ID))
            Assert.Equal("127.0.0.1", Mod_General.typDataCurrent(0, 1).IP)
            Assert.Equal("Find", objTela.cmdLocalizar.Text)
            objTela.Close()
        End Using
    End Sub

End Class
