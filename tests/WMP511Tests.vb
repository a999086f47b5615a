Option Strict Off
Option Explicit On

Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading.Tasks
Imports Xunit
Imports Garravel

''' <summary>
''' A WMP511 on the network link, as the program reaches it (six-byte header, frame without CRC): a
''' bank of registers that function 3 reads and function 6 writes; any other frame is echoed.
''' </summary>
Friend Class DispositivoWMP511

    Private mobjServidor As TcpListener
    Private mblnParar As Boolean
    Public ReadOnly Registros(65535) As Integer
    Public ReadOnly Pedidos As New List(Of Byte())

    Public Sub New()
        Dim objRandom As New Random()
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        Do
            mobjServidor = New TcpListener(IPAddress.Loopback, objRandom.Next(20000, 32000))
            Try
                mobjServidor.Start()
                Exit Do
            Catch ex As SocketException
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
                    Do
                        Dim bytCabecalho() As Byte = Le(objStream, 6)
                        If bytCabecalho Is Nothing Then Exit Do
                        Dim bytPedido() As Byte = Le(objStream, bytCabecalho(5))
                        If bytPedido Is Nothing Then Exit Do
                        SyncLock Pedidos
                            Pedidos.Add(bytPedido)
                        End SyncLock
                        Dim bytResposta As New List(Of Byte)
                        Dim intRegistro As Integer = If(bytPedido.Length >= 6, bytPedido(2) * 256 + bytPedido(3), 0)
                        If bytPedido(1) = 3 Then
                            Dim intQtde As Integer = bytPedido(4) * 256 + bytPedido(5)
                            bytResposta.AddRange(New Byte() {bytPedido(0), 3, CByte(2 * intQtde)})
                            For i As Integer = 0 To intQtde - 1
                                bytResposta.Add(CByte(Registros(intRegistro + i) \ 256))
                                bytResposta.Add(CByte(Registros(intRegistro + i) Mod 256))
                            Next
                        Else
                            If bytPedido(1) = 6 Then Registros(intRegistro) = bytPedido(4) * 256 + bytPedido(5)
                            bytResposta.AddRange(bytPedido)
                        End If
                        Dim bytQuadro As New List(Of Byte) From {0, 0, 0, 0, 0, CByte(bytResposta.Count)}
                        bytQuadro.AddRange(bytResposta)
                        objStream.Write(bytQuadro.ToArray(), 0, bytQuadro.Count)
                    Loop
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Private Shared Function Le(ByVal objStream As NetworkStream, ByVal pintTamanho As Integer) As Byte()
        Dim bytDados(pintTamanho - 1) As Byte
        Dim intLidos As Integer = 0
        Do While intLidos < pintTamanho
            Dim intN As Integer = objStream.Read(bytDados, intLidos, pintTamanho - intLidos)
            If intN = 0 Then Return Nothing
            intLidos += intN
        Loop
        Return bytDados
    End Function

    ''' <summary>The single-register writes (function 6) received, in order.</summary>
    Public Function Escritas() As List(Of Byte())
        SyncLock Pedidos
            Return Pedidos.Where(Function(p) p.Length = 6 AndAlso p(1) = 6).ToList()
        End SyncLock
    End Function

    Public Sub Para()
        mblnParar = True
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        mobjServidor.Stop()
    End Sub

End Class

''' <summary>
''' WMP511 (id 4): the screen's configuration, the live reading by frmMain's worker, download and
''' upload, the set point, mode and relay commands and the calibration, each through the online
''' executor as the timer hands them on, and the chart's recording.
''' </summary>
Public Class WMP511Tests

    Public Sub New()
        AbreModelo(4, "WMP511", 1)
        Mod_General.strADLogDBPath = ""
        Mod_Comm.gblnSenhaOk = False
    End Sub

    Private Shared Function Tela() As frmWMP511
        Dim objTela As frmWMP511 = Garravel.My.MyProject.Forms.frmWMP511
        objTela.Show()
        Return objTela
    End Function

    ''' <summary>Runs a private event handler of the screen, as its control would.</summary>
    Private Shared Sub Evento(ByVal objTela As Object, ByVal pstrNome As String, Optional ByVal objOrigem As Object = Nothing)
        objTela.GetType().GetMethod(pstrNome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objTela, New Object() {objOrigem, EventArgs.Empty})
    End Sub

    ''' <summary>Hands the last queued command to the executor, as frmMain's online timer does.</summary>
    Private Shared Sub Executa()
        Dim objCmd As Mod_Comm.gtypOnLineAsyncStructure = UltimoComando()
        Mod_Comm.MDOSub_OnlineCmdAssincrono(objCmd.CommandIndex, objCmd.Buffer, objCmd.TimeOut)
    End Sub

    ''' <summary>
    ''' Config: a value edited on the screen is stored in WMP511_Config and shown again by a new
    ''' screen.
    ''' </summary>
    <Fact>
    Public Sub Config_EditedValueIsSavedAndShownAgain()
        Dim objTela As frmWMP511 = Tela()
        Assert.Equal("1000", objTela.txtRotMax.Text)
        objTela.txtRotMax.Text = "1500"
        objTela.Sub_UpdTableWMP511()
        Assert.Equal(1500.0!, Valor("WMP511_Config", "RotMax"))
        objTela.Close()

        objTela = Tela()
        Assert.Equal("1500", objTela.txtRotMax.Text)
        objTela.Close()
    End Sub

    ''' <summary>Config: the hysteresis of alarm 1 typed on the screen is kept, like alarm 2's.</summary>
    <Fact>
    Public Sub Config_Alarm1HysteresisIsSaved()
        Dim objTela As frmWMP511 = Tela()
        objTela.txtHistereseAlarme1.Text = "7"
        objTela.Sub_UpdTableWMP511()
        Assert.Equal(7.0!, Valor("WMP511_Config", "HistAlarme1"))
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Live reading: the worker's read fills WMP511_Modbus from register 0, and the screen's update
    ''' puts the process value on the gauge and the relay state on its lamp.
    ''' </summary>
    <Fact>
    Public Sub LiveReading_ReadValuesReachTheGaugeAndLamps()
        Dim objDispositivo As New DispositivoWMP511()
        objDispositivo.Registros(0) = 321
        objDispositivo.Registros(2) = 450
        objDispositivo.Registros(3) = &H100
        objDispositivo.Registros(5) = 1
        Dim objTela As frmWMP511 = Tela()
        Try
            Dim intErro As Integer = 0
            Assert.True(Mod_Comm.FunBln_UpdateModbusTableWMP511(intErro))
            Assert.True(objTela.funBlnUpdateFormWMP511())
        Finally
            objDispositivo.Para()
        End Try

        Assert.Equal(321.0!, Valor("WMP511_Modbus", "PV"))
        Dim objMedidor As GraphicsServer.GSNet.Widgets.Meter = objTela.VbWidgetPVSP.Widget.DeviceList.GetDevice(0)
        Assert.Equal(321.0, CDbl(objMedidor.NeedleList(1).Value))
        Assert.Equal(450.0, CDbl(objMedidor.NeedleList(0).Value))
        Dim objLuz As GraphicsServer.GSNet.Widgets.StopLight = objTela.VbWidgetUp.Widget.DeviceList(0)
        Assert.True(objLuz.BulbList.GetBulb(0).IsActive)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Download: each configuration register is written to the device with function 6.
    ''' </summary>
    <Fact>
    Public Sub Download_WritesEachConfigurationRegister()
        DefineValor("WMP511_Config", "RotMax", 1234)
        Dim objDispositivo As New DispositivoWMP511()
        Try
            Assert.True(Mod_Comm.FunBln_DownConfigWMP511())
        Finally
            objDispositivo.Para()
        End Try

        Assert.Equal(1234, objDispositivo.Registros(8))
        Assert.Equal(25, objDispositivo.Escritas().Count)
    End Sub

    ''' <summary>Upload: the values read into WMP511_Modbus go to WMP511_Config.</summary>
    <Fact>
    Public Sub Upload_ReadValuesGoToTheConfiguration()
        DefineValor("WMP511_Modbus", "ZonaMorta", 33)
        Assert.True(Mod_Comm.Mod_Funbool_UpdateUploadWMP511())
        Assert.Equal(33.0!, Valor("WMP511_Config", "ZonaMorta"))
    End Sub

    ''' <summary>
    ''' Set point: Send queues the local set point and the executor writes it at register 2.
    ''' </summary>
    <Fact>
    Public Sub SetPoint_LocalValueIsWrittenThroughTheExecutor()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMP511 = Tela()
        objTela.txtAterarParaSPLocal.Text = "600"
        Evento(objTela, "cmdAlterarSp_Click")
        Assert.Equal(Mod_Comm.gcstAsyncOLSendSPLocal_WMP511, UltimoComando().CommandIndex)

        Dim objDispositivo As New DispositivoWMP511()
        Try
            Executa()
        Finally
            objDispositivo.Para()
        End Try
        Assert.Equal(600, objDispositivo.Registros(2))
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
        Dim objDispositivo As New DispositivoWMP511()
        Try
            objTela.optManual.Checked = True
            Evento(objTela, "optAutomatico_Click", objTela.optManual)
            Assert.Equal(Mod_Comm.gcstAsyncOLSendChangeAutManual, UltimoComando().CommandIndex)
            Executa()
            Assert.Equal(1, objDispositivo.Registros(3) And 1)

            objTela.optUp.Checked = True
            Evento(objTela, "optDown_Click", objTela.optUp)
            Assert.Equal(Mod_Comm.gcstAsyncOLSendWMP_Reles, UltimoComando().CommandIndex)
            Executa()
            Assert.Equal(16, objDispositivo.Registros(3) And 16)
        Finally
            objDispositivo.Para()
        End Try
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Calibration: the password is written at register 28 and opens the calibration; the AD zero
    ''' button then writes the calibration command at register 29, and the serial number goes to
    ''' its register.
    ''' </summary>
    <Fact>
    Public Sub Calibration_PasswordThenAdZeroAndSerial()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWMP511 = Tela()
        Dim objDispositivo As New DispositivoWMP511()
        Try
            objTela.txtSenha.Text = "1234"
            Evento(objTela, "cmdConfSenha_Click")
            Executa()
            Assert.Equal(1234, objDispositivo.Registros(28))
            Assert.True(Mod_Comm.gblnSenhaOk)

            Evento(objTela, "cmdSendZeroAD_Click")
            Executa()
            Assert.Equal(5 * 256 + 220, objDispositivo.Registros(29))

            objTela.nUDSerial.Value = 4321
            Evento(objTela, "cmdEnviarSerial_Click")
            Executa()
            Assert.Equal(4321, objDispositivo.Registros(Mod_General.gcstOffSetSerialWMP511))
        Finally
            objDispositivo.Para()
        End Try
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Chart: once started, each reading writes the process value into the history file's
    ''' WMP511_Grafico.
    ''' </summary>
    <Fact>
    Public Sub Chart_RecordingWritesThePVToTheHistoryFile()
        Dim strArquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "famd_wmp511.his")
        If IO.File.Exists(strArquivo) Then IO.File.Delete(strArquivo)
        Dim objHist As DAO.Database = UpgradeSupport.DAODBEngine_definst.CreateDatabase(strArquivo, "")
        objHist.Execute("CREATE TABLE WMP511_Grafico (Sequencia LONG, [Index] LONG, IndexTotal LONG, Varredura LONG, Tipo_Grafico LONG, Tipo_Equip LONG, Date_Time DATETIME, PV SINGLE, Set_Point SINGLE)")
        objHist.Close()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo
        DefineValor("WMP511_Modbus", "PV", 77)

        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmVBChartWMP511 = Garravel.My.MyProject.Forms.frmVBChartWMP511
        objTela.Show()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo
        objTela.chkPV.Checked = True
        Evento(objTela, "cmdStart_Click")
        objTela.FunblnUpdateChartWMP511(False)
        Mod_Comm.gintOnLineStatus = 0
        objTela.Close()

        objHist = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strArquivo)
        Dim rs As DAO.Recordset = objHist.OpenRecordset("SELECT * FROM WMP511_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Assert.False(rs.EOF)
        Assert.Equal(77.0!, CSng(rs.Fields("PV").Value))
        rs.Close()
        objHist.Close()
    End Sub

End Class
