Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks
Imports Xunit
Imports Garravel

''' <summary>
''' Shared by the WUC211, WTC211 and WCC201 tests: the model opened as frmSelecEquip leaves it, the
''' values of its tables and a test device on the network link.
''' </summary>
Friend Module ApoioModelo

    ''' <summary>
    ''' frmMain up (its Load makes DB_Inst_N with Trab.mdb from the shipped databases), the screens
    ''' of an earlier test closed, as File > New closes them, the model's row in Equipamento and its
    ''' _Config and _Modbus copied from Constante.mdb, offline.
    ''' </summary>
    Friend Sub AbreModelo(ByVal pintId As Integer, ByVal pstrNome As String, ByVal pintVersao As Integer)
        ProgramaTeste.Abre()
        FechaTelas()
        ' A new Trab.mdb from Branco.mdb, as File > New makes it: a test before may have opened a file into it.
        Try : gdbTrab.Close() : Catch : End Try
        sub_CriaDBTrab()
        gdbConst = Aberto(gdbConst, "Constante.mdb")
        gdbTrab.Execute("DELETE FROM Equipamento")
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("EqIndex").Value = 0
        rs.Fields("EqId").Value = pintId
        rs.Fields("Nome").Value = pstrNome
        rs.Fields("Versao").Value = pintVersao
        rs.Update()
        rs.Close()
        ModSub_CopiaTabela(pstrNome & "_Config", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", pstrNome & "_Config")
        ModSub_CopiaTabela(pstrNome & "_Modbus", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", pstrNome & "_Modbus")
        Mod_Comm.gintOnLineStatus = 0
        Mod_Comm.gbytID = 1
        ReDim Mod_Comm.gAsyncCmmdSend(0)
    End Sub

    ''' <summary>
    ''' The program's working database, opened again from DB_Inst_N where another test closed it.
    ''' </summary>
    Private Function Aberto(ByVal objBanco As DAO.Database, ByVal pstrArquivo As String) As DAO.Database
        Try
            objBanco.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenSnapshot).Close()
            Return objBanco
        Catch ex As Exception
            Return New DAO.DBEngine().OpenDatabase(gstrAppPathDB & pstrArquivo)
        End Try
    End Function

    Private Function Linha(ByVal pstrTabela As String, ByVal pstrMnemonico As String) As DAO.Recordset
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do Until rs.EOF
            If StrComp(rs.Fields("Mnemonico").Value, pstrMnemonico, CompareMethod.Text) = 0 Then Return rs
            rs.MoveNext()
        Loop
        rs.Close()
        Throw New ArgumentException(pstrTabela & ": " & pstrMnemonico)
    End Function

    Friend Function Valor(ByVal pstrTabela As String, ByVal pstrMnemonico As String) As Single
        Dim rs As DAO.Recordset = Linha(pstrTabela, pstrMnemonico)
        Valor = CSng(rs.Fields("Valor").Value)
        rs.Close()
    End Function

    Friend Function Offset(ByVal pstrTabela As String, ByVal pstrMnemonico As String) As Integer
        Dim rs As DAO.Recordset = Linha(pstrTabela, pstrMnemonico)
        Offset = CInt(rs.Fields("Offset").Value)
        rs.Close()
    End Function

    Friend Sub DefineValor(ByVal pstrTabela As String, ByVal pstrMnemonico As String, ByVal psngValor As Single)
        Dim rs As DAO.Recordset = Linha(pstrTabela, pstrMnemonico)
        rs.Edit()
        rs.Fields("Valor").Value = psngValor
        rs.Update()
        rs.Close()
    End Sub

    ''' <summary>The last command a screen queued for the online executor.</summary>
    Friend Function UltimoComando() As Mod_Comm.gtypOnLineAsyncStructure
        Return Mod_Comm.gAsyncCmmdSend(UBound(Mod_Comm.gAsyncCmmdSend))
    End Function

    ''' <summary>Data word n (0 = first register) of a function 16 request.</summary>
    Friend Function Palavra(ByVal pbytPedido() As Byte, ByVal pintRegistro As Integer) As Integer
        Return pbytPedido(7 + 2 * pintRegistro) * 256 + pbytPedido(8 + 2 * pintRegistro)
    End Function

    ''' <summary>
    ''' The word written into a register by the function 16 requests a test device received (each
    ''' run of consecutive registers goes as one request).
    ''' </summary>
    Friend Function PalavraEscrita(ByVal objDispositivo As DispositivoTeste, ByVal pintRegistro As Integer) As Integer
        For Each bytPedido As Byte() In objDispositivo.Pedidos
            If bytPedido(1) <> 16 Then Continue For
            Dim intInicio As Integer = bytPedido(2) * 256 + bytPedido(3)
            If pintRegistro >= intInicio And pintRegistro < intInicio + bytPedido(4) * 256 + bytPedido(5) Then Return Palavra(bytPedido, pintRegistro - intInicio)
        Next
        Throw New Xunit.Sdk.XunitException("register " & pintRegistro & " was not written")
    End Function

    ''' <summary>The screens a test opened (all but frmMain) closed.</summary>
    Friend Sub FechaTelas()
        ProgramaTeste.FechaCaixas(
            Sub()
                For Each objTela As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
                    If objTela IsNot Garravel.My.MyProject.Forms.frmMain Then objTela.Close()
                Next
            End Sub)
        ProgramaTeste.LiberaTelas()
    End Sub

    ''' <summary>
    ''' The Explorer of the model shown (it opens the Config screen) and its tree's node chosen, as
    ''' a click chooses it; True when the screen the node stands for is open.
    ''' </summary>
    Friend Function NoAbreTela(ByVal objExplorer As System.Windows.Forms.Form, ByVal objArvore As System.Windows.Forms.TreeView, ByVal pstrNo As String, ByVal pstrTela As String) As Boolean
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                objExplorer.Show()
                objArvore.SelectedNode = objArvore.Nodes.Find(pstrNo, True)(0)
            End Sub))
        Return Mod_General.MGE_CheckIsFormOpened(pstrTela)
    End Function

    ''' <summary>
    ''' A history file as frmHistorico's New makes it (the model's _Grafico table copied from the
    ''' working database), chosen as the trend file.
    ''' </summary>
    Friend Function NovoHistorico(ByVal pstrNome As String) As String
        Dim strArquivo As String = gstrAppPathDB & pstrNome & Guid.NewGuid().ToString("N") & ".his"
        Dim objHistorico As DAO.Database = New DAO.DBEngine().CreateDatabase(strArquivo, "")
        ModSub_CopiaTabela(pstrNome & "_Grafico", gdbTrab, objHistorico, gstrAppPathDB, Path.GetFileName(strArquivo), pstrNome & "_Grafico")
        objHistorico.Close()
        gstructDadosTrend.strPathFileHistoricoTrend = strArquivo
        Return strArquivo
    End Function

    ''' <summary>The last row of the model's _Grafico table in a history file.</summary>
    Friend Function UltimaLeitura(ByVal pstrArquivo As String, ByVal pstrNome As String, ByVal pstrCampo As String) As Single
        Dim objHistorico As DAO.Database = New DAO.DBEngine().OpenDatabase(pstrArquivo)
        Try
            Dim rs As DAO.Recordset = objHistorico.OpenRecordset("SELECT * FROM [" & pstrNome & "_Grafico] ORDER BY IndexTotal ASC", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Assert.False(rs.EOF, "no reading in the history file")
            rs.MoveLast()
            UltimaLeitura = CSng(rs.Fields(pstrCampo).Value)
            rs.Close()
        Finally
            objHistorico.Close()
        End Try
    End Function

    ''' <summary>
    ''' An operator of Users.mdb (the calibration screens' login) for the length of a test.
    ''' </summary>
    Friend Function NovoOperador() As DAO.Database
        Dim strUsers As String = Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Users.mdb")
        Dim objUsers As DAO.Database = New DAO.DBEngine().OpenDatabase(strUsers)
        objUsers.Execute("DELETE FROM Cadastros WHERE Nome = 'Operador'")
        objUsers.Execute("INSERT INTO Cadastros (Nome, Sobrenome, [Usuário], Senha, [Level]) VALUES ('Operador', 'Teste', 'operador', '" & frmADLogger.SenhaCifrada("1234") & "', 0)")
        Return objUsers
    End Function

    Friend Sub RemoveOperador(ByVal objUsers As DAO.Database)
        objUsers.Execute("DELETE FROM Cadastros WHERE Nome = 'Operador'")
        objUsers.Close()
    End Sub

    ''' <summary>A register address as the device stand-in's wire log writes it ("00 2C").</summary>
    Friend Function Hex4(ByVal pintValor As Integer) As String
        Return (pintValor \ 256).ToString("X2") & " " & (pintValor Mod 256).ToString("X2")
    End Function

    ''' <summary>
    ''' Runs a routine of the program answering its modal boxes as the user would: each message box
    ''' with Yes, each input box with pstrEntrada and OK. Returns the texts of the message boxes.
    ''' </summary>
    Friend Function Responde(ByVal objRotina As Action, Optional ByVal pstrEntrada As String = Nothing) As List(Of String)
        Dim lstCaixas As New List(Of String)
        Dim tmrResponde As New System.Windows.Forms.Timer()
        tmrResponde.Interval = 100
        AddHandler tmrResponde.Tick,
            Sub()
                For Each objForm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
                    If objForm.GetType().Name.Contains("MessageBox") Then
                        Dim objCampo As Reflection.FieldInfo = objForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                        lstCaixas.Add(If(objCampo Is Nothing, objForm.Text, CStr(objCampo.GetValue(objForm))))
                        objForm.DialogResult = System.Windows.Forms.DialogResult.Yes
                    ElseIf objForm.GetType() Is GetType(System.Windows.Forms.Form) AndAlso objForm.Visible AndAlso pstrEntrada IsNot Nothing Then
                        ' Mono's InputBox: a plain form with its text box and OK.
                        objForm.Controls.OfType(Of System.Windows.Forms.TextBox)().First().Text = pstrEntrada
                        objForm.DialogResult = System.Windows.Forms.DialogResult.OK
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
    ''' A function 6 write at the register, as the device stand-in logs it; with a value below 0,
    ''' its start alone (any value).
    ''' </summary>
    Friend Function Escrita(ByVal pintRegistro As Integer, ByVal pintValor As Integer) As String
        Escrita = "RX 00 00 00 00 00 06 01 06 " & Hex4(pintRegistro)
        If pintValor >= 0 Then Escrita &= " " & Hex4(pintValor)
    End Function

End Module

''' <summary>
''' A device on the network link, as the program reaches it (six-byte header, frame without CRC):
''' it keeps each request and answers a write (function 16) with its first six bytes and any other
''' frame with itself.
''' </summary>
Friend Class DispositivoTeste

    Private mobjServidor As TcpListener
    Private mblnParar As Boolean
    Public ReadOnly Pedidos As New List(Of Byte())

    Public Sub New()
        Dim objRandom As New Random()
        ' The program's link from an earlier test is dropped first.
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
                        Dim bytResposta() As Byte = bytPedido
                        If bytPedido.Length > 6 AndAlso bytPedido(1) = 16 Then bytResposta = bytPedido.Take(6).ToArray()
                        Dim bytQuadro As New List(Of Byte) From {0, 0, 0, 0, 0, CByte(bytResposta.Length)}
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

    Public Sub Para()
        mblnParar = True
        Mod_Comm.MCO_FunBool_AbrirConexao(False, False)
        mobjServidor.Stop()
    End Sub

End Class

''' <summary>
''' WUC211 (ids 24 and 25): the Explorer, the configuration screen with its linearization graph, the
''' status screen's relay command, the chart, and the scaling rules of Mod_WUC211's upload and
''' download. The download and upload through the communication screen and a calibration step are
''' in CoreTests (they run through the online executor).
''' </summary>
Public Class WUC211Tests

    Public Sub New()
        AbreModelo(25, "WUC211", 2)
    End Sub

    ''' <summary>
    ''' Explorer: the status node of the tree opens the status screen (offline).
    ''' </summary>
    <Fact>
    Public Sub Explorer_StatusNodeOpensTheStatusScreen()
        Dim objExplorer As frmWUC211_Explorer = Garravel.My.MyProject.Forms.frmWUC211_Explorer
        Dim blnAberta As Boolean = NoAbreTela(objExplorer, objExplorer.trwWUC211Config, "nVizualizarStatus", "frmWUC211_MonitoraStatus")
        FechaTelas()
        Assert.True(blnAberta)
    End Sub

    ''' <summary>
    ''' Config: the screen shows the stored settings, and a value edited on it is saved into
    ''' WUC211_Config and shown again when the screen reloads.
    ''' </summary>
    <Fact>
    Public Sub Config_EditedRangeIsSavedAndShownAgain()
        DefineValor("WUC211_Config", "TYPIN", 9)   ' 0-20 mA: the range can be changed
        DefineValor("WUC211_Config", "ENGHI", 750)
        Dim objTela As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        objTela.Show()
        Assert.Equal(750D, objTela.nUpDowIndMax.Value)

        objTela.nUpDowIndMax.Value = 500
        Assert.True(objTela.FunBlnSalvarConfigDB_WUC211())
        Assert.Equal(500.0!, Valor("WUC211_Config", "ENGHI"))

        objTela.nUpDowIndMax.Value = 0
        objTela.FunBlnUpdateControlsWUC211()
        Assert.Equal(500D, objTela.nUpDowIndMax.Value)
        FechaTelas()
    End Sub

    ''' <summary>
    ''' Linearization: a point edited on the graph screen goes back into the Config screen's table
    ''' with Validar, and the Config screen saves it as that point's LIN_IN row.
    ''' </summary>
    <Fact>
    Public Sub Config_LinearizationGraphWritesThePointsBack()
        Dim objConfig As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        objConfig.Show()
        Dim objGrafico As frmWUC211_RepGrafLin = Garravel.My.MyProject.Forms.frmWUC211_RepGrafLin
        objGrafico.Show()
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                objGrafico.dgViewLin.Rows(1).Cells(1).Value = "50"
                objGrafico.cmdValidar.PerformClick()
            End Sub))

        Assert.Equal(50.0!, CSng(objConfig.dgViewLin.Rows(1).Cells(1).Value))
        Assert.True(objConfig.FunBlnSalvarConfigDB_WUC211())
        FechaTelas()
        Assert.Equal(50.0!, Valor("WUC211_Config", "LIN_IN_02"))
    End Sub

    ''' <summary>
    ''' Linearization graph: a final or start point typed several steps away brings in or drops
    ''' every point between (range 1..10 raised to 13 shows 13 points, then started at 4 shows 4..13,
    ''' then started at 1 again shows 1..13).
    ''' </summary>
    <Fact>
    Public Sub Config_LinearizationGraphRangeMovedSeveralSteps()
        Dim objConfig As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objConfig.Show()))
            Dim objGrafico As frmWUC211_RepGrafLin = Garravel.My.MyProject.Forms.frmWUC211_RepGrafLin
            objGrafico.Show()
            Dim strPontos As New List(Of String)
            Assert.Empty(ProgramaTeste.FechaCaixas(
                Sub()
                    For Each intPonto() As Integer In {New Integer() {1, 13}, New Integer() {4, 13}, New Integer() {1, 13}}
                        objGrafico.nUDNumFinalReg.Value = intPonto(1)
                        objGrafico.nUDNumInicialReg.Value = intPonto(0)
                        Dim objLin As System.Windows.Forms.DataGridView = objGrafico.dgViewLin
                        strPontos.Add(CStr(objLin.Rows(0).Cells(0).Value) & ".." & CStr(objLin.Rows(objLin.RowCount - 1).Cells(0).Value) & "/" & objLin.RowCount)
                    Next
                End Sub))
            Assert.Equal({"1..13/13", "4..13/10", "1..13/13"}, strPontos)
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Linearization: a factor with a decimal part, written as the culture writes numbers,
    ''' multiplies the inputs by the whole factor (100 times 1.5 gives 150).
    ''' </summary>
    <Fact>
    Public Sub Config_DecimalFactorMultipliesTheInputs()
        Dim objConfig As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objConfig.Show()))
            objConfig.tabWUI101.SelectedTab = objConfig.tabLin
            objConfig.dgViewLin.Rows(0).Cells(1).Value = 100
            objConfig.radioFatorMulLINI.Checked = True
            objConfig.txtFatorMulLINI.Text = (1.5).ToString()
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objConfig.cmdFatorMulLINI.PerformClick()))
            Assert.Equal(150.0, CDbl(objConfig.dgViewLin.Rows(0).Cells(1).Value))
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Config: the alarm (condition and relay packed in TPAL1, a negative set point as its 16-bit
    ''' word) and both retransmission outputs (range and reference packed in RTTYP1/RTTYP2) are
    ''' shown from WUC211_Config, saved by Fechar and shown again when the screen opens anew.
    ''' </summary>
    <Fact>
    Public Sub Config_AlarmAndRetransmissionsAreSavedAndShownAgain()
        DefineValor("WUC211_Config", "TPAL1", &H13)   ' inside the band, relay on
        DefineValor("WUC211_Config", "RTTYP2", 2)     ' 4-20 mA, temperature
        Dim objTela As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Assert.Equal({3, 1, 1, 0}, {objTela.cmbAlarme1.SelectedIndex, CInt(objTela.configRele.CheckState), objTela.cmbTRFaixa2.SelectedIndex, objTela.cmbTRReferencia2.SelectedIndex})

            objTela.cmbAlarme1.SelectedIndex = 4
            objTela.configRele.Checked = False
            objTela.nUpDowSetPoint1.Value = -25
            objTela.cmbTRFaixa1.SelectedIndex = 1
            objTela.cmbTRReferencia1.SelectedIndex = 1
            objTela.nUpDwnLHigh1.Value = 500
            objTela.cmbTRReferencia2.SelectedIndex = 1
            objTela.nUpDwnVSeg2Low.Value = -12
            objTela.chkHabVS2.Checked = True
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmdfechar.PerformClick()))
            Assert.Equal({4.0!, 65511.0!, 3.0!, 500.0!, 3.0!, 65524.0!, 1.0!},
                         {Valor("WUC211_Config", "TPAL1"), Valor("WUC211_Config", "SPAL1"), Valor("WUC211_Config", "RTTYP1"), Valor("WUC211_Config", "RTMAX1"),
                          Valor("WUC211_Config", "RTTYP2"), Valor("WUC211_Config", "BUR2V_LO"), Valor("WUC211_Config", "BUR2SEL")})

            objTela = Garravel.My.MyProject.Forms.frmWUC211_Config
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Dim decMostrados() As Decimal = {objTela.cmbAlarme1.SelectedIndex, objTela.configRele.CheckState, objTela.nUpDowSetPoint1.Value, objTela.cmbTRFaixa1.SelectedIndex,
                                             objTela.cmbTRReferencia1.SelectedIndex, objTela.nUpDwnLHigh1.Value, objTela.cmbTRReferencia2.SelectedIndex, objTela.nUpDwnVSeg2Low.Value, CDec(objTela.chkHabVS2.Checked)}
            Assert.Equal({4D, 0D, -25D, 1D, 1D, 500D, 1D, -12D, -1D}, decMostrados)
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Config: the screen opened on an open file shows its stored decimal point and leaves the
    ''' file unchanged; another decimal point chosen marks the file as changed.
    ''' </summary>
    <Fact>
    Public Sub Config_DecimalPointMarksTheFileOnlyWhenChanged()
        DefineValor("WUC211_Config", "TYPIN", 10)   ' 4-20 mA: the decimal point can be changed
        DefineValor("WUC211_Config", "ENGDP", 1)
        gobjFileStatus.FileOpened = True
        Garravel.My.MyProject.Forms.frmMain.Sub_IndicarMudanca(False)
        Dim objTela As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            Assert.Equal(1, objTela.cmbPontoDecimal.SelectedIndex)
            Assert.False(gobjFileStatus.Modified)
            objTela.cmbPontoDecimal.SelectedIndex = 2
            Assert.True(gobjFileStatus.Modified)
        Finally
            FechaTelas()
            gobjFileStatus.FileOpened = False
            Garravel.My.MyProject.Forms.frmMain.Sub_IndicarMudanca(False)
        End Try
    End Sub

    ''' <summary>
    ''' Config: frequency and counter chosen after a linear type at 0.000 leave the decimal point free
    ''' (Alterar -1), so choosing 0 again gives their rows' range of 0 to 30000.
    ''' </summary>
    <Fact>
    Public Sub Config_FrequencyAndCounterAfterThreeDecimalsLetTheDecimalPointBack()
        Dim objTela As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            For Each intTipo As Integer In {15, 17}
                Assert.Empty(ProgramaTeste.FechaCaixas(
                    Sub()
                        objTela.cmbTipoSensor.SelectedIndex = 10   ' 4-20 mA
                        objTela.cmbPontoDecimal.SelectedIndex = 3  ' 0.000
                        objTela.cmbTipoSensor.SelectedIndex = intTipo
                    End Sub))
                Assert.True(objTela.cmbPontoDecimal.Enabled)
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmbPontoDecimal.SelectedIndex = 0))
                Assert.Equal({0D, 30000D, 0D, 30000D}, {objTela.nUpDowIndMax.Minimum, objTela.nUpDowIndMax.Maximum, objTela.nUpDowIndMin.Minimum, objTela.nUpDowIndMin.Maximum})
            Next
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Config, linearization table: insert a point (the rows below move down), delete it, move a
    ''' point up, sort the first points by their input (the end point asked in a box) and multiply
    ''' the inputs by a factor, each through the screen's buttons and their boxes.
    ''' </summary>
    <Fact>
    Public Sub Config_LinearizationInsertDeleteMoveSortAndFactor()
        Dim objTela As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            objTela.tabWUI101.SelectedTab = objTela.tabLin
            Dim objLin As System.Windows.Forms.DataGridView = objTela.dgViewLin
            For i As Integer = 0 To 4
                objLin.Rows(i).Cells(1).Value = 10 * (i + 1)
                objLin.Rows(i).Cells(2).Value = i + 1
            Next
            objLin.CurrentCell = objLin.Rows(1).Cells(1)
            Assert.Single(Responde(Sub() objTela.cmdAddLineDown.PerformClick()))
            Assert.Equal({"10/1", "0/0", "20/2", "30/3"}, Celulas(objLin, 4))
            Assert.Single(Responde(Sub() objTela.cmdDelLine.PerformClick()))
            Assert.Equal({"10/1", "20/2", "30/3", "40/4"}, Celulas(objLin, 4))
            objLin.CurrentCell = objLin.Rows(3).Cells(1)
            objTela.cmd_MoveUPLine.PerformClick()
            Assert.Equal({"10/1", "20/2", "40/4", "30/3"}, Celulas(objLin, 4))
            Assert.Equal(2, objLin.CurrentCellAddress.Y)
            objLin.Rows(4).Cells(1).Value = 5
            Assert.Empty(Responde(Sub() objTela.cmdOrdenarCrescenteLININ.PerformClick(), "4"))
            Assert.Equal({"10/1", "20/2", "30/3", "40/4", "5/5"}, Celulas(objLin, 5))
            objTela.txtFatorMulLINI.Text = "2"
            Assert.Empty(Responde(Sub() objTela.cmdFatorMulLINI.PerformClick()))
            Assert.Equal({"20/1", "40/2", "60/3", "80/4", "10/5"}, Celulas(objLin, 5))
            Assert.Equal("1", objTela.txtFatorMulLINI.Text)
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Config, linearization table at 0.00: sorting the points by their input or by their output
    ''' keeps their decimal places.
    ''' </summary>
    <Fact>
    Public Sub Config_LinearizationSortKeepsTheDecimalPlaces()
        DefineValor("WUC211_Config", "ENGDP", 2)
        Dim objTela As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            objTela.tabWUI101.SelectedTab = objTela.tabLin
            Dim objLin As System.Windows.Forms.DataGridView = objTela.dgViewLin
            Dim sngPontos(,) As Single = {{2.5!, 0.75!}, {1.25!, 1.5!}, {0.5!, 0.25!}}
            For i As Integer = 0 To 2
                objLin.Rows(i).Cells(1).Value = sngPontos(i, 0)
                objLin.Rows(i).Cells(2).Value = sngPontos(i, 1)
            Next
            Assert.Empty(Responde(Sub() objTela.cmdOrdenarCrescenteLININ.PerformClick(), "3"))
            Assert.Equal({0.5!, 0.25!, 1.25!, 1.5!, 2.5!, 0.75!}, Enumerable.Range(0, 6).Select(Function(i) CSng(objLin.Rows(i \ 2).Cells(1 + i Mod 2).Value)).ToArray())
            Assert.Empty(Responde(Sub() objTela.cmdOrdenarCrescenteLINOUT.PerformClick(), "3"))
            Assert.Equal({0.5!, 0.25!, 2.5!, 0.75!, 1.25!, 1.5!}, Enumerable.Range(0, 6).Select(Function(i) CSng(objLin.Rows(i \ 2).Cells(1 + i Mod 2).Value)).ToArray())
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Config, linearization table at 0.00: a point moved up with the arrow button keeps its
    ''' decimal places, and so does the point it changes place with.
    ''' </summary>
    <Fact>
    Public Sub Config_LinearizationMoveUpKeepsTheDecimalPlaces()
        DefineValor("WUC211_Config", "ENGDP", 2)
        Dim objTela As frmWUC211_Config = Garravel.My.MyProject.Forms.frmWUC211_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.Show()))
            objTela.tabWUI101.SelectedTab = objTela.tabLin
            Dim objLin As System.Windows.Forms.DataGridView = objTela.dgViewLin
            objLin.Rows(0).Cells(1).Value = 1.25!
            objLin.Rows(0).Cells(2).Value = 0.5!
            objLin.Rows(1).Cells(1).Value = 2.75!
            objLin.Rows(1).Cells(2).Value = 3.5!
            objLin.CurrentCell = objLin.Rows(1).Cells(1)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objTela.cmd_MoveUPLine.PerformClick()))
            Assert.Equal({"2,75/3,5", "1,25/0,5"}, Celulas(objLin, 2))
        Finally
            FechaTelas()
        End Try
    End Sub

    ''' <summary>The first rows of the linearization table as "in/out".</summary>
    Private Shared Function Celulas(ByVal objGrid As System.Windows.Forms.DataGridView, ByVal pintLinhas As Integer) As String()
        Return Enumerable.Range(0, pintLinhas).Select(Function(i) CDbl(objGrid.Rows(i).Cells(1).Value) & "/" & CDbl(objGrid.Rows(i).Cells(2).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Status: Force on relay 1 (online) writes 4 into LDREL's register of the device.
    ''' </summary>
    <Fact>
    Public Sub Status_ForceRelay1_WritesTheRelayCommand()
        Using objDevice As New DispositivoStandIn(25)
            Dim objTela As frmWUC211_MonitoraStatus = Garravel.My.MyProject.Forms.frmWUC211_MonitoraStatus
            objTela.Show()
            objTela.cmdForceRele1.PerformClick()
            Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))

            Mod_Comm.gintOnLineStatus = 1
            objTela.cmdForceRele1.PerformClick()
            Mod_Comm.gintOnLineStatus = 0
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            FechaTelas()
            Assert.Contains(" 01 06 " & Hex4(Offset("WUC211_Modbus", "LDREL")) & " 00 04", objDevice.Registro())
        End Using
    End Sub

    ''' <summary>
    ''' Chart: a reading adds a row with the input, the outputs and the temperature read into
    ''' WUC211_Modbus to the history file.
    ''' </summary>
    <Fact>
    Public Sub Chart_ReadingAddsAHistoryRow()
        DefineValor("WUC211_Modbus", "EAI1", 250)
        DefineValor("WUC211_Modbus", "VOUT2", 12)
        Dim strHistorico As String = NovoHistorico("WUC211")
        Dim objTela As frmWUC211_Chart = Garravel.My.MyProject.Forms.frmWUC211_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWUC211(False)
        FechaTelas()

        Assert.Equal(250.0!, UltimaLeitura(strHistorico, "WUC211", "Entrada"))
        Assert.Equal(12.0!, UltimaLeitura(strHistorico, "WUC211", "Saida2"))
    End Sub

    ''' <summary>
    ''' Chart: each reading redraws every line from the history file, one point per row (after two
    ''' readings each line holds two points).
    ''' </summary>
    <Fact>
    Public Sub Chart_EachReadingRedrawsEveryLineOnce()
        NovoHistorico("WUC211")
        Dim objTela As frmWUC211_Chart = Garravel.My.MyProject.Forms.frmWUC211_Chart
        objTela.Show()
        objTela.FunblnUpdateChartWUC211(False)
        objTela.FunblnUpdateChartWUC211(False)
        Dim strPontos() As String = objTela.chartControl.Charts(0).Series.Select(Function(objSerie) objSerie.Name & "=" & objSerie.Values.Count).ToArray()
        FechaTelas()

        Assert.Equal({"Entrada=2", "Saida1=2", "Temperatura=2", "Saida2=2"}, strPontos)
    End Sub

    ''' <summary>
    ''' Download (the online command the communication screen queues, run by the executor): the
    ''' writable settings go out as function 16 writes, scaled back by 10 ^ ENGDP (a stored
    ''' negative as its 16-bit word), then the configuration name.
    ''' </summary>
    <Fact>
    Public Sub Download_SendsTheSettingsScaledAndThenTheName()
        DefineValor("WUC211_Config", "ENGDP", 1)
        DefineValor("WUC211_Config", "ENGHI", 100.5)
        DefineValor("WUC211_Config", "ENGLO", 65535.5)   ' -0.5
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "1.0.0"
        Dim objDispositivo As New DispositivoTeste()
        Try
            Assert.Empty(ProgramaTeste.Executa(Mod_Comm.gcstAsyncOLDownloadOnlineWUC211, ""))
        Finally
            objDispositivo.Para()
        End Try

        Assert.Equal(1005, PalavraEscrita(objDispositivo, Offset("WUC211_Config", "ENGHI")))
        Assert.Equal(65531, PalavraEscrita(objDispositivo, Offset("WUC211_Config", "ENGLO")))
        Dim bytNome() As Byte = objDispositivo.Pedidos(objDispositivo.Pedidos.Count - 1)
        Assert.Equal(New Byte() {1, 16, &HAA, &HAA}, bytNome.Take(4).ToArray())
    End Sub

    ''' <summary>
    ''' Upload: the words read into WUC211_Modbus go to WUC211_Config; the settings flagged with a
    ''' decimal point are divided by 10 ^ ENGDP, negative words keep their 16-bit form.
    ''' </summary>
    <Fact>
    Public Sub Upload_WordsAreScaledByTheDecimalPoint()
        DefineValor("WUC211_Modbus", "ENGHI", 1234)
        DefineValor("WUC211_Modbus", "ENGLO", 65526)   ' -10
        DefineValor("WUC211_Modbus", "TYPIN", 5)

        Assert.True(Mod_WUC211.Mod_Funbool_UpdateUploadWUC211(1))

        Assert.Equal(123.4!, Valor("WUC211_Config", "ENGHI"))
        Assert.Equal(65535.0!, Valor("WUC211_Config", "ENGLO"))   ' -1.0
        Assert.Equal(5.0!, Valor("WUC211_Config", "TYPIN"))
    End Sub

End Class
