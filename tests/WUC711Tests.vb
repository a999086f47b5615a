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
''' WUC711 and WUC712: their jobs through the program's own screens and modules, on copies of the
''' databases the build ships (Branco.mdb as Trab.mdb, Constante.mdb), with the model chosen as
''' frmSelecEquip leaves it (one _Config row per channel, two _Alarm rows per channel).
''' </summary>
Public Class WUC711Tests

    ''' <summary>
    ''' Download: every block goes out as a function 16 write at its first mnemonic's offset, a value
    ''' scaled by the channel's decimal point, a negative one (kept as 65536 - |x|) in 16-bit form, the
    ''' alarm outputs as channel bits.
    ''' </summary>
    <Fact>
    Public Sub Download_WUC711_WritesTheChannelsAndAlarmsToTheDevice()
        Dim objQuadros As New List(Of String)
        Dim blnOk As Boolean = False
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                GravaCanal("WUC711_Config", "IndexCanal = 3", "Offset = 1.5, PDecimal = 1, Alarme_1 = 2")
                GravaCanal("WUC711_Config", "IndexCanal = 5", "Ind_Min = 65533.5, PDecimal = 1")
                GravaCanal("WUC711_Alarm", "IndexCanal = 2 AND Alarme = 2", "SetPoint = 12")
                Dim objServidor As TcpListener = NovoServidor()
                Dim objDispositivo As Task = Task.Run(Sub() Dispositivo(objServidor, objQuadros))
                Conectar(objServidor)
                Try
                    blnOk = Mod_WUC711.MCM_FunBool_Download_WUC711()
                Finally
                    objServidor.Stop()
                End Try
            End Sub)

        Assert.True(blnOk)
        Assert.All(objQuadros, Sub(q) Assert.Equal(&H10, AscW(q(1))))
        Assert.Equal(15, RegistroEscrito(objQuadros, "OF03"))
        Assert.Equal(65536 - 25, RegistroEscrito(objQuadros, "IL05"))
        Assert.Equal(12, RegistroEscrito(objQuadros, "S202"))
        Assert.Equal(4, RegistroEscrito(objQuadros, "MA12"))
    End Sub

    ''' <summary>
    ''' Upload: the registers read from the device land in the channels, scaled by their decimal
    ''' point, and an alarm output bit sets the channel's alarm.
    ''' </summary>
    <Fact>
    Public Sub Upload_WUC711_PutsTheRegistersIntoTheChannels()
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                GravaValor("WUC711_Modbus", "TS03", 9)
                GravaValor("WUC711_Modbus", "PD03", 1)
                GravaValor("WUC711_Modbus", "OF03", 25)
                GravaValor("WUC711_Modbus", "MA11", 4)
                Assert.True(Mod_Comm.Mod_Funbool_UpdateUploadWUC711())
            End Sub)

        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [WUC711_Config] WHERE IndexCanal = 3")
        Assert.Equal(9, CInt(rs.Fields("TipoSensor").Value))
        Assert.Equal(2.5, CDbl(rs.Fields("Offset").Value), 3)
        Assert.Equal(1, CInt(rs.Fields("Alarme_1").Value))
        rs.Close()
    End Sub

    ''' <summary>
    ''' Channel configuration: the first start resets every channel and alarm, and the screen reads
    ''' the channel back (a channel without a row reads 0).
    ''' </summary>
    <Fact>
    Public Sub Config_WUC711_ResetThenReadsTheChannel()
        Dim objNegocio As cls_Bussines_WUC711 = Nothing
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                objNegocio = New cls_Bussines_WUC711()
                objNegocio.Sub_InicializaPrms()
            End Sub)

        Assert.Equal(13, objNegocio.intTipoSensor(16))
        Assert.Equal(2, objNegocio.intPontoDecimal(16))
        Assert.Equal(10, objNegocio.GetIndMax(16))
        Assert.Equal(0, objNegocio.intTipoSensor(17))
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [WUC711_Alarm] WHERE IndexCanal = 16 AND Alarme = 2")
        Assert.Equal(3, CInt(rs.Fields("Cond_Alarme").Value))
        rs.Close()
    End Sub

    ''' <summary>
    ''' Explorer: Copiar on channel 1 then Colar on channel 2 copies the channel and both its alarms.
    ''' </summary>
    <Fact>
    Public Sub Explorer_WUC711_PasteCopiesTheChannelAndItsAlarms()
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                GravaCanal("WUC711_Config", "IndexCanal = 1", "TipoSensor = 11, Ind_Max = 500")
                GravaCanal("WUC711_Alarm", "IndexCanal = 1 AND Alarme = 1", "SetPoint = 250, Cond_Alarme = 1")
                ' The channels of an open file: the first-start reset has been done.
                Mod_General.gintFlagControl = 1
                Dim objTela As frmWUC711Explorer = Garravel.My.MyProject.Forms.frmWUC711Explorer
                objTela.Show()
                Dim objConfig As TreeNode = objTela.trwWUC711Config.Nodes(0).Nodes(0)
                objTela.trwWUC711Config.SelectedNode = objConfig.Nodes(0)
                objTela.MnuCopiar.PerformClick()
                objTela.trwWUC711Config.SelectedNode = objConfig.Nodes(1)
                objTela.MnuColar.PerformClick()
                objTela.Close()
            End Sub)

        ' Selecting a channel saves the screen into the one it leaves, so channel 2 is compared with
        ' channel 1 as it stands after the paste.
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [WUC711_Config] WHERE IndexCanal <= 2 ORDER BY IndexCanal")
        Dim intTipo As Integer = CInt(rs.Fields("TipoSensor").Value)
        Dim dblIndMax As Double = CDbl(rs.Fields("Ind_Max").Value)
        rs.MoveNext()
        Assert.Equal(11, intTipo)
        Assert.Equal(intTipo, CInt(rs.Fields("TipoSensor").Value))
        Assert.Equal(dblIndMax, CDbl(rs.Fields("Ind_Max").Value), 3)
        rs.Close()
        rs = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM [WUC711_Alarm] WHERE IndexCanal <= 2 AND Alarme = 1 ORDER BY IndexCanal")
        Dim intCond As Integer = CInt(rs.Fields("Cond_Alarme").Value)
        Dim dblSetPoint As Double = CDbl(rs.Fields("SetPoint").Value)
        rs.MoveNext()
        Assert.Equal(1, intCond)
        Assert.Equal(intCond, CInt(rs.Fields("Cond_Alarme").Value))
        Assert.Equal(dblSetPoint, CDbl(rs.Fields("SetPoint").Value), 3)
        rs.Close()
    End Sub

    ''' <summary>
    ''' WUC712 chart: a reading adds a row with each channel's value to the history file.
    ''' </summary>
    <Fact>
    Public Sub Chart_WUC712_ReadingAddsAHistoryRow()
        Dim strHistorico As String = ""
        NaThreadDeTela(
            Sub()
                Ambiente(26, "WUC712")
                GravaValor("WUC712_Modbus", "EAI16", 42)
                GravaValor("WUC712_Modbus", "TAMB", 25)
                strHistorico = NovoHistorico("WUC712")
                Dim objTela As frmWUC712_Chart = Garravel.My.MyProject.Forms.frmWUC712_Chart
                objTela.Show()
                objTela.FunblnUpdateChartWUC712(False)
                objTela.Close()
            End Sub)

        Dim objBanco As DAO.Database = New DAO.DBEngine().OpenDatabase(strHistorico)
        Try
            Dim rs As DAO.Recordset = objBanco.OpenRecordset("SELECT * FROM [WUC712_Grafico]")
            Assert.False(rs.EOF)
            Assert.Equal(42.0, CDbl(rs.Fields("Canal_16").Value), 3)
            Assert.Equal(25.0, CDbl(rs.Fields("TempAmbiente").Value), 3)
            rs.Close()
        Finally
            objBanco.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Calibration: the zero button of a 20 mA channel queues that channel's calibration frame.
    ''' </summary>
    <Fact>
    Public Sub Calibration_WUC711_ZeroOfAChannelQueuesItsFrame()
        Dim objComando As Mod_Comm.gtypOnLineAsyncStructure = Nothing
        NaThreadDeTela(
            Sub()
                Ambiente(2, "WUC711")
                Mod_Comm.gbytID = 7
                Mod_General.gintSenhaCalibWUI211 = 1000
                Mod_Comm.gblnIsCommPolling.IsCommPoll = False
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                Mod_Comm.gintOnLineStatus = 1
                Try
                    Dim objTela As frmWUC711Calibration = Garravel.My.MyProject.Forms.frmWUC711Calibration
                    objTela.Show()
                    ' The button's own click handler (PerformClick does nothing while its tab is not shown).
                    objTela.GetType().GetMethod("cmdZeroCorrente_20mA_C1_Click", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).Invoke(objTela, New Object() {objTela.cmdZeroCorrente_20mA_C5, EventArgs.Empty})
                    objComando = Mod_Comm.gAsyncCmmdSend(UBound(Mod_Comm.gAsyncCmmdSend))
                    objTela.Close()
                Finally
                    Mod_Comm.gintOnLineStatus = 0
                End Try
            End Sub)

        Assert.Equal(92, objComando.CommandIndex)
        Assert.Equal(ChrW(7) & "@" & ChrW(3) & ChrW(232) & ChrW(6) & ChrW(4) & ChrW(0) & ChrW(0), objComando.Buffer)
    End Sub

    ' ---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' The main window as the program starts it, then the working database of a model as
    ''' frmSelecEquip leaves it: copies of the shipped databases, the Equipamento row, the model's
    ''' _Modbus table and one _Config row per channel with its two _Alarm rows.
    ''' </summary>
    Private Sub Ambiente(ByVal pintId As Integer, ByVal pstrNome As String)
        Dim objMain As Form = Garravel.My.MyProject.Forms.frmMain
        If Not objMain.Visible Then objMain.Show()

        Dim strPrograma As String = Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wuc" & Guid.NewGuid().ToString("N"))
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
        Dim rsConfig As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrNome & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim rsAlarme As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset(pstrNome & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        For intCanal As Integer = 1 To 16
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

    Private Sub GravaCanal(ByVal pstrTabela As String, ByVal pstrOnde As String, ByVal pstrValores As String)
        Mod_General.gdbTrab.Execute("UPDATE [" & pstrTabela & "] SET " & pstrValores & " WHERE " & pstrOnde & " ;")
    End Sub

    Private Sub GravaValor(ByVal pstrTabela As String, ByVal pstrMnemonico As String, ByVal psngValor As Single)
        Mod_General.gdbTrab.Execute("UPDATE [" & pstrTabela & "] SET Valor = " & Str(psngValor) & " WHERE Mnemonico = '" & pstrMnemonico & "' ;")
    End Sub

    ''' <summary>
    ''' The value written to a register: the function 16 frame whose registers cover its offset.
    ''' </summary>
    Private Function RegistroEscrito(ByVal objQuadros As List(Of String), ByVal pstrMnemonico As String) As Integer
        Dim rs As DAO.Recordset = Mod_General.gdbTrab.OpenRecordset("SELECT Offset FROM [WUC711_Modbus] WHERE Mnemonico = '" & pstrMnemonico & "'")
        Dim intOffset As Integer = CInt(rs.Fields("Offset").Value)
        rs.Close()
        Dim strQuadro As String = objQuadros.First(Function(q) Registro(q, 2) <= intOffset AndAlso Registro(q, 2) + Registro(q, 4) > intOffset)
        Return Registro(strQuadro, 7 + 2 * (intOffset - Registro(strQuadro, 2)))
    End Function

    ''' <summary>
    ''' The test device: answers every frame behind the network header until the link closes; a
    ''' write (function 16) gets its echo. Keeps the frames it received, without their header.
    ''' </summary>
    Private Sub Dispositivo(ByVal objServidor As TcpListener, ByVal objQuadros As List(Of String))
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
                        Dim strResposta As String = Left(strQuadro, 6)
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
    ''' Runs a routine that opens screens on its own STA thread, closing any message box it shows.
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
