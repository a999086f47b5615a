Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' WUI101, WUI211 and WUI301: their jobs through the program's own screens and modules, on copies
''' of the databases the build ships (Branco.mdb as Trab.mdb, Constante.mdb), with the model chosen
''' as frmSelecEquip leaves it.
''' </summary>
Public Class WUITests

    ''' <summary>
    ''' Upload: the raw registers read from the WUI101 land in its configuration, scaled by the decimal
    ''' point where the register carries one, and negative values keep their 16-bit form.
    ''' </summary>
    <Fact>
    Public Sub Upload_WUI101_ScalesTheRegistersIntoTheConfig()
        NaThreadDeTela(
            Sub()
                Ambiente(22, "WUI101")
                GravaValor("WUI101_Modbus", "ENGHI", 1234)
                GravaValor("WUI101_Modbus", "OFSIN", 65526)
                GravaValor("WUI101_Modbus", "TYPIN", 3)
                Assert.True(Mod_WUI101.Mod_Funbool_UpdateUploadWUI101(1))
            End Sub)

        Assert.Equal(123.4, CDbl(LeValor("WUI101_Config", "ENGHI")), 3)
        Assert.Equal(65535.0, CDbl(LeValor("WUI101_Config", "OFSIN")), 3)
        Assert.Equal(3.0, CDbl(LeValor("WUI101_Config", "TYPIN")), 3)
    End Sub

    ''' <summary>
    ''' Download: the keyboard lock is read from the device and kept, then every setting goes out in
    ''' blocks of consecutive registers, a setting with a decimal point multiplied back by it.
    ''' </summary>
    <Fact>
    Public Sub Download_WUI101_WritesTheConfigToTheDevice()
        Dim objQuadros As New List(Of String)
        NaThreadDeTela(
            Sub()
                Ambiente(22, "WUI101")
                GravaValor("WUI101_Config", "ENGDP", 1)
                GravaValor("WUI101_Config", "ENGHI", 123.4)
                Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.3.0"
                Dim objServidor As TcpListener = NovoServidor()
                Dim objDispositivo As Task = Task.Run(Sub() Dispositivo(objServidor, 7, objQuadros))
                Conectar(objServidor)
                Try
                    Assert.True(Mod_WUI101.FunBln_DownConfigWUI101())
                Finally
                    objServidor.Stop()
                End Try
            End Sub)

        Assert.Equal(7.0, CDbl(LeValor("WUI101_Config", "LOCKEY")), 3)
        Dim intEnghi As Integer = OffsetDe("WUI101_Config", "ENGHI")
        Dim strEscrita As String = objQuadros.FirstOrDefault(Function(q) AscW(q(1)) = &H10 AndAlso Registro(q, 2) <= intEnghi AndAlso Registro(q, 2) + Registro(q, 4) > intEnghi)
        Assert.NotNull(strEscrita)
        Assert.Equal(1234, Registro(strEscrita, 7 + 2 * (intEnghi - Registro(strEscrita, 2))))
        Assert.Contains(objQuadros, Function(q) AscW(q(1)) = &H10 AndAlso Registro(q, 2) = &HAAAA)
    End Sub

    ''' <summary>
    ''' Configuration screen: what the screen holds is saved into the working configuration.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI101_SaveWritesTheScreenIntoTheConfig()
        NaThreadDeTela(
            Sub()
                Ambiente(22, "WUI101")
                Dim objTela As frmWUI101_Config = Garravel.My.MyProject.Forms.frmWUI101_Config
                objTela.Show()
                objTela.cmbTipoSensor.SelectedIndex = 12
                objTela.cmbPontoDecimal.SelectedIndex = 0
                objTela.nUpDowIndMax.Value = 500
                objTela.nUpDowIndMin.Value = 10
                Assert.True(objTela.FunBlnSalvarConfigDB_WUI101())
                objTela.Close()
            End Sub)

        Assert.Equal(12.0, CDbl(LeValor("WUI101_Config", "TYPIN")), 3)
        Assert.Equal(500.0, CDbl(LeValor("WUI101_Config", "ENGHI")), 3)
        Assert.Equal(10.0, CDbl(LeValor("WUI101_Config", "ENGLO")), 3)
    End Sub

    ''' <summary>
    ''' Status screen: forcing relay 1 queues the write of the relay command register.
    ''' </summary>
    <Fact>
    Public Sub Status_WUI101_ForceRelay1QueuesTheRelayCommand()
        NaThreadDeTela(
            Sub()
                Ambiente(22, "WUI101")
                Dim objTela As frmWUI101_MonitoraStatus = Garravel.My.MyProject.Forms.frmWUI101_MonitoraStatus
                objTela.Show()
                Mod_Comm.gbytID = 1
                Mod_Comm.gintOnLineStatus = 1
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                objTela.cmdForceRele1.PerformClick()
                Mod_Comm.gintOnLineStatus = 0
                objTela.Close()
            End Sub)

        Dim intOffset As Integer = OffsetDe("WUI101_Modbus", "LDREL")
        Assert.Equal(1, UBound(Mod_Comm.gAsyncCmmdSend))
        Dim strQuadro As String = Mod_Comm.gAsyncCmmdSend(1).Buffer
        Assert.Equal(Chr(1) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256), Left(strQuadro, 4))
    End Sub

    ''' <summary>
    ''' Explorer: the tree's status node opens the status screen.
    ''' </summary>
    <Fact>
    Public Sub Explorer_WUI101_StatusNodeOpensTheStatusScreen()
        Dim blnAberta As Boolean = False
        NaThreadDeTela(
            Sub()
                Ambiente(22, "WUI101")
                Mod_Comm.gintOnLineStatus = 0
                Dim objTela As frmWUI101_Explorer = Garravel.My.MyProject.Forms.frmWUI101_Explorer
                objTela.Show()
                objTela.trwWUI101Config.SelectedNode = objTela.trwWUI101Config.Nodes.Find("nVizualizarStatus", True)(0)
                blnAberta = Mod_General.MGE_CheckIsFormOpened("frmWUI101_MonitoraStatus")
                objTela.Close()
            End Sub)
        Assert.True(blnAberta)
    End Sub

    ''' <summary>
    ''' Chart: a reading adds a row to the history file with the input, output and temperature.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI101_ReadingAddsAHistoryRow()
        Dim strHistorico As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(22, "WUI101")
                GravaValor("WUI101_Modbus", "EAI1", 250)
                GravaValor("WUI101_Modbus", "VOUT", 12)
                GravaValor("WUI101_Modbus", "TAMB", 24)
                strHistorico = NovoHistorico("WUI101")
                Dim objTela As frmWUI101_Chart = Garravel.My.MyProject.Forms.frmWUI101_Chart
                objTela.Show()
                objTela.FunblnUpdateChartWUI101(False)
                objTela.Close()
            End Sub)

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM [WUI101_Grafico]")
            Assert.False(rs.EOF)
            Assert.Equal(1, CInt(rs.Fields("Sequencia").Value))
            Assert.Equal(250.0, CDbl(rs.Fields("Entrada").Value), 3)
            Assert.Equal(12.0, CDbl(rs.Fields("Saida").Value), 3)
            Assert.Equal(22, CInt(rs.Fields("Tipo_Equip").Value))
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' WUI211 configuration: OK saves each channel's settings into the working tables and closes.
    ''' </summary>
    <Fact>
    Public Sub Config_WUI211_OkSavesTheChannelsAndCloses()
        Dim blnAberta As Boolean = True
        NaThreadDeTela(
            Sub()
                Ambiente(1, "WUI211")
                Dim objTela As frmConfigWUI211 = Garravel.My.MyProject.Forms.frmConfigWUI211
                objTela.Show()
                objTela.cmbPontoDecimal.SelectedIndex = 0
                objTela.cmbTipoSensor.SelectedIndex = 11
                objTela.cmdOk.PerformClick()
                blnAberta = Mod_General.MGE_CheckIsFormOpened("frmConfigWUI211")
            End Sub)

        Assert.False(blnAberta)
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [WUI211_Config] WHERE IndexCanal = 1")
        Assert.Equal(11, CInt(rs.Fields("TipoSensor").Value))
        rs.Close()
    End Sub

    ''' <summary>
    ''' WUI211 chart: a reading adds a row with each channel's value to the history file.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUI211_ReadingAddsAHistoryRowPerScan()
        Dim strHistorico As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(1, "WUI211")
                GravaValor("WUI211_Modbus", "EAI3", 42)
                GravaValor("WUI211_Modbus", "TAMB", 25)
                strHistorico = NovoHistorico("WUI211")
                Dim objTela As frmWUI211_Chart = Garravel.My.MyProject.Forms.frmWUI211_Chart
                objTela.Show()
                objTela.FunblnUpdateChartWUI211(False)
                objTela.FunblnUpdateChartWUI211(False)
                objTela.Close()
            End Sub)

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM [WUI211_Grafico] ORDER BY IndexTotal")
            Assert.Equal(42.0, CDbl(rs.Fields("Canal_3").Value), 3)
            Assert.Equal(25.0, CDbl(rs.Fields("TempAmbiente").Value), 3)
            rs.MoveNext()
            Assert.Equal(2, CInt(rs.Fields("IndexTotal").Value))
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' WUI301: the screens the main window opens for id 27 come up from their layouts.
    ''' </summary>
    <Fact>
    Public Sub Screens_WUI301_Open()
        Dim lstAbertas As New List(Of String)
        NaThreadDeTela(
            Sub()
                Ambiente(27, "WUI301")
                For Each objTela As Form In New Form() {New frmWUI301_Explorer(), New frmWUI301_Config(), New frmWUI301_Chart(),
                                                         New frmWUI301_Calibracao(), New frmWUI301_Dwl_Up(), New frmWUI301_MonitoraStatus(),
                                                         New frmWUI301_RepGrafLin()}
                    objTela.Show()
                    If objTela.Visible Then lstAbertas.Add(objTela.Name)
                    objTela.Close()
                Next
            End Sub)
        Assert.Equal(7, lstAbertas.Count)
    End Sub

    ' ---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' The main window as the program starts it, then the working database of a model as
    ''' frmSelecEquip leaves it: copies of the shipped databases, the Equipamento row, the model's
    ''' tables from Constante.mdb and one _Config/_Alarm row per channel where the model has them.
    ''' </summary>
    Private Sub Ambiente(ByVal pintId As Integer, ByVal pstrNome As String)
        Dim objMain As Form = Garravel.My.MyProject.Forms.frmMain
        If Not objMain.Visible Then objMain.Show()

        Dim strPrograma As String = Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wui" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        File.Copy(Path.Combine(strPrograma, "Branco.mdb"), Path.Combine(strPasta, "Trab.mdb"))
        File.Copy(Path.Combine(strPrograma, "Constante.mdb"), Path.Combine(strPasta, "Constante.mdb"))
        Mod_General.gstrAppPathDB = strPasta & Path.DirectorySeparatorChar
        Mod_General.gdbTrab = New DAO.DBEngine().OpenDatabase(Mod_General.gstrAppPathDB & "Trab.mdb")
        Mod_General.gdbConst = New DAO.DBEngine().OpenDatabase(Mod_General.gstrAppPathDB & "Constante.mdb")

        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("EqIndex").Value = 1
        rs.Fields("EqId").Value = pintId
        rs.Fields("Nome").Value = pstrNome
        rs.Fields("Versao").Value = 1
        rs.Update()
        rs.Close()

        Mod_DataBase.ModSub_CopiaTabela(pstrNome & "_Modbus", Mod_General.gdbConst, Mod_General.gdbTrab, Mod_General.gstrAppPathDB, "Trab.mdb", pstrNome & "_Modbus")
        If pintId = 1 Then
            Dim rsConfig As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrNome & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim rsAlarme As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrNome & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
            For intCanal As Integer = 1 To 10
                rsConfig.AddNew()
                rsConfig.Fields("IndexCanal").Value = intCanal
                rsConfig.Update()
                For intAlarme As Integer = 1 To 2
                    rsAlarme.AddNew()
                    rsAlarme.Fields("IndexCanal").Value = intCanal
                    rsAlarme.Fields("Alarme").Value = intAlarme
                    rsAlarme.Update()
                Next
            Next
            rsConfig.Close()
            rsAlarme.Close()
            Mod_DataBase.Mod_Sub_AtualizarArrayConfigAlarm()
        Else
            Mod_DataBase.ModSub_CopiaTabela(pstrNome & "_Config", Mod_General.gdbConst, Mod_General.gdbTrab, Mod_General.gstrAppPathDB, "Trab.mdb", pstrNome & "_Config")
        End If
    End Sub

    ''' <summary>
    ''' A history file as frmHistorico's "new" makes it: the model's _Grafico table copied from the
    ''' working database, chosen as the trend file.
    ''' </summary>
    Private Function NovoHistorico(ByVal pstrNome As String) As String
        Dim strArquivo As String = Mod_General.gstrAppPathDB & "Teste.his"
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        Mod_DataBase.ModSub_CopiaTabela(pstrNome & "_Grafico", Mod_General.gdbTrab, objHistorico, Mod_General.gstrAppPathDB, "Teste.his", pstrNome & "_Grafico")
        objHistorico.Close()
        Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = strArquivo
        Return strArquivo
    End Function

    Private Sub GravaValor(ByVal pstrTabela As String, ByVal pstrMnemonico As String, ByVal psngValor As Single)
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do Until rs.EOF
            If StrComp(CStr(rs.Fields("Mnemonico").Value), pstrMnemonico, CompareMethod.Text) = 0 Then
                rs.Edit()
                rs.Fields("Valor").Value = psngValor
                rs.Update()
            End If
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Private Function LeValor(ByVal pstrTabela As String, ByVal pstrMnemonico As String) As Object
        Return Campo(pstrTabela, pstrMnemonico, "Valor")
    End Function

    Private Function OffsetDe(ByVal pstrTabela As String, ByVal pstrMnemonico As String) As Integer
        Return CInt(Campo(pstrTabela, pstrMnemonico, "Offset"))
    End Function

    Private Function Campo(ByVal pstrTabela As String, ByVal pstrMnemonico As String, ByVal pstrCampo As String) As Object
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Try
            Do Until rs.EOF
                If StrComp(CStr(rs.Fields("Mnemonico").Value), pstrMnemonico, CompareMethod.Text) = 0 Then Return rs.Fields(pstrCampo).Value
                rs.MoveNext()
            Loop
        Finally
            rs.Close()
        End Try
        Throw New Xunit.Sdk.XunitException(pstrMnemonico & " is not in " & pstrTabela)
    End Function

    ''' <summary>
    ''' The test device: answers every frame behind the network header until the link closes; a
    ''' read (function 3) gets pintValor in each register, a write (function 16) its echo. Keeps
    ''' the frames it received, without their header.
    ''' </summary>
    Private Sub Dispositivo(ByVal objServidor As TcpListener, ByVal pintValor As Integer, ByVal objQuadros As List(Of String))
        Try
            Do
                Using objCliente As TcpClient = objServidor.AcceptTcpClient()
                    Dim objStream As NetworkStream = objCliente.GetStream()
                    Do
                        Dim bytBuffer(1023) As Byte
                        Dim intLidos As Integer = objStream.Read(bytBuffer, 0, bytBuffer.Length)
                        If intLidos <= 6 Then Exit Do
                        Dim strQuadro As String = New String(bytBuffer.Skip(6).Take(intLidos - 6).Select(Function(b) ChrW(b)).ToArray())
                        SyncLock objQuadros
                            objQuadros.Add(strQuadro)
                        End SyncLock
                        Dim strResposta As String
                        If AscW(strQuadro(1)) = 3 Then
                            Dim intRegistros As Integer = Registro(strQuadro, 4)
                            strResposta = Left(strQuadro, 2) & ChrW(2 * intRegistros)
                            For i As Integer = 1 To intRegistros
                                strResposta &= ChrW(pintValor \ 256) & ChrW(pintValor Mod 256)
                            Next
                        Else
                            strResposta = Left(strQuadro, 6)
                        End If
                        strResposta &= Mod_Comm.MCO_Fun0GeraCRC(strResposta)
                        Dim bytResposta As New List(Of Byte) From {0, 0, 0, 0, 0, CByte(Len(strResposta))}
                        For Each chrByte As Char In strResposta
                            bytResposta.Add(CByte(AscW(chrByte)))
                        Next
                        objStream.Write(bytResposta.ToArray(), 0, bytResposta.Count)
                    Loop
                End Using
            Loop
        Catch ex As SocketException
        Catch ex As IOException
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>
    ''' The 16-bit value at a frame's position (high byte first).
    ''' </summary>
    Private Shared Function Registro(ByVal pstrQuadro As String, ByVal pintPos As Integer) As Integer
        Return AscW(pstrQuadro(pintPos)) * 256 + AscW(pstrQuadro(pintPos + 1))
    End Function

    Private Sub Conectar(ByVal objServidor As TcpListener)
        Mod_Comm.gbytID = 1
        Mod_Comm.gbytTipoConexao = 2
        Mod_General.gstrENIP = "127.0.0.1"
        Mod_Comm.gintENPort = CShort(CType(objServidor.LocalEndpoint, IPEndPoint).Port)
        Mod_Comm.glngTimeOutUser = 1000
        Mod_Comm.gbytNumRetrans = 0
        Mod_Comm.gblnGetout = False
    End Sub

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

    ''' <summary>
    ''' Runs a screen's routine on a window thread that closes the message boxes it shows, and fails
    ''' if the routine throws or does not end.
    ''' </summary>
    Private Sub NaThreadDeTela(ByVal objRotina As Action)
        Dim objErro As Exception = Nothing
        Dim objThread As New Thread(
            Sub()
                Dim tmrFecha As New System.Windows.Forms.Timer()
                tmrFecha.Interval = 100
                AddHandler tmrFecha.Tick,
                    Sub()
                        For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If objForm.GetType().Name.Contains("MessageBox") Then objForm.Close()
                        Next
                    End Sub
                tmrFecha.Start()
                Try
                    objRotina()
                Catch ex As Exception
                    objErro = ex
                Finally
                    tmrFecha.Dispose()
                End Try
            End Sub)
        objThread.IsBackground = True
        objThread.SetApartmentState(ApartmentState.STA)
        objThread.Start()
        Assert.True(objThread.Join(120000), "the screen routine did not end")
        If objErro IsNot Nothing Then Throw New Exception(objErro.Message, objErro)
    End Sub

End Class
