' Shows the Modbus register list of the current equipment, read from the Jet database Trab.mdb, in
' DataGridView1 and fills it with live values read from the device. The grid is used in two ways.
' Sub_PopulateDataGrid fills the grid's own columns with unbound rows, which
' Funbln_AtualizaCamposDataGrid later updates by row position. Sub_InicializaFormMonit binds the
' grid to the shared table, which FunBlnUpdateGrid then refills through the same adapter. Cyclic
' reading is a flag in bit 1 (&H2) of gintOnLineStatus: cmdCyclic_Click sets or clears it, and
' tmrCyclic_Tick runs FunBln_MonitoringRead while it is set, reading registers in pages of up to
' 100 and saving decoded values through the DAO database gdbTrab before updating the grid. The
' grid's click, key, wheel and scroll handlers keep fintRow, the row FunBlnUpdateGrid returns to,
' and Option Compare Text makes plain string comparisons here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Public Class frmmonitoracao
#Region "Declaração de Variáveis"


    'Declaração de Variáveis
    Protected conn As OleDbConnection = New OleDbConnection()
    ''' <summary>
    ''' conn, cmd, da and table are shared. Sub_InicializaFormMonit sets the connection string and
    ''' query on them and fills table. FunBlnUpdateGrid later refills table through da without
    ''' setting any query, so Sub_InicializaFormMonit must have run first.
    ''' </summary>
    Protected cmd As OleDbCommand = New OleDbCommand()
    Protected da As OleDbDataAdapter = New OleDbDataAdapter()
    Protected ds As DataSet = New DataSet()
    Protected table As DataTable = New DataTable()
    ''' <summary>
    ''' Row index kept by the grid click, key, wheel and scroll handlers; FunBlnUpdateGrid scrolls
    ''' to it and selects it after each refresh, raising it to 0 when negative.
    ''' </summary>
    Protected fintRow As Integer
    ''' <summary>
    ''' Gate for DataGridView1_Resize, which indexes columns 0 to 4 directly; it stays False until
    ''' Sub_InicializaFormMonit has bound the grid to a five-column table.
    ''' </summary>
    Private gblnResize As Boolean
    ''' <summary>
    ''' Public flags; within this form only fblnComeFromUpdateGrid is changed, cleared at the end of
    ''' a successful FunBlnUpdateGrid.
    ''' </summary>
    Public fblnComeFromUpdateGrid As Boolean = False
    Public fblnComeFromMouseUp As Boolean = False
    Public fblnComeFromMouseDown As Boolean = False
#End Region
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The frmMain instance becomes the MDI parent and is shown before the grid is filled.
        MdiParent = frmMain
        frmMain.Show()
        ' Add any initialization after the InitializeComponent() call.

        gblnResize = False
        ' The grid is filled with unbound rows while it still has its own columns, so the language
        ' routine that follows finds colEndModbus and relabels the column headers.
        Sub_PopulateDataGrid()
        sub_UpdateLanguage_frmmonitoracao()


    End Sub
    Private Sub frmmonitoracao_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Header text is recentered on every activation; DataGridView1_Resize sets the same
        ' alignment after relaying columns.
        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Refresh()
    End Sub
    Public Sub sub_UpdateLanguage_frmmonitoracao()
        ' Each caption is GetStrings(base + gintLanguage), with gintLanguage acting as an offset
        ' into the string table, e.g. base 151 with an offset of 10000 reads entry 10151.
        Me.Text = GetStrings(150 + gintLanguage)
        cmdRead.Text = GetStrings(151 + gintLanguage)
        cmdCyclic.Text = GetStrings(152 + gintLanguage)
        cmdClose.Text = GetStrings(129 + gintLanguage)
        cmbExportToExcel.Text = GetStrings(274 + gintLanguage)
        lblNumOfRegistries.Text = GetStrings(157 + gintLanguage)
        ' The export button ends up with string 607, since this assignment comes after the one
        ' with string 274.
        cmbExportToExcel.Text = GetStrings(607 + gintLanguage)
        lblErros.Text = GetStrings(608 + gintLanguage)
        ' Headers are set only while the grid still has the column colEndModbus; after
        ' Sub_InicializaFormMonit binds it, the generated columns are named after the query
        ' aliases, this block is skipped and the aliases stay as headers.
        If DataGridView1.Columns.Contains("colEndModbus") Then
            DataGridView1.Columns("colEndModbus").HeaderText = GetStrings(609 + gintLanguage)
            DataGridView1.Columns("colValor").HeaderText = GetStrings(610 + gintLanguage)
            DataGridView1.Columns("colTimeStamp").HeaderText = GetStrings(611 + gintLanguage)
            DataGridView1.Columns("colMnemonico").HeaderText = GetStrings(612 + gintLanguage)
            DataGridView1.Columns("colDescricao").HeaderText = GetStrings(613 + gintLanguage)
        End If

        DataGridView1.Refresh()
    End Sub
    Private Sub frmmonitoracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    ''' <summary>
    ''' Loads the register list into the grid's own columns, one row per record, with value and
    ''' timestamp set to "0" placeholders that Funbln_AtualizaCamposDataGrid later overwrites by
    ''' position. It uses its own local connection and command, not the shared fields.
    ''' </summary>
    Public Sub Sub_PopulateDataGrid()
        Dim conn As OleDbConnection = New OleDbConnection()
        Dim cmd As OleDbCommand = New OleDbCommand()
        Dim ldr1 As OleDbDataReader = Nothing
        Try

            ' The file name is appended directly to gstrAppPathDB, so that path has to end with a
            ' separator.
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            Select Case conn.State
                Case ConnectionState.Closed : conn.Open()
            End Select
            cmd.Connection = conn

            ''~^ Antiga forma de ler os eqipamento (semelhante ao da AbrirConexao(modcom))
            Dim lintEqui As Integer = 0
            Dim strNomeEqui As String = ""
            ' Fills lintEqui and strNomeEqui by reference; the name becomes the prefix of the
            ' table [name_Modbus].
            Call Sub_GetIDandNomeEqui(lintEqui, strNomeEqui)
            Dim strSQLSentence As String = ""
            Dim strSQLMostrar As String = ""
            ' This language string is appended to "Descricao" to form the description column name,
            ' so the column read depends on gintLanguage.
            Dim strEndModbus As String = GetStrings(392 + gintLanguage)

            Dim strEndereçoModbus As String = ""
            Dim strMnemonico As String = ""
            Dim strDescricao As String = ""
            ' The reader looks fields up by the same alias strings set in each branch, so a query
            ' alias and its matching strEndereçoModbus, strMnemonico or strDescricao value must
            ' change together. For gintLanguage above 20000 neither branch runs, the command text
            ' stays empty and ExecuteReader fails into the catch.
            If (gintLanguage < 10000) Then
                strSQLSentence = "SELECT" & " Modbus_End AS [Endereço Modbus], Valor as Valor, Timestamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" & strEndModbus & "  AS Descrição FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True ORDER BY Modbus_End ASC; "
                ' This variant reads the WMP511_Modbus table whatever equipment name was returned,
                ' keeping rows with Mostrar = -1, which is Jet's True.
                strSQLMostrar = "SELECT" & " Modbus_End AS [Endereço Modbus], Valor as Valor, TimeStamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" & strEndModbus & " AS Descrição FROM WMP511_Modbus WHERE Mostrar = -1 ORDER BY Modbus_End ASC ; "
                strEndereçoModbus = "Endereço Modbus"
                strMnemonico = "Mnemônico"
                strDescricao = "Descrição"
            ElseIf (gintLanguage >= 10000 And gintLanguage <= 20000) Then
                strSQLSentence = "SELECT" & " Modbus_End AS [Modbus Address], Valor as [Value], Timestamp as [TimeStamp], Mnemonico AS [Mnemonic] , Descricao" & strEndModbus & " AS [Description] FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True ORDER BY Modbus_End ASC; "
                strSQLMostrar = "SELECT" & " Modbus_End AS [Modbus Address], Valor as [Value] , Timestamp as [TimeStamp], Mnemonico AS Mnemonic, Descricao" & strEndModbus & " AS [Description] FROM WMP511_Modbus WHERE Mostrar = -1 ORDER BY Modbus_End ASC; "
                strEndereçoModbus = "Modbus Address"
                strMnemonico = "Mnemonic"
                strDescricao = "Description"
            End If

            ' Only TY_EQUI_MONITORACAO uses the Mostrar query; every other type lists the rows
            ' marked Pertence.
            If lintEqui = TY_EQUI_MONITORACAO Then
                cmd.CommandText = strSQLMostrar
            Else
                cmd.CommandText = strSQLSentence
            End If
            ' Existing rows are removed first so repeated calls do not stack copies of the list.
            DataGridView1.Rows.Clear()
            ldr1 = cmd.ExecuteReader
            'Preenchimento do DataGridView
            Do While ldr1.Read
                ' A null description becomes a single space so the string array below never
                ' receives DBNull.
                Dim strDescricao1 As String = " "
                ' Verifica se o campo é NULL ou vazio
                If ldr1(strDescricao) Is DBNull.Value Then
                    strDescricao1 = " "
                Else
                    strDescricao1 = ldr1(strDescricao)
                End If

                ' Array order is address, value placeholder, timestamp placeholder, mnemonic,
                ' description, and it must match the order of the grid's columns.
                Dim row2Fill() As String = {ldr1(strEndereçoModbus), "0", "0", ldr1(strMnemonico), strDescricao1}
                DataGridView1.Rows.Add(row2Fill)
            Loop

            ldr1.Close()
            conn.Close()
            cmd.Dispose()

        Catch ex As Exception
            If ldr1 IsNot Nothing Then ldr1.Close()
            conn.Close()
            ' On any failure the reader and connection are closed and only a generic message is
            ' shown; rows added before the error stay in the grid.
            MsgBox("Erro interno.", MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current Valor and Timestamp of each database record into the grid by position:
    ''' the n-th record read goes into grid row n. This lines up only with rows loaded in the same
    ''' Modbus_End order, as Sub_PopulateDataGrid does. Returns True once every record is copied,
    ''' and False on any exception, including more records than grid rows or a grid without colValor
    ''' and colTimestamp columns.
    ''' </summary>
    Public Function Funbln_AtualizaCamposDataGrid() As Boolean

        Dim strSQLSentence As String
        Dim conn As OleDbConnection = New OleDbConnection()
        Dim cmd As OleDbCommand = New OleDbCommand()
        Dim ldr1 As OleDbDataReader = Nothing

        Try
            ' Inicializa o retorno da funcao, utilizado para saber se a funcao foi concluida OK.
            Funbln_AtualizaCamposDataGrid = False

            ' Atribui NULL a variável strSQLSentence.
            strSQLSentence = Nothing

            ' Conexao
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            '^ Abre o BD antes de gerar o Recordset.
            Select Case conn.State
                Case ConnectionState.Closed : conn.Open()
            End Select
            cmd.Connection = conn

            ''~^ Antiga forma de ler os eqipamento (semelhante ao da AbrirConexao(modcom))
            Dim lintEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(lintEqui, strNomeEqui)
            Dim strEndModbus As String = GetStrings(392 + gintLanguage)

            ' Define o tipo de recordset que será retirado da query
            If lintEqui = TY_EQUI_MONITORACAO Then
                ' Both queries sort by Modbus_End ascending so record positions match the grid
                ' rows; monitoring equipment keeps rows with Mostrar set, other types rows with
                ' Pertence set.
                strSQLSentence = "SELECT" & " Modbus_End , Valor , Timestamp , Mnemonico , Descricao" & strEndModbus & "  FROM [" & strNomeEqui & "_Modbus] WHERE Mostrar = True ORDER BY Modbus_End ASC; "
            Else
                ' Esta query está junta pois se deixa-la separada ficava muito grande e acabava dando erro.
                strSQLSentence = "SELECT" & " Modbus_End , Valor , Timestamp , Mnemonico , Descricao" & strEndModbus & "  FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True ORDER BY Modbus_End ASC; "
            End If
            cmd.CommandText = strSQLSentence
            ldr1 = cmd.ExecuteReader
            'Preenchimento do DataGridView

            Dim intNumOfreg As Short = 0
            Do While ldr1.Read

                ' The columns are looked up by the names colValor and colTimestamp, which must
                ' still exist on the grid.
                DataGridView1.Rows(intNumOfreg).Cells("colValor").Value = ldr1.Item("Valor")
                DataGridView1.Rows(intNumOfreg).Cells("colTimestamp").Value = ldr1.Item("Timestamp")
                intNumOfreg = intNumOfreg + 1
            Loop

            ldr1.Close()
            conn.Close()
            cmd.Dispose()

            ' True is set only here, after the reader has been read to the end.
            Funbln_AtualizaCamposDataGrid = True
            Exit Function

        Catch ex As Exception
            If ldr1 IsNot Nothing Then ldr1.Close()
            conn.Close()
            Funbln_AtualizaCamposDataGrid = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the grid as a data-bound view. It enables the read buttons from bit 0 of
    ''' gintOnLineStatus, queries the register table into the shared table through the shared
    ''' adapter, and binds DataGridView1 through BindingSource1. The SelectCommand set here is the
    ''' one FunBlnUpdateGrid reuses. Any runtime error jumps to err_Routine, which shows the error
    ''' text and leaves gblnResize unchanged.
    ''' </summary>
    Public Sub Sub_InicializaFormMonit()
        ' Ao abrir este form, pesquisa informacao para inicializar os campos do form e do DataGrid.

        On Error GoTo err_Routine

        Dim strMsgTitle As String

        ' Bit 0 (&H1) is tested as the online state; e.g. status 3 has it set and enables the
        ' buttons, status 2 does not.
        If (gintOnLineStatus And &H1) = 0 Then

            ' Desabilita comandos de leitura se estado Off-Line
            Me.cmdCyclic.Enabled = False
            Me.cmdRead.Enabled = False

        Else

            ' Habilita comandos de leitura se estado On-Line
            Me.cmdCyclic.Enabled = True
            Me.cmdRead.Enabled = True

        End If

        ' Limpa o table caso alguém tenha alterado algo 
        table.Clear()
        ' Columns are cleared too, so the columns that Fill creates follow the current query's
        ' aliases; otherwise columns named by an earlier language would remain beside the new
        ' ones.
        table.Columns.Clear()

        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
        cmd.Connection = conn

        Dim lintEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(lintEqui, strNomeEqui)
        Dim strSQLSentence As String = ""
        Dim strSQLMostrar As String = ""
        Dim strEndModbus As String = GetStrings(392 + gintLanguage)
        ' Unlike Sub_PopulateDataGrid these queries have no ORDER BY, so rows come in whatever
        ' order Jet returns them.
        If (gintLanguage < 10000) Then
            strSQLSentence = "SELECT" & " Modbus_End AS [Endereço Modbus], Valor as Valor, Timestamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" & strEndModbus & "  AS Descrição FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True; "
            strSQLMostrar = "SELECT" & " Modbus_End AS [Endereço Modbus], Valor as Valor, TimeStamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" & strEndModbus & " AS Descrição FROM WMP511_Modbus WHERE Mostrar = -1 ; "
        ElseIf (gintLanguage >= 10000 And gintLanguage <= 20000) Then
            strSQLSentence = "SELECT" & " Modbus_End AS [Modbus Address], Valor as [Value], Timestamp as [TimeStamp], Mnemonico AS [Mnemonic] , Descricao" & strEndModbus & " AS [Description] FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True; "
            strSQLMostrar = "SELECT" & " Modbus_End AS [Endereço Modbus], Valor as [Value] , Timestamp as [TimeStamp], Mnemonico AS Mnemonic, Descricao" & strEndModbus & " AS [Description] FROM WMP511_Modbus WHERE Mostrar = -1 ; "
        End If
        ' Only TY_EQUI_MONITORACAO takes the Mostrar query and each other listed type takes the
        ' Pertence query. A type not listed leaves cmd.CommandText as an earlier call set it, or
        ' empty on the first call, and Fill then fails into err_Routine.
        Select Case lintEqui
            Case TY_EQUI_WMB101
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_WUC401
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_MONITORACAO
                cmd.CommandText = strSQLMostrar
 
            Case TY_EQUI_I200
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_WMP511
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_WUC711
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_WMB112_WMB212
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_OILGAS
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_WUC712
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_WUC712RS
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_122
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_511M
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_418
                cmd.CommandText = strSQLSentence

            Case TY_EQUI_411
                cmd.CommandText = strSQLSentence

        End Select

        da.SelectCommand = cmd
        ' Fill opens the closed connection itself and closes it again afterwards, so conn is never
        ' opened here.
        da.Fill(table)

        BindingSource1.Clear()

        BindingSource1.DataSource = table

        ' Unbound rows and columns are removed before binding; a grid with a DataSource throws on
        ' direct row changes, and the bound columns are generated from the table.
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        DataGridView1.Update()
        Refresh()

        DataGridView1.DataSource = BindingSource1

        sub_UpdateLanguage_frmmonitoracao()

        ' The count is appended after string 157.
        lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString

        DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        'Redimensiona o form para ajustar o tamanho da tela
        WindowState = FormWindowState.Maximized
        ' Maximizing and then restoring the form forces a new layout. Any DataGridView1_Resize
        ' raised by this still returns early, since gblnResize only becomes True below.
        WindowState = FormWindowState.Normal

        DataGridView1.Refresh()
        Refresh()
        ' From here on DataGridView1_Resize lays out columns 0 to 4, which the bound table now
        ' supplies.
        gblnResize = True
        Exit Sub

err_Routine:
        ' Chama funcao que gera mensagem de acordo com o erro ocorrido.
        MsgBox(Err.Description, MsgBoxStyle.Critical)


    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmmonitoracao_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' When online, appends one request to the shared queue gAsyncCmmdSend instead of sending it:
    ''' the array grows by one with ReDim Preserve and the new last entry gets the frame, a timeout
    ''' of 1000 and CommandIndex 1. When offline nothing is queued.
    ''' </summary>
    Private Sub cmdRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRead.Click
        ' Ao pressionar o botao Read da Monitoracao, informacao deve ser lida.

        Dim lngIndex As Long = 0
        Dim strCmmdSend As String = ""

        ' Verifica se esta conectado para enviar comando
        If (gintOnLineStatus And &H1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' Frame bytes are device ID, function 3, start address 0 as two bytes and count 1 as
            ' two bytes, a Modbus read of one holding register at address 0; no check bytes are
            ' added here.
            strCmmdSend = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngIndex).Buffer = strCmmdSend
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 1

        End If

    End Sub

    ''' <summary>
    ''' Runs one full read cycle. It reads the decimal-point count of each channel, counts the
    ''' register records, and reads them from the device in pages of up to 100 with retransmissions,
    ''' writing each decoded value and timestamp into a DAO recordset of gdbTrab. It then copies the
    ''' values into the grid with Funbln_AtualizaCamposDataGrid. Returns True only when that last
    ''' step succeeds; every early exit leaves the default False, turns tmrOnLineComm back on and
    ''' resets the cyclic button caption.
    ''' </summary>
    Public Function FunBln_MonitoringRead() As Boolean
        ' Envia comando para ler a memoria do equipamento e atualiza Grid de Monitoracao.

        Dim lintTotalReg As Integer = 0
        Dim intCounterScan As Integer = 0
        Dim ArrayOffset As Integer = 0

        Dim intY As Integer = 0
        Dim intFullArray As Integer = 0
        Dim intRestArray As Integer = 0
        Dim intStartOffset As Integer = 0
        Dim intLenghOffset As Integer = 0
        Dim intEndOffset As Integer = 0

        Dim strResponse As String = 0
        Dim strSQLSentence As String = 0
        Dim strFilter As String = 0
        Dim rstMonit As DAO.Recordset
        Dim varValor As Single = 0.0
        Dim varValorHigh As Integer = 0
        Dim varValorLow As Integer = 0
        Dim intCounter As Integer = 0
        Dim intCounterOffset As Integer = 0
        Dim intCount As Integer = 0
        Dim intUmaCasaDec As Integer = 0
        Dim intDuasCasaDec As Integer = 0
        Dim intTresCasaDec As Integer = 0
        Dim strMsgTitle As String
        Dim strStringReceive As String = ""

        On Error GoTo err_Routine

        Dim equi As Integer = 0
        Dim Nomeequi As String = ""
        Sub_GetIDandNomeEqui(equi, Nomeequi)
        Dim intMaxChan As Integer = 0

        ' Channel counts are 9, 16 or 15 by type; any other type leaves 0, so aintPonto then has
        ' only element 0.
        Select Case equi
            Case TY_EQUI_WMB101
                intMaxChan = 9
            Case TY_EQUI_WMB112_WMB212
                intMaxChan = 16
            Case TY_EQUI_OILGAS
                intMaxChan = 15
        End Select
        ' VB array bounds are inclusive, so aintPonto runs from 0 to intMaxChan, and channels are
        ' stored from index 1.
        Dim aintPonto(intMaxChan) As Integer
        Dim strPonto As String
        strPonto = String.Empty

        ' Pesquisa na tabela Modbus o endereco Modbus inicial
        strSQLSentence = "SELECT" & " * FROM [" & Nomeequi & "_Modbus] WHERE Mnemonico = " & " 'PD01'  ; "
        ' The record with mnemonic PD01 gives the start offset of the decimal-point block; if
        ' there is none the read starts at 0.
        Dim rstPonto As DAO.Recordset = gdbTrab.OpenRecordset(strSQLSentence, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Verifica se há algum registro.
        Dim intStartModbus As Integer = 0
        If rstPonto.EOF = False Then
            intStartModbus = rstPonto.Fields("Offset").Value
        End If
        rstPonto.Close()

        ' The reply left in strPonto is parsed as a Modbus read response. Byte 3 is the data byte
        ' count, the first three bytes and the last two are stripped, and each data byte pair,
        ' high byte first, becomes the next aintPonto entry from index 1. Example: count 4 with
        ' data 00 01 00 02 gives aintPonto(1) = 1 and aintPonto(2) = 2.
        If FunBlnSendGenericCmd03(intStartModbus, intMaxChan, strPonto) Then
            ' Monta Array com numero de casas decimais
            Dim intLenghtReceive As Short = Asc(Mid(strPonto, 3, 1))
            strPonto = Mid(strPonto, 4)
            strPonto = Microsoft.VisualBasic.Left(strPonto, Len(strPonto) - 2)
            Dim intCountDimPoint As Integer = 0
            Dim intReceiveDimPoint As Integer
            For intY = 1 To intLenghtReceive Step 2
                intReceiveDimPoint = Asc(Mid(strPonto, intY, 1)) * 256 +
                                     Asc(Mid(strPonto, intY + 1, 1))
                intCountDimPoint = intCountDimPoint + 1
                aintPonto(intCountDimPoint) = intReceiveDimPoint
            Next intY

        End If

        Me.DataGridView1.CausesValidation = False

        Dim Equip As Integer = 0
        Dim NomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(Equip, NomeEquip)
        ' Listed types count the whole table and TY_EQUI_MONITORACAO only rows with Mostrar set;
        ' any other type keeps the PD01 query text and counts its rows.
        Select Case Equip
            Case TY_EQUI_WUC711, TY_EQUI_511M, TY_EQUI_WMP511, TY_EQUI_WMB101, TY_EQUI_WMB112_WMB212, TY_EQUI_WUC401, TY_EQUI_I200, TY_EQUI_OILGAS, TY_EQUI_WUC712, TY_EQUI_WUC712RS, TY_EQUI_122, TY_EQUI_411, TY_EQUI_418

                strSQLSentence = "SELECT" & " * FROM [" & NomeEquip & "_Modbus] ; "
            Case TY_EQUI_MONITORACAO
                strSQLSentence = "SELECT" & " * FROM " & NomeEquip & "_Modbus Where Mostrar = -1; "
        End Select

        ' Define o tipo de recordset que será retirado da query
        rstMonit = gdbTrab.OpenRecordset(strSQLSentence, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Move last record do recordset para obter numero total de registros.
        If (rstMonit.EOF = False) Then
            rstMonit.MoveFirst()
            ' For a DAO dynaset, RecordCount is complete only after moving to the last record,
            ' which is why both moves come before it; an empty set leaves the count at 0.
            rstMonit.MoveLast(0)
            lintTotalReg = rstMonit.RecordCount
        End If
        rstMonit.Close()
        gstrBufferSend = Chr(0)

        ' Calcula total de scans a realizar
        intFullArray = lintTotalReg \ 100 + 1 ' total inteiro de numero de scans
        intRestArray = lintTotalReg Mod 100 ' resto divisapor 100

        ' For an exact multiple of 100, the extra page counted above is dropped and the last page
        ' asks for a full 100. A single page is never dropped.
        If intRestArray = 0 And intFullArray <> 1 Then
            intFullArray = intFullArray - 1
            intRestArray = 100
        End If
        For intCounterScan = 1 To intFullArray
            ' Atribui posicao de offset nova
            If intCounterScan <= intFullArray - 1 Then

                ' Caso 1: No meio da tabela 
                intStartOffset = (intCounterScan - 1) * 100 \ ODW
                intLenghOffset = (intCounterScan - 1) * 100 Mod ODW
                ArrayOffset = 0
                intCounterOffset = 100
                ' Six-byte frame: device ID, read command, the start register (page - 1) * 100
                ' split into quotient and remainder by ODW, a zero high count byte, and the count,
                ' always 100 on pages before the last.
                gstrBufferSend = Chr(gbytID) & Chr(TY_WIN_COMMAND_READ_WORD) & Chr(intStartOffset) & Chr(intLenghOffset) & Chr(ArrayOffset) & Chr(intCounterOffset)

            Else
                ' Caso 2: Ultima pagina tem numero de scan menor que 100 (intRestArray <> 0)
                If intFullArray = 1 And intRestArray <> 0 Then
                    ' Se so tem uma pagina , e menor que 100
                    intStartOffset = (intCounterScan - 1) * 100 \ ODW
                    intLenghOffset = (intCounterScan - 1) * 100 Mod ODW
                Else
                    intStartOffset = (intCounterScan - 1) * 100 \ ODW
                    intLenghOffset = (intCounterScan - 1) * 100 Mod ODW
                End If
                ArrayOffset = 0
                ' The last page asks only for the remainder computed above.
                intCounterOffset = intRestArray
                gstrBufferSend = Chr(gbytID) & Chr(TY_WIN_COMMAND_READ_WORD) & Chr(intStartOffset) & Chr(intLenghOffset) & Chr(ArrayOffset) & Chr(intCounterOffset)
            End If

            Dim intInicio As Int16 = 0 ' para onde deve ser transferido o intCounterOffset
            Dim intFragDeOffset As Single = 0.0 ' valor de intCounterOffset com ponto fracionario
            ' Expected reply length for the count requested: 3 header bytes, 2 per register and 2
            ' check bytes, e.g. 100 registers give (0 * 256 + 100) * 2 + 5 = 205. It is passed as
            ' the fourth argument of MCO_FunboolEnvRecDado.
            intInicio = (Val((ArrayOffset * 256) + intCounterOffset) * 2) + 5
            ' Envia comando e aguarda resposta, com retransmissões
            For intCounter = 1 To gbytNumRetrans + 1
                ' Up to gbytNumRetrans + 1 attempts are made per page, but a failure reported by
                ' this call ends the whole cycle at once without retrying.
                If MCO_FunboolEnvRecDado(intCounter, gstrBufferSend, strStringReceive, intInicio, False) = False Then
                    frmMain.tmrOnLineComm.Enabled = True
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    cmdCyclic.Text = GetStrings(152 + gintLanguage)
                    Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If

                ' Faz a comparação de CRCs para verificar se a informação é válida
                Call MCO_Sub_GeraCRC_TCP_Com(strStringReceive)
                ' Retorno se CRC for correto
                If Len(strStringReceive) > 2 Then
                    ' A reply of two bytes or fewer skips all decoding and only uses up the
                    ' attempt. An accepted reply is then checked by its function byte: 3 is a
                    ' normal read reply, &H83 is the Modbus exception reply to function 3, whose
                    ' byte 3 carries the code shown, and any other byte falls through to the retry
                    ' check.
                    If (MCO_funbool_ComparaCRC(strStringReceive)) Then
                        ' checa se retorno não é exceção
                        If Asc(Mid(strStringReceive, 2, 1)) <> &H83 And Asc(Mid(strStringReceive, 2, 1)) = &H3 Then
                            ' Atribui valor lido em cada registro do recordset
                            ' Calcula numero de leituras de 2 registros 
                            intStartOffset = (intCounterScan - 1) * 100
                            ' Offsets for this page start at (page - 1) * 100, one per register:
                            ' e.g. page 2 with a byte count of 200 covers offsets 100 to 199.
                            ' strStringReceive is then cut down to the data bytes alone.
                            intLenghOffset = Asc(Mid(strStringReceive, 3, 1))
                            strStringReceive = Mid(strStringReceive, 4, intLenghOffset)
                            ' pesquisa os digitais no recordsetaevaliar desde o start até o end offset.
                            intEndOffset = intStartOffset + intLenghOffset / 2 - 1
                            ' Records are matched to registers by ascending Offset, so the n-th
                            ' record in the range takes the n-th data word; a gap in the Offset
                            ' values moves each later record onto the following word.
                            strSQLSentence = "SELECT" & " * FROM [" & NomeEquip & "_Modbus] WHERE Offset >= " & CStr(intStartOffset) & " AND Offset <= " & CStr(intEndOffset) & " ORDER BY Offset ASC ;"
                            rstMonit = gdbTrab.OpenRecordset(strSQLSentence, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If rstMonit.EOF = False Then
                                intCount = 1
                                Do While rstMonit.EOF = False

                                    rstMonit.Edit()
                                    If Len(strStringReceive) >= 2 Then
                                        ' Each word is read high byte first and treated as signed
                                        ' 16-bit: bytes FF FE give 65534, which has bit 15 set and
                                        ' becomes -(65536 - 65534) = -2.
                                        varValorHigh = Asc(Mid(strStringReceive, intCount, 1)) * 256
                                        varValorLow = Asc(Mid(strStringReceive, intCount + 1, 1))
                                        varValor = varValorHigh + varValorLow
                                        If varValor And &H8000 Then
                                            intFragDeOffset = -1 * (65536 - varValor)
                                        Else
                                            intFragDeOffset = varValor
                                        End If
                                    End If

                                    ' These types store the signed raw value unscaled; the types
                                    ' in the next test divide it by a power of ten when the
                                    ' record's TemPontoDecimal is set.
                                    If equi = TY_EQUI_WMB101 Or equi = TY_EQUI_OILGAS Or equi = TY_EQUI_WUC401 Or equi = TY_EQUI_WUC712 Or equi = TY_EQUI_WUC712RS Or equi = TY_EQUI_411 Or equi = TY_EQUI_418 Then

                                    Else
                                        If equi = TY_EQUI_WUC711 Or equi = TY_EQUI_WMP511 Or equi = TY_EQUI_122 Or equi = TY_EQUI_WMB112_WMB212 Or equi = TY_EQUI_511M Or equi = TY_EQUI_I200 Then

                                            If rstMonit.Fields("TemPontoDecimal").Value = True Then

                                                ' The record's Canal picks the decimal count read at
                                                ' the start, e.g. raw 1234 with aintPonto 2 becomes
                                                ' 12.34. A count outside 0 to 3 leaves the value
                                                ' unscaled, and a Canal beyond intMaxChan raises an
                                                ' error into err_Routine.
                                                Select Case aintPonto(rstMonit.Fields("Canal").Value)
                                                    Case 0
                                                        ' faz nada
                                                    Case 1
                                                        intFragDeOffset = intFragDeOffset / 10
                                                    Case 2
                                                        intFragDeOffset = intFragDeOffset / 100
                                                    Case 3
                                                        intFragDeOffset = intFragDeOffset / 1000
                                                End Select

                                            End If
                                        End If
                                    End If

                                    ' Stored rounded to three decimals; intCount then advances two
                                    ' bytes to the next word.
                                    rstMonit.Fields("Valor").Value = Math.Round(intFragDeOffset, 3)
                                    intCount = intCount + 2
                                    Dim intOffset = rstMonit.Fields("offset").Value

                                    ' Timestamp text uses d/M/yy HH:mm:ss, the same pattern
                                    ' DataGridView1_Resize sets on the grid's timestamp column.
                                    rstMonit.Fields("Timestamp").Value = Format(DateTime.Now, "d/M/yy HH:mm:ss")

                                    ' TAMB records are divided by 10 again after rounding, so a
                                    ' raw 253 that had no decimal scaling is saved as 25.3.
                                    If rstMonit.Fields("Mnemonico").value = "TAMB" Then
                                        rstMonit.Fields("Valor").value = rstMonit.Fields("Valor").value / 10
                                    End If

                                    ' Update commits the edit before the move; in DAO, moving off
                                    ' an edited record without Update drops the change.
                                    Call rstMonit.Update()
                                    rstMonit.MoveNext()

                                Loop

                            End If
                            rstMonit.Close()
                            ' A decoded page leaves the retry loop, and the outer loop requests
                            ' the next page.
                            Exit For


                        ElseIf Asc(Mid(strStringReceive, 2, 1)) = &H83 Then

                            ' An exception reply ends the whole cycle: cyclic reading stops and
                            ' Close and Read are enabled again.
                            tmrCyclic.Enabled = False ' Desliga o timer para controle 
                            frmMain.tmrOnLineComm.Enabled = True

                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strStringReceive, 3, 1)) & "", MsgBoxStyle.Information)

                            cmdCyclic.Text = GetStrings(152 + gintLanguage)
                            cmdClose.Enabled = True
                            cmdRead.Enabled = True
                            Windows.Forms.Application.UseWaitCursor = False
                            Exit Function

                        End If
                    Else

                        ' When MCO_funbool_ComparaCRC rejects the reply, the cycle ends the same
                        ' way and gblnIsCommPolling.IsCommPoll is also cleared.
                        tmrCyclic.Enabled = False ' Desliga o timer para controle 
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)

                        cmdCyclic.Text = GetStrings(152 + gintLanguage)
                        cmdClose.Enabled = True
                        cmdRead.Enabled = True
                        frmMain.tmrOnLineComm.Enabled = True
                        gblnIsCommPolling.IsCommPoll = False
                        Windows.Forms.Application.UseWaitCursor = False
                        Exit Function

                    End If
                End If
                ' Reaching here with intCounter above gbytNumRetrans means the last attempt
                ' produced no usable reply, so the cycle ends.
                If intCounter > gbytNumRetrans Then

                    tmrCyclic.Enabled = False ' Desliga o timer para controle 
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                    cmdCyclic.Text = GetStrings(152 + gintLanguage)
                    cmdClose.Enabled = True
                    cmdRead.Enabled = True
                    frmMain.tmrOnLineComm.Enabled = True
                    Windows.Forms.Application.UseWaitCursor = False
                    Exit Function

                End If
            Next
        Next intCounterScan

        ' With every page saved in the database, the grid rows receive the new values by position;
        ' failure shows message 99 and calls MCO_FunBool_AbrirConexao(False, False).
        If Funbln_AtualizaCamposDataGrid() Then
            lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString()
            FunBln_MonitoringRead = True
        Else
            MsgBox(GetStrings(99 + gintLanguage))

            cmdCyclic.Text = GetStrings(152 + gintLanguage)
            frmMain.stBarLblOnOff.Text = GetStrings(158 + gintLanguage)

            cmdClose.Enabled = True
            cmdRead.Enabled = True

            frmMain.tmrOnLineComm.Enabled = True

            Windows.Forms.Application.UseWaitCursor = False
            'Muda o modo de comunição para off_line
            Call MCO_FunBool_AbrirConexao(False, False)

            Exit Function

        End If

        Exit Function

' Any runtime error in the cycle lands here with the same handling as a failed grid update;
' tmrCyclic is not disabled here, so while bit &H2 stays set later ticks run the cycle again.
err_Routine:
        MsgBox(GetStrings(99 + gintLanguage))

        cmdCyclic.Text = GetStrings(152 + gintLanguage)
        frmMain.stBarLblOnOff.Text = GetStrings(158 + gintLanguage)

        cmdClose.Enabled = True
        cmdRead.Enabled = True

        frmMain.tmrOnLineComm.Enabled = True
        Windows.Forms.Application.UseWaitCursor = False

        'Muda o modo de comunição para off_line
        Call MCO_FunBool_AbrirConexao(False, False)

        Exit Function
    End Function

    ''' <summary>
    ''' Refreshes the bound grid by refilling the shared table through da, whose query
    ''' Sub_InicializaFormMonit set, then restores the selection and scroll position at fintRow. On
    ''' success it adds one to gtypMonitTxError.intTotalTx and shows it. Any exception, e.g. fintRow
    ''' past the last row or an empty grid, returns False without counting.
    ''' </summary>
    Public Function FunBlnUpdateGrid() As Boolean
        ' Atualiza o grid com as informacoes do BD

        Try
            FunBlnUpdateGrid = False

            ' DoEvents lets pending UI messages run first, including the grid handlers that update
            ' fintRow.
            System.Windows.Forms.Application.DoEvents()

            If fintRow < 0 Then
                fintRow = 0
            End If
            ' Selecting a row past the end throws and ends the refresh with False. The table is
            ' cleared before the refill because Fill adds rows to what is already there, and a
            ' table without a primary key would otherwise gain a second copy of every row.
            DataGridView1.Rows(fintRow).Selected = True
            ' Limpa o table caso alguém tenha alterado algo 
            table.Clear()

            ' Efetua fill com informações atualizadas do BD e rebinda o dataGridView.
            da.Fill(table)

            ' Drops the selection made before the refill.
            DataGridView1.SelectedRows.Item(0).Selected = False

            lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString

            ' While minimized only the data is refreshed and no scrolling or selection is done.
            If Me.WindowState = FormWindowState.Minimized Then

            Else
                ' selecao de linha e coluna
                DataGridView1.FirstDisplayedScrollingRowIndex = fintRow
                DataGridView1.Rows(fintRow).Selected = True
                DataGridView1.Rows(DataGridView1.Rows(fintRow).Cells(0).RowIndex).Cells(0).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(fintRow).Cells(0)

            End If

            FunBlnUpdateGrid = True

            ' Incrementa Número de Tx com sucesso
            gtypMonitTxError.intTotalTx += 1
            txtTx.Text = CStr(gtypMonitTxError.intTotalTx)
            ' Desabilita update de Grid
            fblnComeFromUpdateGrid = False

        Catch ex As Exception
            FunBlnUpdateGrid = False
        End Try
    End Function

    ''' <summary>
    ''' Toggles cyclic reading by comparing the button caption with string 152. Starting requires
    ''' bit 0 of gintOnLineStatus and sets bit 1 (&amp;H2), which tmrCyclic_Tick checks; stopping
    ''' clears that bit. Starting while offline changes nothing. Close and Read stay disabled while
    ''' cycling.
    ''' </summary>
    Public Sub cmdCyclic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCyclic.Click
        ' Ao acionar o botao Cyclic para ler periodicamente, o botao deve mudar 
        ' o texto e um timer deve ser acessado para enviar comandos cíclicos.

        Dim lintEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(lintEqui, strNomeEqui)
        ' Option Compare Text makes this caption comparison case-insensitive.
        If cmdCyclic.Text = GetStrings(152 + gintLanguage) Then

            ' Verifica se esta conectado para enviar comando
            If (gintOnLineStatus And &H1) Then

                cmdCyclic.Text = GetStrings(127 + gintLanguage)
                frmMain.stBarLblOnOff.Text = GetStrings(159 + gintLanguage)

                cmdClose.Enabled = False
                cmdRead.Enabled = False
                gintOnLineStatus = gintOnLineStatus Or &H2
                Exit Sub

            End If

        Else

            cmdCyclic.Text = GetStrings(152 + gintLanguage)
            frmMain.stBarLblOnOff.Text = GetStrings(158 + gintLanguage)

            cmdClose.Enabled = True
            cmdRead.Enabled = True

            gintOnLineStatus = gintOnLineStatus And &HFFFFFFFD
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' While bit 1 of gintOnLineStatus is set, each tick turns off tmrOnLineComm and runs one
    ''' FunBln_MonitoringRead; once the bit is clear the timer stops itself.
    ''' </summary>
    Private Sub tmrCyclic_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCyclic.Tick
        ' Envia comando para ler o status do equipamento a cada mseg.

        If (gintOnLineStatus And &H2) <> &H2 Then
            tmrCyclic.Stop()
            tmrCyclic.Enabled = False
        Else

            ' Desabilita o timer OnLine e habilita tmrCyclic para controle de Ciclic Read
            frmMain.tmrOnLineComm.Enabled = False

            ' Chama funcao para monitorar equipamento
            Call FunBln_MonitoringRead()

        End If


        ' Rotina para controlar o status da conexao quando uma tela é minimizada.
        If gblnShowFormGrafico = True Then
            ' Only the first set flag in this order is handled per tick: it is cleared and
            ' tmrFormShow starts with its paired interval, 1 to 17, while other set flags wait for
            ' later ticks. This runs even on the tick that stops the timer.
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC711 = True Then
            gblnShowfrmConfigWUC711 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC711_Dwl_Up = True Then

            gblnShowfrmWUC711_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMB101_Dwl_Up = True Then
            gblnShowfrmWMB101_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 9
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWMB101 = True Then
            gblnShowfrmMonitoraAlarmeWMB101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWMB101 = True Then
            gblnShowfrmConfigWMB101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC401 = True Then
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC401_Dwl_Up = True Then
            gblnShowfrmWUC401_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 13
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUC401 = True Then
            gblnShowfrmMonitoraAlarmeWUC401 = False
            frmMain.tmrFormShow.Interval = 14
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeI200 = True Then
            gblnShowfrmMonitoraAlarmeI200 = False
            frmMain.tmrFormShow.Interval = 15
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmI200_Dwl_Up = True Then
            gblnShowfrmI200_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 16
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If

    End Sub

    Public Sub sub_Teste()

    End Sub

    ''' <summary>
    ''' Keeps the index of the first selected row for FunBlnUpdateGrid.
    ''' </summary>
    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' Seleciona registro do grid para manipular parametro

        Dim row As DataGridViewRow
        For Each row In DataGridView1.SelectedRows
            fintRow = row.Index
            Exit For
        Next
    End Sub


    Private Sub DataGridView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick

    End Sub

    ''' <summary>
    ''' Splits the grid width into sixths: columns 1 to 3 get one sixth, column 0 one sixth plus 5
    ''' and column 4 three sixths minus 40, so a 600-pixel grid gives 105, 100, 100, 100 and 260,
    ''' 665 in all. Each column's Name is replaced too, so lookups by name made afterwards must use
    ''' the new names. Needs five columns, which the gblnResize gate provides by waiting for
    ''' Sub_InicializaFormMonit.
    ''' </summary>
    Private Sub DataGridView1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Resize

        ' Caso a grid de monitoração seja redimensionada, suas colunas são maximizadas
        ' ou mínimizadas de acordo com a escala.

        'Caso a grid ainda não tenha sido inicializada não faz nada
        If gblnResize = False Then
            Exit Sub
        End If
        ' Posiciona as columnas da grid ao receber um resize
        Dim Largura_coluna As Integer = CInt(DataGridView1.Width / 6)
        DataGridView1.Columns(0).Width = 200
        DataGridView1.Columns(0).Width = Largura_coluna + 5
        DataGridView1.Columns(0).Name = GetStrings(153 + gintLanguage)
        DataGridView1.Columns(1).Width = Largura_coluna
        DataGridView1.Columns(1).Name = GetStrings(154 + gintLanguage)
        DataGridView1.Columns(2).Width = Largura_coluna
        DataGridView1.Columns(2).Name = "TimeStamp"
        DataGridView1.Columns(2).DefaultCellStyle.Format = "d/M/yy HH:mm:ss"
        DataGridView1.Columns(3).Width = Largura_coluna
        DataGridView1.Columns(3).Name = GetStrings(155 + gintLanguage)
        DataGridView1.Columns(4).Width = Largura_coluna * 3 - 40
        DataGridView1.Columns(4).Name = GetStrings(156 + gintLanguage)


        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Refresh()

    End Sub

    ''' <summary>
    ''' Closing stops polling, updates the monitoring menu and toolbar entries through
    ''' frmMain.sub_AjustaMenuToolBar, clears the cyclic bit checked by tmrCyclic_Tick, and zeroes
    ''' the Tx and error counters.
    ''' </summary>
    Private Sub frmmonitoracao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Ao fechar o form, toda atividade de monitoracao deve parar.

        gblnIsCommPolling.IsCommPoll = False

        ' Esconde toolbar para acesso a monitoracao
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuMonitoracao,
          Nothing,
          True,
          False,
          frmMain._tbToolBar_Monitoracao,
          Nothing,
          True, False)

        ' Same mask as cmdCyclic_Click uses to stop cycling: only bit 1 is cleared, e.g. status 3
        ' becomes 1.
        gintOnLineStatus = gintOnLineStatus And &HFFFFFFFD

        gtypMonitTxError.intTotalError = 0
        gtypMonitTxError.intTotalTx = 0
    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
    End Sub

    ''' <summary>
    ''' Takes the current cell's row, then overrides it with the first selected row when any row is
    ''' selected.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp

        If DataGridView1.CurrentCell IsNot Nothing Then fintRow = DataGridView1.CurrentCell.RowIndex
        Dim row As DataGridViewRow
        For Each row In DataGridView1.SelectedRows
            fintRow = row.Index
            Exit For
        Next

    End Sub

    Private Sub frmmonitoracao_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged

    End Sub

    Private Sub frmmonitoracao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
    End Sub

    Private Sub DataGridView1_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseWheel
        ' Quandou é acionado o scroll, o grid é movido.

        If e.Delta > 0 Then
            ' Moves two rows per wheel notch whatever the delta size. FunBlnUpdateGrid clamps the
            ' result at 0, and the last row stops it going down.
            fintRow = fintRow - 2
        Else
            ' On an empty grid this gives -1, which FunBlnUpdateGrid raises to 0.
            fintRow = Math.Min(fintRow + 2, DataGridView1.Rows.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' For vertical scrolling e.NewValue is the new first displayed row index, kept so the next
    ''' refresh scrolls back there.
    ''' </summary>
    Private Sub DataGridView1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then fintRow = e.NewValue
    End Sub


    Private Sub frmmonitoracao_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub


    ''' <summary>
    ''' Exports the register table to an Excel 97-2003 workbook through Jet. A SELECT ... INTO whose
    ''' target is "[Excel 8.0;Database=path].[sheet]" makes Jet write the sheet "Equipamento:
    ''' &lt;name&gt;" into the chosen file. Any failure, such as a file that cannot be deleted,
    ''' shows message 119.
    ''' </summary>
    Private Sub cmbExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExportToExcel.Click

        Dim strPathExcel As String = ""
        Dim strFromExcel As String = ""
        Dim strNomeExcel As String = ""
        Dim intUBoundString As Integer = 0
        Dim dialogSaveExcel As New SaveFileDialog()

        Try
            dialogSaveExcel.InitialDirectory = gstrAppPath & "Working"
            dialogSaveExcel.Filter = "Excel Files (*.xls)|*.xls" ' a tela só aceita arquivos excel.

            dialogSaveExcel.Title = GetStrings(276 + gintLanguage)

            If dialogSaveExcel.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub

            Else
                ' Executa comando Excel
                strPathExcel = dialogSaveExcel.FileName()
                ' Dir returns the bare file name only when the file exists, so comparing it with
                ' the last path segment detects an existing file. That file is deleted because
                ' SELECT ... INTO fails when the target sheet already exists.
                strFromExcel = Dir(strPathExcel)

                ' Trata caso em que o usuário digita o local completo do arquivo.
                Dim str() As String = strPathExcel.Split(New Char() {"\"})
                intUBoundString = str.GetUpperBound(0)
                strNomeExcel = str(intUBoundString)

                ' Matar o arquivo, caso ele exista e nao esta aberto
                If StrComp(strFromExcel, strNomeExcel, CompareMethod.Text) = 0 Then
                    Kill(strPathExcel)
                End If

                ' Cria tabela em arquivo excel direto do access
                Dim strSql As String = ""

                Dim lintEqui As Integer = 0
                Dim strNomeEqui As String = ""
                Call Sub_GetIDandNomeEqui(lintEqui, strNomeEqui)

                Dim strEndModbus As String = ""
                ' Here strEndModbus holds the table name, not a language suffix as in the other
                ' methods.
                strEndModbus = strNomeEqui & "_Modbus"

                ' Monitoring equipment exports rows with Mostrar set, other types rows with
                ' Pertence set; -1 is Jet's True.
                If lintEqui = TY_EQUI_MONITORACAO Then
                    strSql = "SELECT Modbus_End, Offset, [Valor], [Timestamp], Mnemonico, Descricao " &
                             "INTO [Excel 8.0;" &
                             "Database=" & strPathExcel & "].[Equipamento: " & strNomeEqui & "] " &
                             "FROM [" & strEndModbus & "] " &
                             "Where Mostrar = -1 ;"
                Else
                    strSql = "SELECT Modbus_End, Offset, [Valor], [Timestamp], Mnemonico, Descricao " &
                             "INTO [Excel 8.0;" &
                             "Database=" & strPathExcel & "].[Equipamento: " & strNomeEqui & "] " &
                             "FROM [" & strEndModbus & "] " &
                             "Where Pertence = -1 ;"
                End If

                ' Runs on the DAO database gdbTrab, not on this form's OleDb objects.
                gdbTrab.Execute(strSql)
                MsgBox(GetStrings(277 + gintLanguage) & " " & strNomeExcel & " " & GetStrings(278 + gintLanguage), MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Zeroes both counters and their text boxes; FunBlnUpdateGrid raises intTotalTx again on each
    ''' successful refresh.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        gtypMonitTxError.intTotalError = 0
        gtypMonitTxError.intTotalTx = 0
        txtErros.Text = CStr(gtypMonitTxError.intTotalError)
        txtTx.Text = CStr(gtypMonitTxError.intTotalTx)


    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged

    End Sub


End Class
