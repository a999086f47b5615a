' Shows the register table of the currently selected equipment in a grid and refreshes it from the
' device. Sub_PopulateDataGrid fills unbound rows from the Jet database. FunBln_MonitoringRead
' reads the registers with Modbus function 3 in blocks of up to 100, writes each value and
' timestamp back into the equipment's _Modbus table, and then calls Funbln_AtualizaCamposDataGrid
' to copy the stored values into the grid by row position. Sub_InicializaFormMonit instead binds
' the grid to a DataTable through the shared adapter, which FunBlnUpdateGrid later refills. The
' value-1 bit of gintOnLineStatus gates device access, and the value-2 bit marks cyclic reading,
' which cmdCyclic_Click toggles and tmrCyclic_Tick polls.
Option Compare Text

Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' fintRow is the row that FunBlnUpdateGrid selects and scrolls to after each refill. The click,
''' key, wheel and scroll handlers below keep it current.
''' </summary>
Public Class frmmonitoracao

    'Connection objects
    Protected conn As New System.Data.OleDb.OleDbConnection
    Protected cmd As New System.Data.OleDb.OleDbCommand
    Protected da As New System.Data.OleDb.OleDbDataAdapter
    Protected ds As New DataSet
    Protected table As New DataTable
    Protected fintRow As Integer
    ''' <summary>
    ''' gblnResize stays False until Sub_InicializaFormMonit has bound the grid, so
    ''' DataGridView1_Resize never indexes Columns(0) to Columns(4) before the bound columns exist.
    ''' </summary>
    Dim gblnResize As Boolean 'Used to prevent repeated resizing in datagrid
    Public fblnComeFromUpdateGrid As Boolean = False
    Public fblnComeFromMouseUp As Boolean = False
    Public fblnComeFromMouseDown As Boolean = False

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' frmMain is made the MDI parent and shown before the grid is filled. gblnResize starts
        ' False so that resizing leaves the unbound columns filled by Sub_PopulateDataGrid alone.
        frmMain.Show()
        gblnResize = False
        Sub_PopulateDataGrid()
        sub_UpdateLanguage_frmmonitoracao()

    End Sub


    Private Sub frmmonitoracao_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Make sure the header is centered
        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Activated fires each time the child gets focus, so the centred header alignment is
        ' reapplied after any rebinding has regenerated the columns.
        DataGridView1.Refresh()
    End Sub

    Public Sub sub_UpdateLanguage_frmmonitoracao()

        ' Every text is looked up as a fixed index plus gintLanguage, so gintLanguage is the
        ' offset of the current language's block in the string table.
        Me.Text = GetStrings(150 + gintLanguage) 'Monitoração
        cmdRead.Text = GetStrings(151 + gintLanguage)
        cmdCyclic.Text = GetStrings(152 + gintLanguage)
        cmdClose.Text = GetStrings(129 + gintLanguage)
        cmbExportToExcel.Text = GetStrings(274 + gintLanguage)
        lblNumOfRegistries.Text = GetStrings(157 + gintLanguage)
        ' This second assignment overwrites the text set from index 274 above, so cmbExportToExcel
        ' ends up showing string 607.
        cmbExportToExcel.Text = GetStrings(607 + gintLanguage)
        lblErros.Text = GetStrings(608 + gintLanguage)


        ' Headers are renamed only while the grid still has the unbound column colEndModbus. After
        ' Sub_InicializaFormMonit binds the table, the generated columns take the SQL aliases as
        ' their names and headers.
        If DataGridView1.Columns.Contains("colEndModbus") Then
            DataGridView1.Columns("colEndModbus").HeaderText = GetStrings(609 + gintLanguage)
            DataGridView1.Columns("colValor").HeaderText = GetStrings(610 + gintLanguage)
            DataGridView1.Columns("colTimeStamp").HeaderText = GetStrings(611 + gintLanguage)
            DataGridView1.Columns("colMnemonico").HeaderText = GetStrings(612 + gintLanguage)
            DataGridView1.Columns("colDescricao").HeaderText = GetStrings(613 + gintLanguage)
        End If


        DataGridView1.Refresh()

    End Sub

    Private Sub frmmonitoracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Fills the unbound grid with one row per register of the current equipment: address, mnemonic
    ''' and description from the database, with "0" placeholders for value and timestamp.
    ''' Funbln_AtualizaCamposDataGrid later overwrites those placeholders by position. Any failure,
    ''' including an empty query, is reported only as a generic message box.
    ''' </summary>
    Public Sub Sub_PopulateDataGrid()
        Dim conn As New System.Data.OleDb.OleDbConnection
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Dim strSQLString As String = Nothing

            ' gstrAppPathDB is concatenated directly with the file name, so it must end with a
            ' path separator.
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            Select Case conn.State
                Case System.Data.ConnectionState.Closed
                    conn.Open()
            End Select
            cmd.Connection = conn

            Dim intEquiId As Integer = 0 'Será setado pela function
            Dim strNomeEqui As String = ""
            ' Sub_GetIDandNomeEqui fills both variables by reference. The name becomes the prefix
            ' of the table [name_Modbus] queried below.
            Call Sub_GetIDandNomeEqui(intEquiId, strNomeEqui)
            'Nome das colunas na dataGrid
            Dim strSQLString_pt As String = ""
            Dim strSQLString_eng As String = ""
            ' strPar is appended to Descricao, so the string table decides which description
            ' column is read for the current language.
            Dim strPar As String = GetStrings(392 + gintLanguage)

            ' Não coloco o Offset na coluna, pois o DataGridView não deixa dar um nome de coluna já existente, 
            ' porisso em tempo de execução não é possível pegar o campo Offset de um outro select para atualizar
            'a coluna.
            '
            Dim strColEndModbus As String = ""
            Dim strColMnemonico As String = ""
            Dim strColDescrição As String = ""

            ' The language value picks the alias set: below 10000 the Portuguese aliases, from
            ' 10000 to 20000 the English ones. Above 20000 neither branch runs, both queries stay
            ' empty and ExecuteReader throws into the Catch. The strCol variables must equal the
            ' aliases because the reader is indexed by them.
            If gintLanguage < 10000 Then
                strSQLString_pt = "SELECT Modbus_End AS [Endereço Modbus], Valor as Valor, Timestamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" & strPar & "  AS Descrição FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True ORDER BY Modbus_End ASC; "
                strSQLString_eng = "SELECT Modbus_End AS [Endereço Modbus], Valor as Valor, TimeStamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" & strPar & " AS Descrição FROM WMP511_Modbus WHERE Mostrar = -1 ORDER BY Modbus_End ASC ; "
                strColEndModbus = "Endereço Modbus"
                strColMnemonico = "Mnemônico"
                strColDescrição = "Descrição"
            ElseIf gintLanguage >= 10000 And gintLanguage <= 20000 Then
                strSQLString_pt = "SELECT Modbus_End AS [Modbus Address], Valor as [Value], Timestamp as [TimeStamp], Mnemonico AS [Mnemonic] , Descricao" & strPar & " AS [Description] FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True ORDER BY Modbus_End ASC; "
                strSQLString_eng = "SELECT Modbus_End AS [Modbus Address], Valor as [Value] , Timestamp as [TimeStamp], Mnemonico AS Mnemonic, Descricao" & strPar & " AS [Description] FROM WMP511_Modbus WHERE Mostrar = -1 ORDER BY Modbus_End ASC; "
                strColEndModbus = "Modbus Address"
                strColMnemonico = "Mnemonic"
                strColDescrição = "Description"
            End If

            ' Equipment id 4 reads from the fixed table named in strSQLString_eng, filtered on
            ' Mostrar. Every other id reads its own table, filtered on Pertence.
            If intEquiId <> 4 Then
                cmd.CommandText = strSQLString_pt

            Else
                cmd.CommandText = strSQLString_eng
            End If

            ' Existing rows are removed first, so each call rebuilds the grid instead of appending
            ' to it.
            DataGridView1.Rows.Clear()
            reader = cmd.ExecuteReader()
            Dim strDescrição As String = " "
            While reader.Read()
                ' A null description is replaced by a single space so that the String array below
                ' can hold it.
                If reader.Item(strColDescrição) Is System.DBNull.Value Then
                    strDescrição = " "
                Else
                    strDescrição = reader.Item(strColDescrição)
                End If
                ' The array order must match the unbound column order: address, value, timestamp,
                ' mnemonic, description. Value and timestamp start as "0".
                Dim rows() As String = {reader.Item(strColEndModbus), "0", "0", reader.Item(strColMnemonico), strDescrição}
                DataGridView1.Rows.Add(rows)
            End While
            reader.Close()
            conn.Close()
            cmd.Dispose()
        Catch ex As Exception
            ' reader is still Nothing when the failure happened before ExecuteReader, hence the
            ' check before closing it.
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
            MsgBox("Erro interno.", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Copies Valor and Timestamp from the database into the existing grid rows, pairing reader row
    ''' i with grid row i. The query must therefore return the same rows in the same order as the
    ''' one that filled the grid. The function returns True only when the whole loop completes; more
    ''' reader rows than grid rows make Rows(i) throw, and the function returns False.
    ''' </summary>
    Public Function Funbln_AtualizaCamposDataGrid() As Boolean

        Dim conn As New System.Data.OleDb.OleDbConnection
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Funbln_AtualizaCamposDataGrid = False
            Dim str As String = Nothing

            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            Select Case conn.State
                Case System.Data.ConnectionState.Closed
                    conn.Open()
            End Select
            cmd.Connection = conn

            Dim intEquiId As Integer = 0 'Será setado pela function
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intEquiId, strNomeEqui)
            'Nome das colunas na dataGrid
            Dim strPar As String = GetStrings(392 + gintLanguage)


            ' Id 4 filters on Mostrar and every other id on Pertence, mirroring the filter split
            ' in Sub_PopulateDataGrid.
            If intEquiId = 4 Then
                str = "SELECT Modbus_End , Valor , Timestamp , Mnemonico , Descricao" & strPar & "  FROM [" & strNomeEqui & "_Modbus] WHERE Mostrar = True ORDER BY Modbus_End ASC; "
            Else
                str = "SELECT Modbus_End , Valor , Timestamp , Mnemonico , Descricao" & strPar & "  FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True ORDER BY Modbus_End ASC; "
            End If

            cmd.CommandText = str

            reader = cmd.ExecuteReader()
            ' i is a Short, so the grid row index this loop can reach is limited to 32767.
            Dim i As Short = 0
            While reader.Read()


                ' Cells are found by the unbound column names colValor and colTimestamp, so this
                ' works only on the grid built by Sub_PopulateDataGrid.
                DataGridView1.Rows(i).Cells("colValor").Value = reader.Item("Valor")
                DataGridView1.Rows(i).Cells("colTimestamp").Value = reader.Item("Timestamp")
                i = i + 1
            End While
            reader.Close()
            conn.Close()
            cmd.Dispose()
            Funbln_AtualizaCamposDataGrid = True
        Catch exc As Exception
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
            Funbln_AtualizaCamposDataGrid = False
        End Try

    End Function


    ''' <summary>
    ''' Switches the grid to data binding: fills the class-level table through da, binds it through
    ''' BindingSource1, sizes the columns and enables DataGridView1_Resize. Because da keeps cmd as
    ''' its SelectCommand, FunBlnUpdateGrid can refill the same table later without rebuilding the
    ''' query. Errors go through On Error to a message box that shows Err.Description.
    ''' </summary>
    Public Sub Sub_InicializaFormMonit()

        On Error GoTo error_handler

        'Faz o tratamento para run/not run
        If (gintOnLineStatus And 1) = 0 Then
            cmdCyclic.Enabled = False
            cmdRead.Enabled = False
        Else
            cmdCyclic.Enabled = True
            cmdRead.Enabled = True
        End If

        ' Columns are cleared as well as rows, so switching to equipment with a different query
        ' does not keep the previous column set.
        table.Clear()
        table.Columns.Clear()

        ' The connection is not opened here, because da.Fill opens a closed connection itself and
        ' closes it again afterwards.
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"


        cmd.Connection = conn

        Dim intEquiId As Integer = 0 'Será setado pela function
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intEquiId, strNomeEqui)
        'Nome das colunas na dataGrid
        Dim strSQLString_pt As String = ""
        Dim strSQLString_eng As String = ""
        Dim strPar As String = GetStrings(392 + gintLanguage)

        ' As in Sub_PopulateDataGrid, a language value above 20000 leaves both queries empty.
        If gintLanguage < 10000 Then
            strSQLString_pt = "SELECT Modbus_End AS [Endereço Modbus], Valor as Valor, Timestamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" & strPar & "  AS Descrição FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True; "
            strSQLString_eng = "SELECT Modbus_End AS [Endereço Modbus], Valor as Valor, TimeStamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" & strPar & " AS Descrição FROM WMP511_Modbus WHERE Mostrar = -1 ; "
        ElseIf gintLanguage >= 10000 And gintLanguage <= 20000 Then
            strSQLString_pt = "SELECT Modbus_End AS [Modbus Address], Valor as [Value], Timestamp as [TimeStamp], Mnemonico AS [Mnemonic] , Descricao" & strPar & " AS [Description] FROM [" & strNomeEqui & "_Modbus] WHERE Pertence = True; "
            strSQLString_eng = "SELECT Modbus_End AS [Endereço Modbus], Valor as [Value] , Timestamp as [TimeStamp], Mnemonico AS Mnemonic, Descricao" & strPar & " AS [Description] FROM WMP511_Modbus WHERE Mostrar = -1 ; "
        End If

        ' Only the listed ids get a query, and only id 4 uses the fixed-table query. Any other id
        ' leaves cmd.CommandText as a previous call set it, or empty on the first call; in that
        ' case da.Fill raises an error that lands in error_handler.
        Select Case intEquiId
            Case 1, 5, 6
                cmd.CommandText = strSQLString_pt
            Case 2
                cmd.CommandText = strSQLString_pt
            Case 4
                cmd.CommandText = strSQLString_eng
            Case 10
                cmd.CommandText = strSQLString_pt
            Case 11
                cmd.CommandText = strSQLString_pt
            Case 12, 13, 14, 15
                cmd.CommandText = strSQLString_pt
            Case 19
                cmd.CommandText = strSQLString_pt
            Case 22
                cmd.CommandText = strSQLString_pt
            Case 24, 25
                cmd.CommandText = strSQLString_pt
            Case 27
                cmd.CommandText = strSQLString_pt

        End Select
        ' da keeps this cmd as its SelectCommand, and FunBlnUpdateGrid reuses it for every later
        ' refill.
        da.SelectCommand = cmd
        da.Fill(table)
        BindingSource1.Clear()
        BindingSource1.DataSource = table
        'Clear the DataGrid
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        DataGridView1.Update()
        Me.Refresh()
        DataGridView1.DataSource = BindingSource1
        sub_UpdateLanguage_frmmonitoracao()

        Debug.Write(table.Rows.Count)
        ' Rows.Count can include the grid's new-row placeholder, so the label may differ from
        ' table.Rows.Count written just above.
        lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString
        DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        ' Maximizing and then restoring forces a relayout. gblnResize is set only after this
        ' toggle, so AutoResizeColumns decides the first layout and DataGridView1_Resize applies
        ' from the next resize on.
        Me.WindowState = FormWindowState.Maximized
        Me.WindowState = FormWindowState.Normal
        DataGridView1.Refresh()
        Me.Refresh()
        gblnResize = True

        Exit Sub

