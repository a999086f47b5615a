' Shows one equipment's log table from a DAO log file in a grid and keeps the grid and the file in
' step. It also creates, opens, exports, appends to and deletes from that log, and sends selected
' rows to the XS or RS linearization points. The path in gstrFilePathLOG and the table name, built
' from Sub_GetIDandNomeEqui's mnemonic plus "_Log", are shared by every handler. Each handler
' opens and closes its own database. After a change, Sub_ShowDataGridLog clears and rebuilds the
' grid, and mblnAddingRow keeps that rebuild from writing rows back through
' dgLog_CellValueChanged.
Imports DAO

Public Class frmWBT306_DataLog
    Inherits System.Windows.Forms.Form

    ' Mono raises CellValueChanged for the cells of a row being added (the .NET grid does not).
    Private mblnAddingRow As Boolean

    ''' <summary>
    ''' Fills the grid from the current log file when the form loads; with no log path set the grid
    ''' stays empty.
    ''' </summary>
    Private Sub frmWBT306_DataLog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Sub_ShowDataGridLog()

    End Sub
    ''' <summary>
    ''' Controls must exist before sub_UpdateLanguage_frmWBT306_DataLog assigns their captions, so
    ''' InitializeComponent runs first.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Chamada exigida pelo Windows Form Designer.
        InitializeComponent()
        ' The form becomes an MDI child of frmMain's default instance, which is shown so the child
        ' has a visible container.
        Me.MdiParent = frmMain
        frmMain.Show()
        sub_UpdateLanguage_frmWBT306_DataLog()
    End Sub

    ''' <summary>
    ''' Each caption comes from GetStrings with a base id offset by gintLanguage, e.g. 630 +
    ''' gintLanguage for the window title, so switching language only changes the offset. Grid
    ''' headers are looked up by column name.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_DataLog()

        ' An exception at any assignment, such as a column name not present in dgLog, skips every
        ' later caption and is swallowed without a message.
        Try

            'Text
            Me.Text = GetStrings(630 + gintLanguage) 'Data Log

            'lblFile
            Me.lblFile.Text = GetStrings(469 + gintLanguage) 'Nome:

            'gbLogArquivo
            Me.gbLogArquivo.Text = GetStrings(470 + gintLanguage) 'Arquivo

            'cmdNovo
            Me.cmdNovo.Text = GetStrings(471 + gintLanguage) 'Novo

            'cmdExistente
            Me.cmdExistente.Text = GetStrings(472 + gintLanguage) 'Existente

            'gbLogRegistro
            Me.gbLogRegistro.Text = GetStrings(473 + gintLanguage) 'Registro

            'cmbLog
            Me.cmbLog.Text = GetStrings(474 + gintLanguage) 'Registrar

            'cmdLogAtualizar
            Me.cmdLogAtualizar.Text = GetStrings(475 + gintLanguage) 'Atualizar

            'cmdExportar
            Me.cmdExportar.Text = GetStrings(477 + gintLanguage) 'Exportar

            'dgLog
            Me.dgLog.Columns("colIndex").HeaderText = GetStrings(476 + gintLanguage) 'Index
            Me.dgLog.Columns("colDataHora").HeaderText = GetStrings(632 + gintLanguage) 'Data hora
            Me.dgLog.Columns("colTag").HeaderText = GetStrings(478 + gintLanguage) 'TAG
            Me.dgLog.Columns("colEvento").HeaderText = GetStrings(631 + gintLanguage) 'Evento
            Me.dgLog.Columns("ColXs").HeaderText = GetStrings(479 + gintLanguage) 'XS
            Me.dgLog.Columns("colRS").HeaderText = GetStrings(480 + gintLanguage) 'RS
            Me.dgLog.Columns("colCanalCorrente").HeaderText = GetStrings(492 + gintLanguage) 'Canal Corrente
            Me.dgLog.Columns("ColTempInt").HeaderText = GetStrings(482 + gintLanguage) 'Temp Interna
            Me.dgLog.Columns("colBrixMel").HeaderText = GetStrings(483 + gintLanguage) 'ºBrix Mel
            Me.dgLog.Columns("colBrixMassa").HeaderText = GetStrings(484 + gintLanguage) 'º Brix Massa
            Me.dgLog.Columns("colPol").HeaderText = GetStrings(485 + gintLanguage) 'Pol
            Me.dgLog.Columns("colPureza").HeaderText = GetStrings(486 + gintLanguage) 'Pureza

        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds dgLog from the table [mnemonic_Log] in the file at gstrFilePathLOG, in ascending
    ''' Index order. Nullable text and numeric fields become empty strings, and a null Selecionado
    ''' becomes True. Each record is added as one 17-value row whose positions must match the grid's
    ''' column order. The add is wrapped in mblnAddingRow so no write-back happens.
    ''' </summary>
    Private Sub Sub_ShowDataGridLog()

        Dim intIDEqui As Integer = 0
        Dim strTag As String = ""
        Dim strEvento As String = ""
        ' These hold field values as String, not Double, so a null can be shown as an empty cell
        ' instead of 0.
        Dim dblBrixMel As String = ""
        Dim dblBrixMassa As String = ""
        Dim dblBrixEstimado As String = ""
        Dim dblPol As String = ""
        Dim dblPureza As String = ""
        Dim dblNivel As String = ""
        Dim dblXSLin As String = ""
        Dim dblRSLin As String = ""
        Dim strSQL As String = ""
        Dim strNomeEqui As String = ""
        Dim intPos As Integer
        Dim blnSelected As Boolean
        Dim dbDAO_Log As DAO.Database
        Dim rsDAO_Log As DAO.Recordset
        Dim rsSelectFields As DAO.Fields

        ' With no log file chosen, nothing is opened and the grid keeps whatever rows it had.
        If gstrFilePathLOG.Length > 0 Then

            ' Clearing first keeps a reload from duplicating rows; every handler that changes the
            ' file relies on this to refresh the view.
            dgLog.Rows.Clear()

            'bug quando datalog aberto e troca equipamento
            'Abre o log para preencher o grid
            intIDEqui = 0
            strNomeEqui = ""
            ' The mnemonic is fetched on each reload and becomes the table prefix, e.g. mnemonic
            ' ABC gives the table [ABC_Log].
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            dbDAO_Log = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            ' These starting values are overwritten on every record, because each field below is
            ' assigned in both branches of its null check.
            blnSelected = True
            strTag = ""
            strEvento = ""
            dblBrixMel = ""
            dblBrixMassa = ""
            dblBrixEstimado = ""
            dblPol = ""
            dblPureza = ""
            dblNivel = ""
            dblXSLin = ""
            dblRSLin = ""

            ' Sorting by Index makes grid row order follow log order. The brackets let the table
            ' name contain spaces.
            strSQL = "SELECT * FROM [" + strNomeEqui + "_Log] ORDER BY [Index] ASC " & " ; "
            rsDAO_Log = dbDAO_Log.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            ' On an empty table the loop is skipped, but both objects are still closed and the
            ' path is still shown.
            If rsDAO_Log.EOF = False Then 'Não está vazio

                '17/07/2015 - Adicionado isdbnull
                Do Until rsDAO_Log.EOF

                    ' A null here reads as True, the same default cmdExistente_Click writes when
                    ' it adds this column to an older file.
                    If IsDBNull(rsDAO_Log.Fields("Selecionado").Value) = False Then
                        blnSelected = rsDAO_Log.Fields("Selecionado").Value
                    Else
                        blnSelected = True
                    End If

                    If IsDBNull(rsDAO_Log.Fields("TAG").Value) = False Then
                        strTag = rsDAO_Log.Fields("TAG").Value
                    Else
                        strTag = ""
                    End If

                    If IsDBNull(rsDAO_Log.Fields("Evento").Value) = False Then
                        strEvento = rsDAO_Log.Fields("Evento").Value
                    Else
                        strEvento = ""
                    End If

                    ' Assigning the numeric field to a String converts it with the current
                    ' culture's number format, which is the text the grid then shows.
                    If IsDBNull(rsDAO_Log.Fields("BrixMel").Value) = False Then
                        dblBrixMel = rsDAO_Log.Fields("BrixMel").Value
                    Else
                        dblBrixMel = ""
                    End If

                    If IsDBNull(rsDAO_Log.Fields("BrixMassa").Value) = False Then
                        dblBrixMassa = rsDAO_Log.Fields("BrixMassa").Value
                    Else
                        dblBrixMassa = ""
                    End If

                    If IsDBNull(rsDAO_Log.Fields("BrixEstimado").Value) = False Then
                        dblBrixEstimado = rsDAO_Log.Fields("BrixEstimado").Value
                    Else
                        dblBrixEstimado = ""
                    End If

                    If IsDBNull(rsDAO_Log.Fields("Pol").Value) = False Then
                        dblPol = rsDAO_Log.Fields("Pol").Value
                    Else
                        dblPol = ""
                    End If

                    If IsDBNull(rsDAO_Log.Fields("Pureza").Value) = False Then
                        dblPureza = rsDAO_Log.Fields("Pureza").Value
                    Else
                        dblPureza = ""
                    End If

                    If IsDBNull(rsDAO_Log.Fields("Nivel").Value) = False Then
                        dblNivel = rsDAO_Log.Fields("Nivel").Value
                    Else
                        dblNivel = ""
                    End If

                    If IsDBNull(rsDAO_Log.Fields("XSLin").Value) = False Then
                        dblXSLin = rsDAO_Log.Fields("XSLin").Value
                    Else
                        dblXSLin = ""
                    End If

                    If IsDBNull(rsDAO_Log.Fields("RSLin").Value) = False Then
                        dblRSLin = rsDAO_Log.Fields("RSLin").Value
                    Else
                        dblRSLin = ""
                    End If

                    ' The order is: selection, Index, Date_Time, TAG, Evento, XS, RS,
                    ' CanalCorrente, TempInterna, BrixMel, BrixMassa, BrixEstimado, Pol, Nivel,
                    ' Pureza, XSLin, RSLin. So BrixMel lands in column 9, BrixMassa in 10, Pol in
                    ' 12 and Pureza in 14. Those are the column numbers SubLogAtualizarValorIndex
                    ' selects on.
                    Dim arrData() As String = _
                    {blnSelected, rsDAO_Log.Fields("Index").Value, rsDAO_Log.Fields("Date_Time").Value, strTag, strEvento, rsDAO_Log.Fields("XS").Value, rsDAO_Log.Fields("RS").Value, rsDAO_Log.Fields("CanalCorrente").Value, rsDAO_Log.Fields("TempInterna").Value, dblBrixMel, dblBrixMassa, dblBrixEstimado, dblPol, dblNivel, dblPureza, dblXSLin, dblRSLin}
                    mblnAddingRow = True
                    Me.dgLog.Rows.Add(arrData)
                    mblnAddingRow = False

                    ' Advances to the next record; the loop ends when EOF becomes True after the
                    ' last one.
                    rsDAO_Log.MoveNext()
                Loop

            End If

            ' The grid already holds its own string copies of the values, so the recordset and
            ' database can be closed here.
            rsDAO_Log.Close()
            dbDAO_Log.Close()

            ' cmbLog_Click and both transfer handlers open the file named in this text box, so it
            ' is kept equal to gstrFilePathLOG.
            Me.txtFilePath.Text = gstrFilePathLOG

        End If

    End Sub

    ''' <summary>
    ''' Creates a new .Log file chosen by the user. Any existing file of that name is deleted, a
    ''' fresh database is created, and the current [mnemonic_Log] table is copied into it from the
    ''' working database gdbTrab. The new file then becomes the current log. The grid is cleared,
    ''' not reloaded, so it stays empty until the next reload.
    ''' </summary>
    Private Sub cmdNovo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNovo.Click

        Dim nfile As String
        Dim nfile_copy As String
        Dim pathIn As String = ""
        Dim pathOut As String = ""
        Dim dbDAO_OUT As DAO.Database
        Dim dbDAO_IN As DAO.Database
        Dim strBrixEstimado As String = ""
        Dim strNivel As String = ""
        Dim strXSLin As String = ""
        Dim strRSLin As String = ""
        Dim strCanalCorrente As String = ""
        Dim blnEstruct, blnSolo As Boolean
        Dim lngRecordsIn As Long
        Dim intPos As Integer
        Dim intIndex As Integer
        Dim strTabela As String
        Dim strArridentifier() As String

        blnEstruct = False
        blnSolo = False
        lngRecordsIn = 0
        strTabela = ""

        'SaveDialog 
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim strNewFileName As String = String.Empty

        Dim intIndexEqui As Integer = 0
        Dim strEquidt_Mnemonico As String = ""
        Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

        Try

            ' gstrAppPath is concatenated directly, so it is expected to end with a path
            ' separator.
            SaveFileDialog1.InitialDirectory = gstrAppPath & "Working"
            SaveFileDialog1.Filter = "Files (*.Log)|*.Log"
            SaveFileDialog1.Title = GetStrings(138 + gintLanguage) 'Save a new log file."

            If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                strNewFileName = SaveFileDialog1.FileName

                Dim archive As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strNewFileName)

                ' Deleting first lets the create call start from no file; the dialog's overwrite
                ' prompt is the user's only confirmation.
                If archive.Exists = True Then
                    Kill(archive.FullName)
                End If

                ' The directory with a trailing backslash and the bare file name are passed
                ' separately, along with the ".Log" extension.
                Call ModSub_CriaBancoDeDados(archive.DirectoryName & "\", archive.Name, True, blnSolo, ".Log")

                ' Opened only to serve as the destination of the table copy, and closed right
                ' after it.
                dbDAO_IN = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strNewFileName)

                'Copia tabela de dados
                Call ModSub_CopiaTabela(strEquidt_Mnemonico & "_Log", gdbTrab, dbDAO_IN, archive.DirectoryName & "\", archive.Name, strEquidt_Mnemonico & "_Log")

                dbDAO_IN.Close()
                Me.txtFilePath.Text = strNewFileName
                ' From here on, every handler that reads gstrFilePathLOG works on the new file.
                gstrFilePathLOG = strNewFileName
                ' The grid is emptied without reading the new file, so the copied rows appear only
                ' after a reload.
                dgLog.Rows.Clear()

            End If

        Catch ex As Exception
            ' A failure at any step shows message 139, whether it comes from the delete, the
            ' create, the open or the copy.
            MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Writes every grid row back to the log file, then reloads the grid through SubLogAtualizar.
    ''' </summary>
    Private Sub cmdLogAtualizar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLogAtualizar.Click

        'Update Log with last queries 
        Call SubLogAtualizar()

    End Sub

    'to be called when column edited by user
    Public Sub SubLogAtualizarValorIndex(ByVal pintIndexRow As Integer, ByVal pintIndexCol As Integer)

        ' Writes one edited cell back to the record whose Index equals the row's colIndex value.
        ' The column number picks the field: 3 is TAG, 4 is Evento, 9 BrixMel, 10 BrixMassa, 12
        ' Pol and 14 Pureza. Numeric values are rounded to three places. Other column numbers
        ' still open, edit and update the record without changing a field. The grid handler in
        ' this form calls it for columns 7 to 10.
        Dim intIndexEqui As Integer = 0
        Dim strEquidt_Mnemonico As String = ""
        Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

        Dim lngRecordsIn As Long = 0
        Dim intIndex As Integer = 0
        Dim strTag As String = ""
        Dim strEvento As String = ""
        Dim dblBrixMel As Double = 0.0
        Dim dblBrixMassa As Double = 0.0
        Dim dblBrixEstimado As Double = 0.0
        Dim dblPol As Double = 0.0
        Dim dblPureza As Double = 0.0
        Dim dblNivel As Double = 0.0
        Dim dblXSLin As Double = 0.0
        Dim dblRSLin As Double = 0.0
        Dim strSQL As String = ""
        Dim dbDAO_IN As DAO.Database
        Dim rsDAO_IN As DAO.Recordset
        Dim rsSelectFields As DAO.Fields

        'Fill up fields collection with available data in current datalog 

        If gstrFilePathLOG.Length > 0 Then

            dbDAO_IN = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            ' The record is found by the Index value shown in the row, not by the row's position
            ' in the grid.
            intIndex = dgLog.Rows(pintIndexRow).Cells("colIndex").Value
            ' Index is numeric, so it is placed in the WHERE clause without quotes, e.g. "...
            ' WHERE [Index] = 5".
            strSQL = "SELECT * FROM [" + strEquidt_Mnemonico + "_Log] WHERE [Index] = " & intIndex & " " & " ; "
            rsDAO_IN = dbDAO_IN.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            ' When no record has that Index, nothing is written and both objects are simply
            ' closed.
            If rsDAO_IN.EOF = False Then
                rsDAO_IN.Edit()

                ' The case values are grid column positions, as laid out by the array in
                ' Sub_ShowDataGridLog. Cases 1 and 2 only read into locals, and 5 to 8 do nothing.
                Select Case pintIndexCol
                    Case 1
                        intIndex = dgLog.Rows(pintIndexRow).Cells(1).Value
                    Case 2
                        strEvento = dgLog.Rows(pintIndexRow).Cells(2).Value
                    Case 3
                        strTag = dgLog.Rows(pintIndexRow).Cells(3).Value
                        rsDAO_IN.Fields("TAG").Value = strTag
                    Case 4
                        strEvento = dgLog.Rows(pintIndexRow).Cells(4).Value
                        rsDAO_IN.Fields("Evento").Value = strEvento
                    Case 5

                    Case 6

                    Case 7

                    Case 8

                    Case 9
                        ' IIf evaluates both branches. A non-numeric cell, such as an empty one,
                        ' becomes 0. Math.Round to three places turns 12.34567 into 12.346 and
                        ' rounds exact midpoints to even.
                        dblBrixMel = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(9).Value), dgLog.Rows(pintIndexRow).Cells(9).Value, 0)
                        rsDAO_IN.Fields("BrixMel").Value = System.Math.Round(dblBrixMel, 3)
                    Case 10
                        dblBrixMassa = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(10).Value), dgLog.Rows(pintIndexRow).Cells(10).Value, 0)
                        rsDAO_IN.Fields("BrixMassa").Value = System.Math.Round(dblBrixMassa, 3)
                    Case 12
                        dblPol = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(12).Value), dgLog.Rows(pintIndexRow).Cells(12).Value, 0)
                        rsDAO_IN.Fields("Pol").Value = System.Math.Round(dblPol, 3)
                    Case 14
                        dblPureza = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(14).Value), dgLog.Rows(pintIndexRow).Cells(14).Value, 0)
                        rsDAO_IN.Fields("Pureza").Value = System.Math.Round(dblPureza, 3)

                End Select

                ' Update commits the Edit even when the selected case assigned no field.
                rsDAO_IN.Update()

            End If

            ' The file is opened and closed once per call, so each cell edit costs one full open
            ' and close.
            rsDAO_IN.Close()
            dbDAO_IN.Close()

        End If

    End Sub

    ''' <summary>
    ''' Overwrites, for every grid row, the log record with the same Index. It writes Selecionado,
    ''' TAG, Evento and nine numeric fields, with non-numeric cells as 0 and values rounded to three
    ''' places. It then reloads the grid. XS, RS, CanalCorrente, TempInterna and Date_Time are never
    ''' written. Rows whose Index has no record are skipped, and nothing happens without a log path.
    ''' </summary>
    Public Sub SubLogAtualizar()

        Dim intIndexEqui As Integer = 0
        Dim strEquidt_Mnemonico As String = ""
        Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

        Dim lngRecordsIn As Long = 0
        Dim intIndex As Integer = 0
        Dim strTag As String = ""
        Dim strEvento As String = ""
        Dim dblBrixMel As Double = 0.0
        Dim dblBrixMassa As Double = 0.0
        Dim dblBrixEstimado As Double = 0.0
        Dim dblPol As Double = 0.0
        Dim dblPureza As Double = 0.0
        Dim dblNivel As Double = 0.0
        Dim dblXSLin As Double = 0.0
        Dim dblRSLin As Double = 0.0
        Dim strSQL As String = ""
        Dim dbDAO_IN As DAO.Database
        Dim rsDAO_IN As DAO.Recordset
        Dim rsSelectFields As DAO.Fields

        Dim blnSelected As Boolean
        Dim i As Integer = 0

        'Fill up fields collection with available data in current datalog 

        If gstrFilePathLOG.Length > 0 Then

            dbDAO_IN = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            With dgLog

                ' Grid rows are walked by position; each row's own colIndex value, not i, selects
                ' the record.
                For i = 0 To .Rows.Count - 1

                    'Read column values
                    blnSelected = .Rows(i).Cells("ColSelect").Value
                    intIndex = .Rows(i).Cells("colIndex").Value
                    strTag = .Rows(i).Cells("colDataHora").Value
                    strTag = .Rows(i).Cells("colTag").Value
                    strEvento = .Rows(i).Cells("colEvento").Value
                    ' Each numeric column goes through the same IsNumeric check: "" or text
                    ' becomes 0, and a numeric string is converted to Double.
                    dblBrixMel = IIf(IsNumeric(.Rows(i).Cells("colBrixMel").Value), .Rows(i).Cells("colBrixMel").Value, 0)
                    dblBrixMassa = IIf(IsNumeric(.Rows(i).Cells("colBrixMassa").Value), .Rows(i).Cells("colBrixMassa").Value, 0)
                    dblBrixEstimado = IIf(IsNumeric(.Rows(i).Cells("ColBrixEstimado").Value), .Rows(i).Cells("ColBrixEstimado").Value, 0)
                    dblPol = IIf(IsNumeric(.Rows(i).Cells("colPol").Value), .Rows(i).Cells("colPol").Value, 0)
                    dblNivel = IIf(IsNumeric(.Rows(i).Cells("ColNivel").Value), .Rows(i).Cells("ColNivel").Value, 0)
                    dblPureza = IIf(IsNumeric(.Rows(i).Cells("colPureza").Value), .Rows(i).Cells("colPureza").Value, 0)
                    dblXSLin = IIf(IsNumeric(.Rows(i).Cells("ColXSlin").Value), .Rows(i).Cells("ColXSlin").Value, 0)
                    dblRSLin = IIf(IsNumeric(.Rows(i).Cells("ColRSLin").Value), .Rows(i).Cells("ColRSLin").Value, 0)

                    ' One query per grid row, so N rows open and close N recordsets on the same
                    ' database.
                    strSQL = "SELECT * FROM [" + strEquidt_Mnemonico + "_Log] WHERE [Index] = " & intIndex & " " & " ; "
                    rsDAO_IN = dbDAO_IN.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                    If rsDAO_IN.EOF = False Then
                        rsDAO_IN.Edit()
                        ' The selection cell may hold the text "True" or "False" loaded by
                        ' Sub_ShowDataGridLog; VB's conversion to Boolean accepts both.
                        rsDAO_IN.Fields("Selecionado").Value = blnSelected
                        rsDAO_IN.Fields("TAG").Value = strTag
                        rsDAO_IN.Fields("Evento").Value = strEvento
                        rsDAO_IN.Fields("BrixMel").Value = System.Math.Round(dblBrixMel, 3)
                        rsDAO_IN.Fields("BrixMassa").Value = System.Math.Round(dblBrixMassa, 3)
                        rsDAO_IN.Fields("BrixEstimado").Value = System.Math.Round(dblBrixEstimado, 3)
                        rsDAO_IN.Fields("Pol").Value = System.Math.Round(dblPol, 3)
                        rsDAO_IN.Fields("Nivel").Value = System.Math.Round(dblNivel, 3)
                        rsDAO_IN.Fields("Pureza").Value = System.Math.Round(dblPureza, 3)
                        ' DAO matches field names without regard to case, so "XSlin" addresses the
                        ' XSLin column.
                        rsDAO_IN.Fields("XSlin").Value = System.Math.Round(dblXSLin, 3)
                        rsDAO_IN.Fields("RSLin").Value = System.Math.Round(dblRSLin, 3)
                        rsDAO_IN.Update()
                    End If

                    ' Each row's recordset is released before the next row opens another.
                    rsDAO_IN.Close()

                Next

            End With

            dbDAO_IN.Close()

            ' The reload shows the values as stored, e.g. 1.23456 typed into a cell comes back as
            ' 1.235.
            Call Sub_ShowDataGridLog()
        End If


    End Sub

    Private Sub dgLog_CellMouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgLog.CellMouseUp

    End Sub

    ''' <summary>
    ''' Reacts to user edits. It skips header events (row -1), the selection column 0, and every
    ''' event raised while Sub_ShowDataGridLog adds rows. Column 1 is left alone. Columns 7 to 10
    ''' are checked as numbers in the range -30000 to 30000 and saved through
    ''' SubLogAtualizarValorIndex. Any other column falls through with no action.
    ''' </summary>
    Private Sub dgLog_CellValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellValueChanged


        ' All three conditions must hold; column 0 is excluded by the "> 0" test.
        If eventArgs.RowIndex > -1 And eventArgs.ColumnIndex > 0 And Not mblnAddingRow Then
            'row and colum indexes are zero-based

            Select Case eventArgs.ColumnIndex
                ' Index edits are neither validated nor written to the file.
                Case 1 'index
                    'Not allow to change value on index column
                    'Though it may be risky change the index value directly on datagrid field, it's not safe to allow that
                    'the replacement of the existing value by any other available value, with no specific mechanism

                Case 7 To 10

                    'Prevent to crash, and force to assume value zero
                    dgLog.Refresh()
                    'Force validation in case of empty value entered by the user
                    If IsNumeric(dgLog.Rows(eventArgs.RowIndex).Cells(eventArgs.ColumnIndex).Value) = False Then
                        ' Non-numeric input, such as an empty cell or text, is reported before the
                        ' value is replaced.
                        MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical) 'ERRO: Valor inválido
                        ' Setting the cell raises this handler again. That nested call sees the
                        ' numeric 0, passes both checks and saves 0 to the file before this call
                        ' exits. Typing "abc" in column 9 therefore stores BrixMel = 0.
                        dgLog.Rows(eventArgs.RowIndex).Cells(eventArgs.ColumnIndex).Value = 0
                        dgLog.Rows(eventArgs.RowIndex).Cells(eventArgs.ColumnIndex).Selected = True
                        Exit Sub
                    End If

                    ' The value is held as Single, about seven significant digits, so 1234.5678
                    ' becomes 1234.568. Typed input arrives as text, which never equals the
                    ' Single. The converted value is then written back and raises this handler
                    ' once more, where it now matches, so that nested call only repeats the
                    ' database write.
                    Dim dblCellValue As Single
                    Dim dblMinValue As Single = 0
                    Dim dblMaxValue As Single = 0

                    'Get new value entered by user
                    dblCellValue = dgLog.Rows(eventArgs.RowIndex).Cells(eventArgs.ColumnIndex).Value

                    'Define min and max values for bourne check
                    dblMinValue = -30000
                    ' Both bounds are inclusive: 30000 is accepted, 30000.5 is rejected.
                    dblMaxValue = 30000

                    'validation
                    If (dblCellValue > dblMaxValue) Or (dblCellValue < dblMinValue) Then

                        ' The row's Index value is appended to the message, e.g. "...7" for the
                        ' record with Index 7.
                        MsgBox(GetStrings(526 + gintLanguage) & dgLog.Rows(eventArgs.RowIndex).Cells("colIndex").Value, MsgBoxStyle.Critical)
                        ' As with invalid text, this write re-enters the handler, which then saves
                        ' 0 to the file.
                        dgLog.Rows(eventArgs.RowIndex).Cells(eventArgs.ColumnIndex).Value = 0
                        Exit Sub

                    End If

                    'update cell
                    ' Mono raises CellValueChanged for every write, equal or not: write back only a changed value.
                    If Not Object.Equals(dgLog.Rows(eventArgs.RowIndex).Cells(eventArgs.ColumnIndex).Value, dblCellValue) Then dgLog.Rows(eventArgs.RowIndex).Cells(eventArgs.ColumnIndex).Value = dblCellValue


                    'update database
                    Call SubLogAtualizarValorIndex(eventArgs.RowIndex, eventArgs.ColumnIndex)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Exports the whole [mnemonic_Log] table to a new .xls workbook or an HTML file through a Jet
    ''' SELECT INTO. The table must exist in the current log file; it is found by a case-insensitive
    ''' search of the table definitions. Any failure closes the database if it is open and shows a
    ''' message chosen by the file type picked in the dialog.
    ''' </summary>
    Private Sub cmdExportar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportar.Click

        Dim dbDAO As DAO.Database
        Dim strInputFile As String
        Dim strOutputFile As String
        Dim strShortPathInputFile As String
        Dim strShortPathOutputFile As String
        Dim strArrOUT() As String
        Dim strNewFileName As String
        Dim blnSolo As Boolean
        Dim intPos As Integer

        'SaveDialog 
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim strFilePathName As String = ""
        Dim strFilePath As String

        Try

            If gstrFilePathLOG.Length > 0 Then
                SaveFileDialog1.InitialDirectory = gstrAppPath & "Working"
                ' FilterIndex is 1-based: 1 selects the Excel entry, 2 the HTML entry. Both the
                ' SQL and the error message are chosen from it.
                SaveFileDialog1.Filter = "MS Excel(*.xls)|*.xls|(*.HTML)|*.HTML"
                SaveFileDialog1.Title = GetStrings(527 + gintLanguage) 'Exportar para a dados para planilha.
                If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    strNewFileName = SaveFileDialog1.FileName

                    If gstrFilePathLOG.Length > 0 Then


                        dbDAO = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrFilePathLOG.Trim)

                        strInputFile = strNewFileName
                        ' Dir returns the bare file name only when the file exists. So when
                        ' C:\W\a.xls exists, both sides read "a.xls" and it is deleted, and the
                        ' SELECT INTO below always writes a new file.
                        strShortPathInputFile = Dir(strInputFile)
                        strArrOUT = strNewFileName.Split("\")
                        intPos = strArrOUT.GetUpperBound(0)
                        strShortPathOutputFile = strArrOUT(intPos)

                        If StrComp(strShortPathInputFile, strShortPathOutputFile, CompareMethod.Text) = 0 Then
                            Kill(strInputFile)
                        End If

                        Dim strSQL As String = ""
                        Dim intIndex As Integer = 0
                        Dim intIndexEqui As Integer = 0
                        Dim strEquidt_Mnemonico As String = ""
                        Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

                        'Search for table name, based on version number
                        Dim strTableName As String = ""
                        Dim i As Object
                        i = dbDAO.TableDefs.Count

                        ' The comparison ignores case, and the name is taken as stored in the file
                        ' so the SQL uses its exact spelling.
                        For intIndex = 0 To dbDAO.TableDefs.Count - 1
                            If StrComp(dbDAO.TableDefs(intIndex).Name, strEquidt_Mnemonico & "_Log", CompareMethod.Text) = 0 Then
                                strTableName = dbDAO.TableDefs(intIndex).Name
                                Exit For
                            End If
                        Next

                        ' With no matching table, message 269 is shown and the database closed
                        ' before leaving.
                        If strTableName.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information) 'Database does not have a table with Datalog!
                            dbDAO.Close()
                            Exit Sub
                        End If

                        ' FileInfo splits the chosen name into directory and file name, which the
                        ' HTML export needs separately.
                        Dim FileOutput As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strInputFile)

                        Dim filPath As String = FileOutput.DirectoryName 'Get Path in variable
                        Dim filName As String = FileOutput.Name          'Get file name in variable
                        Dim filExt As String = FileOutput.Extension      'Get ext in variable

                        Select Case SaveFileDialog1.FilterIndex 'to be compatible with older versions of windows (2000) 
                            Case 1
                                ' For Excel the workbook path is the external database and Sheet1
                                ' is the sheet the data is written into.
                                strSQL = "SELECT * INTO [Excel 8.0;Database=" & strInputFile & "].[Sheet1] FROM [" & strTableName & "] ;"
                            Case 2
                                ' For HTML the external database is the folder, and the file name
                                ' stands in the table position.
                                strSQL = "SELECT * INTO [HTML Export;Database=" & filPath & "]." & filName & " FROM [" & strTableName & "] ;"
                        End Select
                        dbDAO.Execute(strSQL)
                        MsgBox(GetStrings(118 + gintLanguage), MsgBoxStyle.Information) 'Finished CopyTable

                        dbDAO.Close()

                    End If

                End If

            End If

        Catch ex As Exception
            ' The database is closed only if it was opened before the failure.
            If dbDAO IsNot Nothing Then dbDAO.Close()
            Select Case SaveFileDialog1.FilterIndex
                Case 1
                    MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)
                Case 2
                    MsgBox(GetStrings(528 + gintLanguage), MsgBoxStyle.Information)
            End Select

        End Try


    End Sub

    ''' <summary>
    ''' Opens a .log file chosen by the user and brings its [mnemonic_Log] table up to the current
    ''' field set. Any of six fields it lacks is added, and every existing row gets that field's
    ''' default. Only then does the file become the current log and the grid reload. Any exception
    ''' closes the database if it is still open and shows message 269.
    ''' </summary>
    Private Sub cmdExistente_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExistente.Click

        'Show datalog file to user
        Dim strPathBD As String
        Dim dbDAO As Object
        Dim rsDAO As DAO.Recordset
        Dim rsSelectFields As DAO.Fields
        Dim FieldDAO As DAO.Field, NewField As DAO.Field

        Dim intIndex As Integer = 0

        Dim strSQL As String
        Dim blnBrixExist As Boolean
        Dim blnPolExist As Boolean
        Dim blnNivelExist As Boolean
        Dim blnXSLinExist As Boolean
        Dim blnRSLinExist As Boolean
        Dim blnCanalCorrenteExist As Boolean

        Dim csFile As String
        Dim strTableName As String
        Dim strFilename As String

        Dim openFileChoose As New System.Windows.Forms.OpenFileDialog()

        'correção da leitura de arquivos .LOG
        Try

            openFileChoose.InitialDirectory = gstrAppPath & "Working"
            openFileChoose.Filter = "Files (*.log)|*.log"
            openFileChoose.FilterIndex = 2
            openFileChoose.RestoreDirectory = True
            openFileChoose.Title = GetStrings(529 + gintLanguage) 'Abrir log existente

            If openFileChoose.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                Dim strFilePath As String
                strFilePath = openFileChoose.FileName

                strPathBD = strFilePath

                dbDAO = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strPathBD)

                strFilename = ""

                Dim intIndexEqui As Integer = 0
                Dim strEquidt_Mnemonico As String = ""
                Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

                ' The explicit table check runs only for equipment IDs 19 and 34; for other IDs no
                ' check is made here.
                Select Case intIndexEqui

                    Case 19, 34

                        'Search for table name, based on version number
                        strTableName = "" 'check if table found
                        ' A case-insensitive scan over all table definitions, stopping at the
                        ' first match.
                        For intIndex = 0 To dbDAO.TableDefs.Count - 1
                            If StrComp(dbDAO.TableDefs(intIndex).Name, strEquidt_Mnemonico & "_Log", CompareMethod.Text) = 0 Then
                                strTableName = dbDAO.TableDefs(intIndex).Name
                                Exit For
                            End If
                        Next

                        ' With no matching table the file is closed and left unused;
                        ' gstrFilePathLOG keeps its previous value.
                        If strTableName.Length = 0 Then
                            'To be used in the future for queries
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information) 'Database does not have a table with Datalog!
                            dbDAO.Close()
                            Exit Sub
                        End If

                End Select


                Dim blnFlagAnyFieldIsMissing As Boolean = False
                ' Declared 0 to 6; slot 0 is not used, so slots 1 to 6 line up with the loop
                ' counter.
                Dim blnAdded(6) As Boolean


                ' Each pass picks one field's name, type code and default, then checks and adds
                ' that field if it is missing.
                For intIndex = 1 To 6

                    Dim strField As String = ""
                    Dim intFieldType As Integer = 0
                    Dim objDefaultValue As Object

                    '08/03/2013 - Added table as argument
                    Select Case intIndex
                        Case 1
                            strField = "Selecionado"
                            intFieldType = 1
                            objDefaultValue = True
                        Case 2
                            strField = "BrixEstimado"
                            intFieldType = 7
                            objDefaultValue = 0
                        Case 3
                            strField = "Nivel"
                            intFieldType = 7
                            objDefaultValue = 0
                        Case 4
                            strField = "XSLin"
                            intFieldType = 7
                            objDefaultValue = 0
                        Case 5
                            strField = "RSLin"
                            intFieldType = 7
                            objDefaultValue = 0
                        Case 6
                            strField = "CanalCorrente"
                            intFieldType = 7
                            objDefaultValue = 0
                    End Select

                    ' Each missing field is added on the pass that finds it and noted in blnAdded.
                    blnAdded(intIndex) = (MOD_FunBool_CampoExistente(dbDAO, strEquidt_Mnemonico & "_Log", strField) = False)
                    If blnAdded(intIndex) Then Call Mod_SubAdicionaCampo(dbDAO, strEquidt_Mnemonico & "_Log", strField, intFieldType, DataTypeEnum.dbByte, False, False, False)
                    blnFlagAnyFieldIsMissing = blnFlagAnyFieldIsMissing Or blnAdded(intIndex)

                Next

                ' Rows are walked only when at least one field was added. E.g. an older file
                ' lacking Nivel and RSLin gets Nivel = 0 and RSLin = 0 on every row, and the other
                ' fields keep their data.
                If blnFlagAnyFieldIsMissing Then

                    'Fill up fields collection with available data in current datalog 
                    strSQL = "SELECT * FROM " & strEquidt_Mnemonico & "_Log" & " " & " ORDER BY [Index] ASC " & " ; "
                    ' Unlike the other queries, the table name is not bracketed here.
                    rsDAO = dbDAO.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                    If rsDAO.EOF = False Then 'Não está vazio Then

                        'Fill up fields collection with available data in current datalog 
                        With rsDAO
                            ' Every row gets the defaults of the fields just added; fields that
                            ' already existed keep their data.
                            Do Until .EOF
                                .Edit()
                                If blnAdded(1) Then .Fields.Item("Selecionado").Value = True
                                If blnAdded(2) Then .Fields.Item("BrixEstimado").Value = 0
                                If blnAdded(3) Then .Fields.Item("Nivel").Value = 0
                                If blnAdded(4) Then .Fields.Item("XSLin").Value = 0
                                If blnAdded(5) Then .Fields.Item("RSLin").Value = 0
                                If blnAdded(6) Then .Fields.Item("CanalCorrente").Value = 0
                                .Update()
                                .MoveNext()
                            Loop

                        End With
                    End If
                    ' Closed whether or not the table had rows, since the recordset was opened in
                    ' both cases.
                    rsDAO.Close()

                End If 'blnFlagAnyFieldIsMissing
                dbDAO.Close()
                ' Clearing the reference keeps the Catch below from closing it a second time if
                ' the reload fails.
                dbDAO = Nothing

                ' The file becomes the current log only after its table has been checked and
                ' upgraded.
                gstrFilePathLOG = strFilePath

                ' Reloads the grid from the newly chosen file.
                Call Sub_ShowDataGridLog()

            End If 'If openFileChoose.ShowDialog() = Windows.Forms.DialogResult.OK Then  

        Catch ex As Exception
            If dbDAO IsNot Nothing Then dbDAO.Close()
            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information) 'Database does not have a table with Datalog!
        End Try


    End Sub

    ''' <summary>
    ''' Appends one record of current instrument readings to the log. It runs only when a log is
    ''' chosen and gintOnLineStatus is nonzero. Six values are read by mnemonic code from the
    ''' working database's [mnemonic_Modbus] table. The new record's Index is one more than the
    ''' highest existing Index, or 0 for an empty table, and its TAG is "P" plus that Index. The
    ''' grid is then reloaded.
    ''' </summary>
    Private Sub cmbLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLog.Click

        Dim intIndex As Integer = 0
        Dim strSQL As String = ""
        Dim strCode As String = ""
        Dim strDesc As String = ""

        Dim intIndexEqui As Integer = 0
        Dim strEquidt_Mnemonico As String = ""
        Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

        If gstrFilePathLOG.Length > 0 And gintOnLineStatus <> 0 Then

            'Only logs while on line

            Dim dbUserData As DAO.Database
            Dim rsUserData As DAO.Recordset

            ' The log file is opened from the text box, which Sub_ShowDataGridLog and
            ' cmdNovo_Click set to gstrFilePathLOG.
            dbUserData = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Me.txtFilePath.Text)

            ' These Doubles start at 0, so a code with no row in the Modbus table is logged as 0.
            Dim dblXs, dblRS As Double
            Dim dblCanalCorrente, dblCanalCorrenteDummy As Double
            Dim dblTempInterna As Double
            Dim dblBrixMel As Double = 0
            Dim dblBrixEstimado As Double = 0
            Dim dblPol As Double = 0
            Dim dblPureza As Double = 0
            Dim dblNivel As Double = 0
            Dim dblXSLin As Double = 0
            Dim dblRSLin As Double = 0


            ' Each pass maps one mnemonic code to one local value; the order of the cases sets
            ' which variable is filled.
            For intIndex = 0 To 5

                Select Case intIndex
                    Case 0
                        strCode = "CXSV" 'Xs actual constant from WBT306
                        strDesc = "XS"
                    Case 1
                        strCode = "CRSV" 'Rs actual constant from WBT306
                        strDesc = "RS"
                    Case 2
                        strCode = "CCOR"
                        strDesc = "CanalCorrente"
                    Case 3
                        strCode = "TEMPI" 'Internal temperature
                        strDesc = "TempInterna"
                    Case 4
                        strCode = "CXSL" 'lin xs constant from WBT306
                        strDesc = "XSLin"
                    Case 5
                        strCode = "CRSL" 'lin rs constant from WBT306
                        strDesc = "RSLin"
                End Select

                ' This query runs against the working database gdbTrab, not the log file; the code
                ' is compared as a quoted string.
                strSQL = "SELECT * FROM [" + strEquidt_Mnemonico + "_Modbus] WHERE Mnemonico =  '" + strCode + "' " & " ; "
                rsUserData = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                Dim dblDivisor As Double = 0
                If rsUserData.EOF = False Then
                    ' Only the Valor field is read; the inner Select stores it in the variable for
                    ' this pass.
                    dblDivisor = rsUserData.Fields("Valor").Value
                    Select Case intIndex
                        Case 0
                            dblXs = dblDivisor
                        Case 1
                            dblRS = dblDivisor
                        Case 2
                            dblCanalCorrente = dblDivisor
                        Case 3
                            dblTempInterna = dblDivisor
                        Case 4
                            dblXSLin = dblDivisor
                        Case 5
                            dblRSLin = dblDivisor
                    End Select

                End If

                rsUserData.Close()

            Next intIndex

            Dim intMaxRowIndex As Integer = 0

            ' Descending order puts the record with the highest Index first.
            strSQL = "SELECT * FROM [" + strEquidt_Mnemonico + "_Log]" & " ORDER BY [Index] DESC " & " ; "
            rsUserData = dbUserData.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If rsUserData.EOF = False Then 'Not empty

                rsUserData.MoveFirst()
                ' E.g. a highest Index of 12 gives the new record Index 13 and TAG "P13".
                intMaxRowIndex = rsUserData.Fields("Index").Value + 1

                ' Fields not assigned below, such as Evento and the Brix values, keep the table's
                ' defaults; Sub_ShowDataGridLog shows nulls as empty cells.
                rsUserData.AddNew()

                'Fill up fields collection with available data in current datalog 

                rsUserData.Fields("Selecionado").Value = True
                rsUserData.Fields("Index").Value = intMaxRowIndex
                rsUserData.Fields("Date_Time").Value = Date.Now
                ' The time is stored twice: as a date value and as text in the current culture's
                ' format.
                rsUserData.Fields("date_Time_Text").Value = Date.Now.ToString
                rsUserData.Fields("TAG").Value = "P" & intMaxRowIndex
                rsUserData.Fields("XS").Value = dblXs
                rsUserData.Fields("RS").Value = dblRS
                rsUserData.Fields("XSLin").Value = dblXSLin
                rsUserData.Fields("RSLin").Value = dblRSLin
                rsUserData.Fields("CanalCorrente").Value = dblCanalCorrente
                rsUserData.Fields("TempInterna").Value = dblTempInterna

                rsUserData.Update()

            Else

                'Insert first record 
                intMaxRowIndex = 0


                ' The first record gets Index 0 and TAG "P0"; otherwise the fields are filled
                ' exactly as in the branch above.
                rsUserData.AddNew()

                'Fill up fields collection with available data in current datalog 
                rsUserData.Fields("Selecionado").Value = True
                rsUserData.Fields("Index").Value = intMaxRowIndex
                rsUserData.Fields("Date_Time").Value = Date.Now
                rsUserData.Fields("date_Time_Text").Value = Date.Now.ToString
                rsUserData.Fields("TAG").Value = "P" & intMaxRowIndex
                rsUserData.Fields("XS").Value = dblXs
                rsUserData.Fields("RS").Value = dblRS
                rsUserData.Fields("XSLin").Value = dblXSLin
                rsUserData.Fields("RSLin").Value = dblRSLin
                rsUserData.Fields("CanalCorrente").Value = dblCanalCorrente
                rsUserData.Fields("TempInterna").Value = dblTempInterna

                rsUserData.Update()

            End If

            ' Both the recordset and the log database are closed before the reload reopens the
            ' file.
            rsUserData.Close()
            dbUserData.Close()


            ' The reload makes the new record appear as the last grid row.
            Call Sub_ShowDataGridLog()


        End If


    End Sub

    ''' <summary>
    ''' The chart form is opened only when a log file is chosen.
    ''' </summary>
    Private Sub cmdGraficoRSxT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGraficoRSxT.Click

        If gstrFilePathLOG.Length > 0 Then
            frmWBT306_Chart_Log.Show()
        End If

    End Sub
    Private Sub cmdGraficoXSxT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub

    ''' <summary>
    ''' As with the RS chart, the Brix chart opens only when a log file is chosen.
    ''' </summary>
    Private Sub cmdGraficoBrixXS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGraficoBrixXS.Click

        If gstrFilePathLOG.Length > 0 Then
            frmWBT306_GrafBRIX.Show()
        End If

    End Sub

    Private Sub dgLog_CellContentClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellContentClick

    End Sub


    ''' <summary>
    ''' Shows or hides the context menu's delete item according to pblnControl.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuApagaReg(ByVal pblnControl As Boolean)

        Dim intIndexEqui As Integer = 0

        Me.MnuWBT306_DataLog.Items("MnuApagarReg").Visible = pblnControl

    End Sub

    ''' <summary>
    ''' Deletes the record whose Index equals the current cell's row position, after a yes/no
    ''' prompt. Every higher Index is then shifted down by one and the grid reloaded. E.g. with
    ''' Indexes 0 to 4 and row 2 current, Index 2 is deleted and Indexes 3 and 4 become 2 and 3.
    ''' This matches the intended record when Index values run 0, 1, 2... in grid order, as
    ''' cmbLog_Click creates them.
    ''' </summary>
    Private Sub MnuApagarReg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuApagarReg.Click

        Dim intRow As Integer
        Dim intColumn As Integer

        ' CurrentCellAddress gives the current cell's column in X and its row in Y; only the row
        ' is used.
        intRow = Me.dgLog.CurrentCellAddress.Y
        intColumn = Me.dgLog.CurrentCellAddress.X

        Dim intIndexEqui As Integer = 0
        Dim strEquidt_Mnemonico As String = ""
        Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

        ' Only "No" cancels; "Yes" goes ahead with the delete.
        If MsgBox("você tem certeza que quer apagar o registro nº " & intRow, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        If gstrFilePathLOG.Length > 0 Then

            ' The grid is cleared before the file changes and refilled by the reload at the end.
            dgLog.Rows.Clear()

            Dim dbUserData As DAO.Database
            dbUserData = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            dbUserData.Execute("DELETE * FROM " + strEquidt_Mnemonico + "_Log WHERE [Index] = " & intRow & "; ")

            ' Shifting keeps Index values contiguous. cmbLog_Click's highest-plus-one numbering
            ' and the transfer handlers' Index + 1 point numbers depend on that.
            dbUserData.Execute("UPDATE " + strEquidt_Mnemonico + "_Log SET [Index] = [Index] - 1 WHERE [Index] > " & intRow & "; ")

            dbUserData.Close()

            Call Sub_ShowDataGridLog()

        End If

    End Sub

    Private Sub dgLog_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseMove

    End Sub

    ''' <summary>
    ''' A right-click shows the delete item and attaches the context menu to the grid.
    ''' </summary>
    Private Sub dgLog_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseClick

        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then

            Call Sub_HabilitaDesabilitaMenuApagaReg(True)

            Me.dgLog.ContextMenuStrip = Me.MnuWBT306_DataLog

        End If

    End Sub

    ''' <summary>
    ''' After confirmation, sends each selected log row to an XS linearization point numbered Index
    ''' + 1. The XS value goes to the LINIXS name and BrixMassa to the LINOXS name, both through
    ''' MDBFunInt_UpdateConfigWBT306. Then every point 1 to 50 not sent is zeroed, and the config
    ''' form's grid refreshes if that form is open. The result codes are not acted on.
    ''' </summary>
    Private Sub cmbTransfLinXS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTransfLinXS.Click

        Try

            Dim strIndexName As String = ""
            Dim strRegIndexName As String = ""
            Dim strIndexDesc As String = ""
            Dim strIndexDesc_Dec As String = ""
            Dim intIndexTo As Integer = 0
            Dim intIndexFrom As Integer = 0
            Dim lstIndexSent As New List(Of Integer)

            Dim intIndexEqui As Integer = 0
            Dim strEquidt_Mnemonico As String = ""
            Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de linearização. " & _
                      "Os dados de linearização XS existentes serão substituídos. " & _
                      "Deseja continuar?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            Dim dbDAO_IN As DAO.Database
            Dim rsDAO_DATALOG As DAO.Recordset

            ' The log is read from the file named in the text box.
            dbDAO_IN = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Me.txtFilePath.Text)

            ' Selecionado = -1 selects rows whose Boolean field is True, since True is stored as
            ' -1.
            Dim strSQL As String = "SELECT * FROM [" + strEquidt_Mnemonico + "_Log] WHERE Selecionado = -1" & " ORDER BY [Index] ASC " & " ; "
            rsDAO_DATALOG = dbDAO_IN.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If rsDAO_DATALOG.EOF = False Then

                Do Until rsDAO_DATALOG.EOF
                    'Get data variables (row)

                    'get index from datalog
                    intIndexTo = rsDAO_DATALOG.Fields("Index").Value + 1
                    ' Remembers each point number sent, so the zeroing loop below skips it.
                    lstIndexSent.Add(intIndexTo)
                    ' Point numbers below 10 are zero-padded to two digits: Index 0 gives point 1
                    ' and "LINIXS01", Index 11 gives "LINIXS12".
                    If intIndexTo < 10 Then
                        strIndexName = "LINIXS0" & intIndexTo     'to be updated on WBT306 and Archive
                    Else
                        strIndexName = "LINIXS" & intIndexTo     'to be updated on WBT306 and Archive
                    End If
                    Dim sinValor As Single = 0
                    'get field value
                    If IsDBNull(rsDAO_DATALOG.Fields("XS").Value) Then
                        sinValor = 0
                    Else
                        ' A null XS is sent as 0; otherwise the value is converted to Single
                        ' before the write.
                        sinValor = rsDAO_DATALOG.Fields("XS").Value
                    End If
                    'write values to wbt306
                    If MDBFunInt_UpdateConfigWBT306(strIndexName, sinValor) > 0 Then

                    Else

                    End If

                    'write values to archive (now to wbt306)

                    If intIndexTo < 10 Then
                        ' The output point uses the same number and padding as the input point.
                        strIndexName = "LINOXS0" & intIndexTo 'to be used as archive
                    Else
                        strIndexName = "LINOXS" & intIndexTo  'to be used as archive
                    End If

                    ' The output value is BrixMassa, with a null sent as 0.
                    If IsDBNull(rsDAO_DATALOG.Fields("BrixMassa").Value) Then
                        sinValor = 0
                    Else
                        sinValor = rsDAO_DATALOG.Fields("BrixMassa").Value 'use brix massa
                    End If
                    'write values to wbt306
                    If MDBFunInt_UpdateConfigWBT306(strIndexName, sinValor) > 0 Then

                    Else

                    End If

                    rsDAO_DATALOG.MoveNext()
                Loop
            End If

            ' Closed after the loop, including when no row is selected.
            rsDAO_DATALOG.Close()
            dbDAO_IN.Close()

            'index input array to zero. fill all indexes, up to the last one, with zeros 
            Dim intRowIndex As Integer
            ' Every point no record was sent to is zeroed. If the selected rows have Index 0 and
            ' 3, points 1 and 4 come from the log and 2, 3 and 5 to 50 are zeroed. With no
            ' selected rows all 50 input and output points are zeroed.
            For intRowIndex = 1 To 50
                If lstIndexSent.Contains(intRowIndex) Then Continue For
                If intRowIndex < 10 Then
                    strIndexName = "LINIXS0" & intRowIndex     'to be updated on WBT306
                Else
                    strIndexName = "LINIXS" & intRowIndex     'to be updated on WBT306
                End If

                ' Input and output names of an unsent point are both written with 0.
                If MDBFunInt_UpdateConfigWBT306(strIndexName, 0) > 0 Then

                Else

                End If

                If intRowIndex < 10 Then
                    strIndexName = "LINOXS0" & intRowIndex     'to be updated on archive
                Else
                    strIndexName = "LINOXS" & intRowIndex     'to be updated on archive
                End If

                If MDBFunInt_UpdateConfigWBT306(strIndexName, 0) > 0 Then

                Else

                End If
            Next

            'Send update messages to other forms
            If MGE_CheckIsFormOpened("frmWBT306_Config") Then frmWBT306_Config.Sub_PopulateGridLin()

        Catch ex As Exception
            ' Any failure shows one generic message; points already written before the failure
            ' keep their new values.
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as cmbTransfLinXS_Click for the RS points. It reads the RS column into the
    ''' LINIRS names and BrixMassa into the LINORS names. Points 1 to 50 not sent are zeroed, and
    ''' the config form's grid refreshes if that form is open.
    ''' </summary>
    Private Sub cmbTransfLinRS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTransfLinRS.Click
        Try

            Dim strIndexName As String = ""
            Dim strRegIndexName As String = ""
            Dim strIndexDesc As String = ""
            Dim strIndexDesc_Dec As String = ""
            Dim intIndexTo As Integer = 0
            Dim intIndexFrom As Integer = 0
            Dim lstIndexSent As New List(Of Integer)

            Dim intIndexEqui As Integer = 0
            Dim strEquidt_Mnemonico As String = ""
            Call Sub_GetIDandNomeEqui(intIndexEqui, strEquidt_Mnemonico)

            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de linearização. " & _
                      "Os dados de linearização RS existentes serão substituídos. " & _
                      "Deseja continuar?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            Dim dbDAO_IN As DAO.Database
            Dim rsDAO_DATALOG As DAO.Recordset

            dbDAO_IN = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Me.txtFilePath.Text)

            ' As in the XS transfer, only rows with the Sel box checked are sent.
            Dim strSQL As String = "SELECT * FROM [" + strEquidt_Mnemonico + "_Log] WHERE Selecionado = -1" & " ORDER BY [Index] ASC " & " ; "
            rsDAO_DATALOG = dbDAO_IN.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If rsDAO_DATALOG.EOF = False Then

                Do Until rsDAO_DATALOG.EOF
                    'Get data variables (row)

                    'get index from datalog
                    intIndexTo = rsDAO_DATALOG.Fields("Index").Value + 1
                    ' The sent point number is recorded, so the zeroing loop leaves this point
                    ' alone.
                    lstIndexSent.Add(intIndexTo)

                    ' Two-digit padding as for XS: Index 3 gives point 4 and "LINIRS04".
                    If intIndexTo < 10 Then
                        strIndexName = "LINIRS0" & intIndexTo     'to be updated on WBT306 and Archive
                    Else
                        strIndexName = "LINIRS" & intIndexTo     'to be updated on WBT306 and Archive
                    End If
                    Dim sinValor As Single = 0
                    'get field value
                    If IsDBNull(rsDAO_DATALOG.Fields("RS").Value) Then
                        sinValor = 0
                    Else
                        ' A null RS is sent as 0; otherwise the value is converted to Single.
                        sinValor = rsDAO_DATALOG.Fields("RS").Value
                    End If
                    'write values to wbt306
                    If MDBFunInt_UpdateConfigWBT306(strIndexName, sinValor) > 0 Then

                    Else

                    End If

                    'write values to archive (now to wbt306)

                    If intIndexTo < 10 Then
                        strIndexName = "LINORS0" & intIndexTo 'to be used as archive
                    Else
                        strIndexName = "LINORS" & intIndexTo  'to be used as archive
                    End If

                    ' As in the XS transfer, the output value is BrixMassa, not an RS-specific
                    ' field.
                    If IsDBNull(rsDAO_DATALOG.Fields("BrixMassa").Value) Then
                        sinValor = 0
                    Else
                        sinValor = rsDAO_DATALOG.Fields("BrixMassa").Value 'use brix massa
                    End If
                    'write values to wbt306
                    If MDBFunInt_UpdateConfigWBT306(strIndexName, sinValor) > 0 Then

                    Else

                    End If

                    rsDAO_DATALOG.MoveNext()
                Loop
            End If

            ' Both the recordset and the log database are released before the zeroing writes
            ' start.
            rsDAO_DATALOG.Close()
            dbDAO_IN.Close()

            'index input array to zero. fill all indexes, up to the last one, with zeros 
            Dim intRowIndex As Integer
            ' Points 1 to 50 that received no selected row get 0 on both the LINIRS and LINORS
            ' names. With no rows selected, all fifty pairs are zeroed.
            For intRowIndex = 1 To 50
                If lstIndexSent.Contains(intRowIndex) Then Continue For
                If intRowIndex < 10 Then
                    strIndexName = "LINIRS0" & intRowIndex     'to be updated on WBT306
                Else
                    strIndexName = "LINIRS" & intRowIndex     'to be updated on WBT306
                End If

                If MDBFunInt_UpdateConfigWBT306(strIndexName, 0) > 0 Then

                Else

                End If

                If intRowIndex < 10 Then
                    strIndexName = "LINORS0" & intRowIndex     'to be updated on archive
                Else
                    strIndexName = "LINORS" & intRowIndex     'to be updated on archive
                End If

                If MDBFunInt_UpdateConfigWBT306(strIndexName, 0) > 0 Then

                Else

                End If
            Next

            'Send update messages to other forms
            If MGE_CheckIsFormOpened("frmWBT306_Config") Then frmWBT306_Config.Sub_PopulateGridLin()

        Catch ex As Exception
            ' Any failure shows one generic message; points already written before the failure
            ' keep their new values.
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Closing the form leaves the log file and gstrFilePathLOG as they are.
    ''' </summary>
    Private Sub cmdFechar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

    Private Sub dgLog_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLog.SelectionChanged

    End Sub

End Class 'frmWBT306_DataLog