error_handler:

        ' Reached through On Error from any failing line above; the grid may be left half rebuilt.
        MsgBox(Err.Description, vbCritical)

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing raises FormClosed, which clears the cyclic bit and resets the Tx and error
        ' counters.
        Me.Close()
    End Sub

    Private Sub frmmonitoracao_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    ''' <summary>
    ''' Queues a single read request instead of sending it. The frame is device id, function 3,
    ''' start offset 0 as two bytes and a count of 1 as two bytes, with a timeout of 1000 and
    ''' command index 1.
    ''' </summary>
    Private Sub cmdRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRead.Click
        Dim lngAsyncCmmdIndex As Long
        Dim str As String = ""

        lngAsyncCmmdIndex = 0
        str = ""

        ' Without the value-1 online bit the click does nothing.
        If ((gintOnLineStatus And 1) = 0) Then
            Exit Sub
        End If

        ' UBound plus one appends after the last element. gAsyncCmmdSend must already be
        ' dimensioned, since UBound on an unallocated array raises an error.
        lngAsyncCmmdIndex = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngAsyncCmmdIndex)

        str = Chr(gbytID) & Chr(3) & vbNullChar & vbNullChar & vbNullChar & Chr(1)
        gAsyncCmmdSend(lngAsyncCmmdIndex).Buffer = str
        gAsyncCmmdSend(lngAsyncCmmdIndex).TimeOut = 1000
        gAsyncCmmdSend(lngAsyncCmmdIndex).CommandIndex = 1

    End Sub

    ''' <summary>
    ''' Reads every register of the current equipment from the device, stores the results in its
    ''' _Modbus table, then refreshes the grid. It first reads the decimal-point registers into
    ''' arrayPD, then counts the rows to read and splits them into requests of at most 100
    ''' registers. Each request is sent with retransmissions, and each returned register is written
    ''' to the record with the matching Offset. Returns True only when every block is stored and the
    ''' grid update succeeds. Each error path shows a message, resets cmdCyclic's caption,
    ''' re-enables frmMain.tmrOnLineComm and clears the wait cursor.
    ''' </summary>
    Function FunBln_MonitoringRead() As Boolean
        Dim bytID As Byte
        Dim bytFunction As Byte
        Dim bytNumRetrans As Integer
        Dim Buffer As String = vbNullString
        Dim strAux As String
        Dim buffer_len As Integer
        Dim byte_cnt As Integer
        Dim valor_aux As Integer
        Dim j As Integer
        Dim intData_Pos As Integer
        Dim intNumOfBytes As Integer
        Dim intVarIndex As Integer
        Dim sngValor As Single
        Dim intOffset As Integer
        Dim intStartOffset As Integer
        Dim strSearchOffset As String
        Dim intFirstRecord As Integer
        Dim intNumOfPackages As Integer
        Dim intNumOfPackageValues As Integer

        FunBln_MonitoringRead = False

        'Message history purposes
        Dim receive As Boolean
        Dim send As Boolean
        send = True
        receive = False


        '**********************************************
        'Variáveis para tratamento de varaiáveis nãoBoolean
        Dim strValorAux As String = 0
        Dim strValorAuxOut As String = 0
        Dim ValorOut As Integer = 0
        Dim sngValorOut As Single = 0
        Dim strSQLString As String
        Dim rsTrab As DAO.Recordset


        Dim intStartOffsetAux As Integer
        Dim intMostrarLinha As Boolean
        Dim intOffsetNum As Integer
        Dim intValue As Integer
        Dim intSingle As Integer = 0
        Dim strAuxRead As String = 0
        Dim strInitialOffset As String = 0
        Dim strTimeout As String = 0
        Dim strLocal As String = 0
        Dim i As Integer = 0


        Dim arrayPD() As Integer
        Dim intRetOfReadPd As Integer
        Dim sngQuantizaAuxPD As Single
        Dim strCmdAuxPD As String = String.Empty
        Dim rsTrabPD As DAO.Recordset
        Dim intOffsetInitialPD As Integer = 0


        Dim intEquiIdAux As Integer = 0 'Será setado pela função
        Dim strNomeEquiAux As String = ""
        On Error GoTo error_handler
        Call Sub_GetIDandNomeEqui(intEquiIdAux, strNomeEquiAux)

        Dim intQuantItemsPD As Integer = 0
        ' The count is how many consecutive decimal-point registers are read, starting at the PD01
        ' or ENGDP offset found below; id 31 reads its five one at a time.
        Select Case intEquiIdAux
            Case 1, 6
                intQuantItemsPD = 10
            Case 2, 26
                intQuantItemsPD = 16
            Case 5
                intQuantItemsPD = 16
            Case 10 To 15, 22, 24, 25, 27, 30
                intQuantItemsPD = 1
            Case 31
                intQuantItemsPD = 5
        End Select

        ' arrayPD has indices 0 to intQuantItemsPD. The loop below fills it from index 1, so
        ' arrayPD(k) is the k-th register read and arrayPD(0) stays 0. Ids not listed (3, 4, 19,
        ' 34, 36 to 42) read no items and get only index 0.
        ReDim arrayPD(intQuantItemsPD)
        strCmdAuxPD = String.Empty
        strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] WHERE Mnemonico =  'PD01'  ; "
        ' Models with one decimal point keep it under their own mnemonic, as the cyclic read takes it.
        Select Case intEquiIdAux
            Case 22, 24, 25, 27, 30
                strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "
        End Select

        ' When no PD01 or ENGDP row exists, the block read starts at offset 0.
        rsTrabPD = gdbTrab.OpenRecordset(strSQLString, DAO.RecordsetTypeEnum.dbOpenDynaset)
        intOffsetInitialPD = 0
        If rsTrabPD.EOF = False Then
            intOffsetInitialPD = rsTrabPD.Fields("Offset").Value
        End If
        rsTrabPD.Close()
        If intEquiIdAux = 31 Then
            ' The WTC211's decimal points PD0 to PD4 sit apart: each is read alone into
            ' arrayPD(1) to arrayPD(5), channel 1 to 5, as the cyclic read takes them.
            For i = 1 To intQuantItemsPD
                rsTrabPD = gdbTrab.OpenRecordset("SELECT * FROM [" & strNomeEquiAux & "_Modbus] WHERE Mnemonico = 'PD" & (i - 1) & "' ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' A channel whose row is absent or whose read fails keeps arrayPD at 0, so its
                ' values are stored unscaled.
                If rsTrabPD.EOF = False AndAlso FunBlnSendGenericCmd03(rsTrabPD.Fields("Offset").Value, 1, strCmdAuxPD) Then
                    arrayPD(i) = (Asc(Mid$(strCmdAuxPD, 4, 1)) * 256) + Asc(Mid$(strCmdAuxPD, 5, 1))
                End If
                rsTrabPD.Close()
            Next i
        ElseIf FunBlnSendGenericCmd03(intOffsetInitialPD, intQuantItemsPD, strCmdAuxPD) Then

            ' Worked example with 16 items: byte 3 of the reply is 32. The data after it is cut
            ' out and the last two bytes are dropped. Then j = 1, 3, ..., 31 pairs high and low
            ' bytes into arrayPD(1) to arrayPD(16).
            intRetOfReadPd = Asc(Mid$(strCmdAuxPD, 3, 1)) ' Number of bytes
            strCmdAuxPD = Mid$(strCmdAuxPD, 4) 'pega a partir do quarto carácte
            strCmdAuxPD = Strings.Left(strCmdAuxPD, Len(strCmdAuxPD) - 2) '2 últimos bytes são de CRC
            i = 0
            For j = 1 To intRetOfReadPd Step 2
                sngQuantizaAuxPD = (Asc(Mid$(strCmdAuxPD, j, 1)) * 256) + Asc(Mid$(strCmdAuxPD, j + 1, 1))
                i = i + 1
                arrayPD(i) = sngQuantizaAuxPD
            Next j

        End If

        ' Id 3, and any id not listed, sets no new query, so strSQLString keeps the decimal-point
        ' query from above and the count below becomes that query's row count.
        Select Case intEquiIdAux
            Case 1, 5, 6
                strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] ; "
            Case 2, 26
                strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] ; "
            Case 3
            Case 4
                strSQLString = "SELECT * FROM " & strNomeEquiAux & "_Modbus Where Mostrar = -1; "
            Case 10
                strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] ; "
            Case 11
                strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] ; "
            Case 12, 13, 14, 15
                strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] ; "
            Case 19, 22, 24, 25, 27, 30, 31, 34, 36 To 42
                strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] WHERE Pertence = -1 ; "

        End Select
        rsTrab = gdbTrab.OpenRecordset(strSQLString, DAO.RecordsetTypeEnum.dbOpenDynaset)

        intMostrarLinha = False 'identificar se é necessário mostrar alguma linha fechada com False
        intValue = 0 'variável auxiliar para converter 2 bytes em somente um como inteiro
        intSingle = 0 'variável auxiliar para converter 2 bytes em somente um
        strAuxRead = Nothing
        strInitialOffset = 0
        strTimeout = 0
        strLocal = 0
        intOffset = 0

        ' A DAO dynaset's RecordCount is complete only after MoveLast, hence the moves before
        ' reading it. An empty set leaves byte_cnt at 0.
        If rsTrab.EOF = False Then
            rsTrab.MoveFirst()
            rsTrab.MoveLast(0)
            byte_cnt = rsTrab.RecordCount
        End If
        Debug.WriteLine(byte_cnt)
        rsTrab.Close()
        strAuxRead = Nothing
        ' Worked example: 250 records give 3 packages, the last holding 50. 200 records give
        ' 200\100+1 = 3 with remainder 0, which the check below corrects to 2 packages of 100. 0
        ' records give one package with a count of 0.
        intNumOfPackages = (byte_cnt \ 100) + 1 'calcula o número de pacotes de 100 registros
        intNumOfPackageValues = byte_cnt Mod 100 'calcula a quantidade excedente ou quantidade TOTAL registros, se for inferior a 100
        If (intNumOfPackageValues = 0) And (intNumOfPackages <> 1) Then
            intNumOfPackages = intNumOfPackages - 1
            intNumOfPackageValues = 100
        End If
        For intVarIndex = 1 To intNumOfPackages
            If intVarIndex <= intNumOfPackages - 1 Then 'Verificação do intervalo de variáveis para envio de leitura
                ' Each block starts at register (index-1)*100, split into high and low bytes;
                ' block 4 starts at 300, sent as 1 and 44. The count's high byte intFirstRecord is
                ' always 0, so a request can never ask for more than 255 registers.
                intStartOffset = ((intVarIndex - 1) * 100) \ 256
                intOffset = ((intVarIndex - 1) * 100) Mod 256
                intFirstRecord = 0
                intNumOfBytes = 100
                ' Frame layout: device id, function 3, start high, start low, count high, count
                ' low.
                strAuxRead = Chr(gbytID) & Chr(3) & Chr(intStartOffset) & Chr(intOffset) & Chr(intFirstRecord) & Chr(intNumOfBytes)
            Else

                ' Both branches compute the same start. This last block differs from the full ones
                ' above only in its count, which is the remainder held in intNumOfPackageValues.
                If (intNumOfPackages = 1) And (intNumOfPackageValues <> 0) Then
                    intStartOffset = ((intVarIndex - 1) * 100) \ 256
                    intOffset = ((intVarIndex - 1) * 100) Mod 256
                Else
                    intStartOffset = ((intVarIndex - 1) * 100) \ 256
                    intOffset = ((intVarIndex - 1) * 100) Mod 256
                End If
                intFirstRecord = 0
                intNumOfBytes = intNumOfPackageValues
                strAuxRead = Chr(gbytID) & Chr(3) & Chr(intStartOffset) & Chr(intOffset) & Chr(intFirstRecord) & Chr(intNumOfBytes)
            End If

            Dim lngIndexData As Short = 0 'ajustado para não pegar espuman como valores
            Dim sngAuxData As Single = 0

            ' The expected reply length is two bytes per register plus 5, for the id, function,
            ' byte count and two CRC bytes; 100 registers give 205.
            lngIndexData = ((intFirstRecord * 256) + intNumOfBytes) * 2 + 5
            'Retransmission start
            For bytNumRetrans = 1 To gbytNumRetrans + 1
                If Not MCO_FunboolEnvRecDado(bytNumRetrans, strAuxRead, Buffer, lngIndexData, False, 100) Then

                    frmMain.tmrOnLineComm.Enabled = True
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    cmdCyclic.Text = GetStrings(152 + gintLanguage)
                    'Put this here
                    Application.UseWaitCursor = False
                    Exit Function
                Else
                    Call MCO_Sub_GeraCRC_TCP_Com(Buffer)
                    If Len(Buffer) > 2 Then 'remove CRC of buffer
                        If MCO_funbool_ComparaCRC(Buffer) Then
                            ' Function byte 3 is a normal reply. 131 is 3 with the high bit set
                            ' (&H83) and is handled below as a device error, whose code in byte 3
                            ' is shown to the user.
                            If (Asc(Mid$(Buffer, 2, 1))) <> 131 And Asc(Mid$(Buffer, 2, 1)) = 3 Then

                                'checks if response function is correct
                                'N = Número de bytes do campo Values
                                intStartOffsetAux = ((intVarIndex - 1) * 100)
                                ' Byte 3 is the data byte count N, and Buffer is cut to exactly
                                ' those N bytes, dropping the header and CRC. With N = 200 in
                                ' block 1, the query below selects Offset 0 to 99, one record per
                                ' register.
                                intOffsetNum = Asc(Mid$(Buffer, 3, 1))
                                Buffer = Mid$(Buffer, 4, intOffsetNum)
                                intOffsetInitialPD = intStartOffsetAux + (intOffsetNum / 2 - 1)
                                strSQLString = "SELECT * FROM [" & strNomeEquiAux & "_Modbus] WHERE Offset >= " & intStartOffsetAux & " AND Offset <= " & intOffsetInitialPD & " ORDER BY Offset ASC ;"

                                rsTrab = gdbTrab.OpenRecordset(strSQLString, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If rsTrab.EOF = False Then
                                    'se somente for considerada que o intVarIndex é uma indexação de variável
                                    'pode atualizar o objeto com o atributo intVarindex coerente com os dados da variável
                                    'pode-se utilizar o RS para identificar mais algumas informações que não estão presentes
                                    'na string rápida deste processo
                                    byte_cnt = 1
                                    ' Records are walked in Offset order while byte_cnt, now
                                    ' reused as a 1-based position in Buffer, advances by 2.
                                    ' Records and registers are paired by order, so the table must
                                    ' hold one row for each offset in the block.
                                    While rsTrab.EOF = False 'criado para caminhar dentro dos endereços mnemônicos do DB
                                        rsTrab.Edit()
                                        ' The buffer length does not change inside this loop. If
                                        ' it is under two bytes, no register is decoded and
                                        ' sngValor keeps its previous value.
                                        If Len(Buffer) >= 2 Then

                                            intValue = (Asc(Mid$(Buffer, byte_cnt, 1)) * 256) + Asc(Mid$(Buffer, byte_cnt + 1, 1))
                                            ' Two's complement: &HFFFE (65534) becomes -(65536 -
                                            ' 65534) = -2, while values up to &H7FFF stay
                                            ' positive.
                                            If intValue And &H8000 Then
                                                sngValor = -1 * (&H10000 - intValue)
                                            Else
                                                sngValor = intValue
                                            End If
                                        End If
                                        'coloca todos os valores para serem inteiros, com algumas conversões....
                                        If intEquiIdAux = 1 Or intEquiIdAux = 5 Or intEquiIdAux = 6 Or intEquiIdAux = 2 Or intEquiIdAux = 26 Or intEquiIdAux = 10 Or intEquiIdAux = 11 Or intEquiIdAux = 12 Or intEquiIdAux = 22 Or intEquiIdAux = 24 Or intEquiIdAux = 25 Or intEquiIdAux = 27 Or intEquiIdAux = 30 Or intEquiIdAux = 31 Then
                                            ' For the listed ids, a record flagged TemPontoDecimal
                                            ' is scaled by the decimal count read for its Canal;
                                            ' an arrayPD value of 2 turns a raw 1234 into 12.34.
                                            ' Canal indexes arrayPD directly, so it must lie
                                            ' between 0 and intQuantItemsPD. Values other than 1
                                            ' to 3 leave the value unscaled.
                                            If rsTrab.Fields("TemPontoDecimal").Value = True Then
                                                Select Case arrayPD(rsTrab.Fields("Canal").Value)
                                                    Case 0
                                                    Case 1
                                                        sngValor = sngValor / 10
                                                    Case 2
                                                        sngValor = sngValor / 100
                                                    Case 3
                                                        sngValor = sngValor / 1000
                                                End Select
                                            End If
                                        End If
                                        ' Rounding to three decimals happens before the TAMB
                                        ' division below.
                                        rsTrab.Fields("Valor").Value = Math.Round(sngValor, 3)
                                        byte_cnt = byte_cnt + 2
                                        intOffset = rsTrab.Fields("offset").Value
                                        ' The timestamp is stored as text in day/month/year order,
                                        ' the same pattern that DataGridView1_Resize sets as the
                                        ' column format.
                                        rsTrab.Fields("Timestamp").Value = VB6.Format(Date.Now, "d/M/yy HH:mm:ss")
                                        ' TAMB is divided by 10 after rounding and after any
                                        ' decimal-point scaling above, so both can apply to the
                                        ' same record.
                                        If rsTrab.Fields("Mnemonico").Value = "TAMB" Then
                                            rsTrab.Fields("Valor").Value = rsTrab.Fields("Valor").Value / 10
                                        End If
                                        rsTrab.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                                        rsTrab.MoveNext()

                                    End While 'Loop rsTrab
                                End If 'If do eof do primeiro movefirst
                                rsTrab.Close()
                                ' Exit For leaves only the retransmission loop and moves on to the
                                ' next block.
                                Exit For 'Sai do for retransmissão, tudo ok neste intVarIndex
                            ElseIf Asc(Mid$(Buffer, 2, 1)) = 131 Then
                                tmrCyclic.Enabled = False
                                frmMain.tmrOnLineComm.Enabled = True
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(Buffer, 3, 1)) & "", MsgBoxStyle.Information)
                                cmdCyclic.Text = GetStrings(152 + gintLanguage)
                                cmdClose.Enabled = True
                                cmdRead.Enabled = True
                                'Put this here
                                Application.UseWaitCursor = False
                                Exit Function
                            End If
                        Else 'Verfica CRC
                            tmrCyclic.Enabled = False
                            MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                            cmdCyclic.Text = GetStrings(152 + gintLanguage)
                            cmdClose.Enabled = True
                            cmdRead.Enabled = True
                            frmMain.tmrOnLineComm.Enabled = True
                            gblnIsCommPolling.IsCommPoll = False

                            'Put this here
                            Application.UseWaitCursor = False
                            Exit Function
                        End If
                    End If
                End If

                ' Reached only when this attempt's reply was not accepted. On the last attempt it
                ' stops the cyclic timer and reports the failure.
                If bytNumRetrans > gbytNumRetrans Then
                    tmrCyclic.Enabled = False
                    MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    cmdCyclic.Text = GetStrings(152 + gintLanguage)
                    cmdClose.Enabled = True
                    cmdRead.Enabled = True
                    frmMain.tmrOnLineComm.Enabled = True

                    'Put this here
                    Application.UseWaitCursor = False
                    Exit Function
                End If

            Next bytNumRetrans


        Next intVarIndex
        ' When the grid update fails, the If body is empty and control falls through into
        ' error_handler, so the user gets the same handling as for a runtime error.
        If Not Funbln_AtualizaCamposDataGrid() Then 'Atualiza a tela com a leitura
        Else
            lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString

            'Enviar para a tela com a leitura
            FunBln_MonitoringRead = True
            Application.UseWaitCursor = False
            Exit Function
        End If


' Reached by runtime errors through On Error and by the fall-through above; in both cases the
' function returns False.
error_handler:

        MsgBox(GetStrings(99 + gintLanguage))
        cmdCyclic.Text = GetStrings(152 + gintLanguage)
        frmMain.stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
        cmdClose.Enabled = True
        cmdRead.Enabled = True
        frmMain.tmrOnLineComm.Enabled = True

        'Put this here
        Application.UseWaitCursor = False

        Call MCO_FunBool_AbrirConexao(False, False)


    End Function


    ''' <summary>
    ''' Refills the bound DataTable through the shared adapter and puts the selection and scroll
    ''' position back on fintRow. It requires Sub_InicializaFormMonit to have set da.SelectCommand.
    ''' Any exception, such as fintRow pointing past the last row, makes it return False without
    ''' counting a transmission.
    ''' </summary>
    Function FunBlnUpdateGrid() As Boolean

        Try
            FunBlnUpdateGrid = False

            ' DoEvents lets pending input handlers update fintRow before it is used.
            Application.DoEvents()

            'Set flag for selecting another row.
            If fintRow < 0 Then
                fintRow = 0
            End If
            DataGridView1.Rows.Item(fintRow).Selected = True

            'Updating the datagridview1 object.
            table.Clear()
            da.Fill(table)

            DataGridView1.SelectedRows(0).Selected = False

            lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString
            ' The scroll position is set only when the form is not minimized. Setting CurrentCell
            ' to the first cell of fintRow makes that row current as well as selected.
            If (Not (Me.WindowState = FormWindowState.Minimized)) Then
                DataGridView1.FirstDisplayedScrollingRowIndex = fintRow
                DataGridView1.Rows(fintRow).Selected = True
                DataGridView1.Rows(DataGridView1.Rows(fintRow).Cells(0).RowIndex).Cells(0).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(fintRow).Cells(0)
            End If

            FunBlnUpdateGrid = True

            Debug.Print("Atualização " & fintRow)


            'Increment total number of Tx
            gtypMonitTxError.intTotalTx += 1
            txtTx.Text = gtypMonitTxError.intTotalTx

            fblnComeFromUpdateGrid = False

        Catch ex As Exception
            FunBlnUpdateGrid = False
        End Try

    End Function

    ''' <summary>
    ''' The caption doubles as the state: when it shows string 152, cyclic reading is stopped. A
    ''' click then starts it by setting the value-2 bit of gintOnLineStatus; otherwise the click
    ''' stops it by clearing that bit. tmrCyclic_Tick reads the bit on every tick. Starting also
    ''' requires the online bit and disables Close and Read while running.
    ''' </summary>
    Sub cmdCyclic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCyclic.Click

        Dim intEquiId As Integer = 0 'Será setado pela function
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intEquiId, strNomeEqui)

        'This sub will allow to control when the cyclic operation will stop or start
        If cmdCyclic.Text = GetStrings(gintLanguage + 152) Then ' JUST TO START
            If ((gintOnLineStatus And 1) = 0) Then
                Exit Sub
            End If
            cmdCyclic.Text = GetStrings(gintLanguage + 127)
            frmMain.stBarLblOnOff.Text = GetStrings(gintLanguage + 159)
            cmdClose.Enabled = False
            cmdRead.Enabled = False
            gintOnLineStatus = gintOnLineStatus Or 2

        Else
            cmdCyclic.Text = GetStrings(gintLanguage + 152)
            frmMain.stBarLblOnOff.Text = GetStrings(gintLanguage + 158)
            cmdClose.Enabled = True
            cmdRead.Enabled = True
            gintOnLineStatus = gintOnLineStatus And Not 2

        End If

    End Sub

    Private Sub tmrCyclic_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCyclic.Tick
        Dim ret As Boolean

        ' When the value-2 bit is clear the timer stops itself. Otherwise frmMain.tmrOnLineComm is
        ' paused and one full device read runs; the result is not used, and only the read's error
        ' paths re-enable tmrOnLineComm.
        If Not ((gintOnLineStatus And 2) = 2) Then
            tmrCyclic.Stop()
            tmrCyclic.Enabled = False
        Else
            frmMain.tmrOnLineComm.Enabled = False
            ret = FunBln_MonitoringRead()
        End If
        'Tratamento para ver qual forma está chamando com threading
        If gblnShowFormGrafico Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 Then
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC711 Then
            gblnShowfrmConfigWUC711 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC711_Dwl_Up Then
            gblnShowfrmWUC711_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMB101_Dwl_Up Then
            gblnShowfrmWMB101_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 9
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWMB101 Then
            gblnShowfrmMonitoraAlarmeWMB101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWMB101 Then
            gblnShowfrmConfigWMB101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC401 Then
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC401_Dwl_Up Then
            gblnShowfrmWUC401_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 13
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUC401 Then
            gblnShowfrmMonitoraAlarmeWUC401 = False
            frmMain.tmrFormShow.Interval = 14
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeI200 Then
            gblnShowfrmMonitoraAlarmeI200 = False
            frmMain.tmrFormShow.Interval = 15
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmI200_Dwl_Up Then
            gblnShowfrmI200_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 16
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If

    End Sub

    Public Sub sub_Teste()
        Debug.Write("Teste threading!")
    End Sub

    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        Dim row As DataGridViewRow
        ' Only the first selected row is taken, so with several rows selected fintRow follows the
        ' first in SelectedRows.
        For Each row In DataGridView1.SelectedRows()
            fintRow = row.Index
            Exit For
        Next
    End Sub

    Private Sub DataGridView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick

    End Sub


    ''' <summary>
    ''' Splits the grid width into sixths. With a 600-pixel grid, intNewWidth is 100: column 0 gets
    ''' 105, columns 1 to 3 get 100 and the description column gets 260. It sets the column Name,
    ''' not HeaderText, from the string table. It runs only once gblnResize is set, after
    ''' Sub_InicializaFormMonit has bound the five-column query.
    ''' </summary>
    Private Sub DataGridView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Resize
        Dim intNewWidth As Integer

        'Table has 5 columns
        If gblnResize = True Then
            intNewWidth = CInt(DataGridView1.Width / 6)
            DataGridView1.Columns(0).Width = 200
            DataGridView1.Columns(0).Width = intNewWidth + 5
            DataGridView1.Columns(0).Name = GetStrings(153 + gintLanguage)
            DataGridView1.Columns(1).Width = intNewWidth
            DataGridView1.Columns(1).Name = GetStrings(154 + gintLanguage)
            DataGridView1.Columns(2).Width = intNewWidth
            DataGridView1.Columns(2).Name = "TimeStamp"
            DataGridView1.Columns(2).DefaultCellStyle.Format = "d/M/yy HH:mm:ss"
            DataGridView1.Columns(3).Width = intNewWidth
            DataGridView1.Columns(3).Name = GetStrings(155 + gintLanguage)
            DataGridView1.Columns(4).Width = intNewWidth * 3 - 40
            DataGridView1.Columns(4).Name = GetStrings(156 + gintLanguage)
            'Make sure the header is centered
            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            DataGridView1.Refresh()
        End If

    End Sub

    Private Sub frmmonitoracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Clearing IsCommPoll and the menu state lets other forms take over communication once
        ' this form is gone.
        gblnIsCommPolling.IsCommPoll = False

        'change the state of main menu and toolbar
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuMonitoracao, Nothing, True, False, frmMain._tbToolBar_Monitoracao, _
                                      Nothing, True, False)

        'Clears Run status
        gintOnLineStatus = gintOnLineStatus And Not 2

        'Reset Tx/Error
        gtypMonitTxError.intTotalError = 0
        gtypMonitTxError.intTotalTx = 0

    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        ' The current cell's row is kept only when no row is selected.
        If DataGridView1.CurrentCell IsNot Nothing Then fintRow = DataGridView1.CurrentCell.RowIndex
        Dim row As DataGridViewRow
        For Each row In DataGridView1.SelectedRows()
            fintRow = row.Index
            Exit For
        Next

    End Sub

    Private Sub frmmonitoracao_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged

    End Sub

    Private Sub frmmonitoracao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub

    Private Sub DataGridView1_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseWheel
        ' Moves fintRow by two rows per wheel event, stopping at the last row. FunBlnUpdateGrid
        ' clamps negative values.
        If e.Delta > 0 Then
            fintRow = fintRow - 2
        Else
            fintRow = Math.Min(fintRow + 2, DataGridView1.Rows.Count - 1)
        End If
    End Sub

    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        ' Only vertical scrolling updates fintRow, using the scroll bar's new value as the row
        ' that FunBlnUpdateGrid restores.
        If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then fintRow = e.NewValue
    End Sub

    Private Sub frmmonitoracao_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub


    ''' <summary>
    ''' Writes the current equipment's register table into an Excel workbook through Jet's Excel 8.0
    ''' driver, as a sheet named "Equipamento: " plus the equipment name. Id 4 exports the rows with
    ''' Mostrar = -1, every other id the rows with Pertence = -1. Any exception ends in message 119.
    ''' </summary>
    Private Sub cmbExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExportToExcel.Click
        Dim mRs As DAO.Recordset
        Dim strSQL As String = ""
        Dim strText As String = ""
        Dim strFileName As String = ""
        Dim strSearchFile As String = ""
        Dim arrString() As String
        Dim FileName As String = ""
        Dim Gravar As Boolean = False
        Dim ListFile As String = ""
        Dim strSelect As String = ""
        Dim intEquiId As Integer = 0

        'Get filename
        Dim objSaveFile As New SaveFileDialog
        Try
            objSaveFile.InitialDirectory = (gstrAppPath & "Working")
            objSaveFile.Filter = "Excel Files (*.xls)|*.xls"
            objSaveFile.Title = GetStrings(276 + gintLanguage)
            If objSaveFile.ShowDialog(Me) = DialogResult.OK Then
                FileName = objSaveFile.FileName
                strFileName = FileName
                strSearchFile = strFileName
                ' Dir returns only the file name when the file exists, so it is compared with the
                ' last path segment. A match deletes the file, because SELECT ... INTO cannot
                ' create a sheet that already exists.
                ListFile = Dir(strSearchFile)   ' Retrieve the first entry.
                arrString = FileName.Split("\")
                Dim neo As Integer = arrString.GetUpperBound(0)
                strText = arrString(neo)
                If StrComp(ListFile, strText, vbTextCompare) = 0 Then
                    Kill(strSearchFile)
                End If

                Dim strSQLAux As String = ""
                Dim intOffsetInicial As Integer = 0
                Dim intEquiIdAux As Integer = 0 'Será setado pela função
                Dim strNomeEquiAux As String = ""
                Call Sub_GetIDandNomeEqui(intEquiIdAux, strNomeEquiAux)
                Dim strTabelaModbus As String = ""

                strTabelaModbus = strNomeEquiAux & "_Modbus"
                If intEquiIdAux = 4 Then
                    strSQLAux = "SELECT Modbus_End, Offset, [Valor], [Timestamp], Mnemonico, Descricao INTO [Excel 8.0;Database=" & strSearchFile & "].[Equipamento: " & strNomeEquiAux & "] FROM [" & strTabelaModbus & "] Where Mostrar = -1 ;"
                Else
                    strSQLAux = "SELECT Modbus_End, Offset, [Valor], [Timestamp], Mnemonico, Descricao INTO [Excel 8.0;Database=" & strSearchFile & "].[Equipamento: " & strNomeEquiAux & "] FROM [" & strTabelaModbus & "] Where Pertence = -1 ;"
                End If
                ' The statement runs on gdbTrab, so the export reads the stored table values, not
                ' what the grid currently shows.
                gdbTrab.Execute(strSQLAux)


                MsgBox(GetStrings(277 + gintLanguage) & " " & strText & " " & GetStrings(278 + gintLanguage), MsgBoxStyle.Information)

            End If
        Catch ex As Exception
            MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End Try

    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Both counters are reset together and shown at once, matching the reset done when the
        ' form closes.
        gtypMonitTxError.intTotalError = 0
        gtypMonitTxError.intTotalTx = 0
        txtErros.Text = gtypMonitTxError.intTotalError
        txtTx.Text = gtypMonitTxError.intTotalTx
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
    End Sub


End Class
