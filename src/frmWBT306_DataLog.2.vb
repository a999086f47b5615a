' Shows one equipment's log table from a DAO database file in the dgLog grid and writes grid edits
' back to that file. The global gstrFilePathLOG holds the current log file. cmdNovo creates a file
' by copying the table out of gdbTrab, and cmdExistente opens a file and adds any missing columns;
' both set the path before Sub_ShowDataGridLog reloads the grid. Edits return cell by cell through
' dgLog_CellValueChanged and SubLogAtualizarValorIndex, or for every row through SubLogAtualizar.
' cmbLog appends a reading taken from the _Modbus table, and the two transfer buttons copy
' selected rows into 50 linearization slots. Option Compare Text makes StrComp calls that give no
' compare mode, and other text comparisons here, ignore case.
Option Compare Text

Public Class frmWBT306_DataLog
    ''' <summary>
    ''' Fills the grid from whatever file gstrFilePathLOG already names, so reopening the form shows
    ''' the last log used; an empty path leaves the grid empty.
    ''' </summary>
    Private Sub frmWBT306_DataLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sub_ShowDataGridLog()

    End Sub

    ''' <summary>
    ''' Attaches the form to frmMain as an MDI child and shows the parent. Captions are applied only
    ''' after InitializeComponent, because the dgLog columns they look up by name do not exist
    ''' before it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        Me.sub_UpdateLanguage_frmWBT306_DataLog()
    End Sub

    ''' <summary>
    ''' Each caption comes from GetStrings with a base text number offset by gintLanguage. Columns
    ''' are found by name, so their order in the grid does not matter. Any exception ends the block
    ''' in the empty Catch, so the captions after the failing line keep their designer text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_DataLog()
        Try
            Me.Text = GetStrings(630 + gintLanguage) ' WBT306 Data Log

            lblFile.Text = GetStrings(469 + gintLanguage) 'Nome:
            gbLogArquivo.Text = GetStrings(470 + gintLanguage) '  Arquivo
            cmdNovo.Text = GetStrings(471 + gintLanguage) ' Novo
            cmdExistente.Text = GetStrings(472 + gintLanguage) ' "Existente"
            gbLogRegistro.Text = GetStrings(473 + gintLanguage) ' "Registro"
            cmbLog.Text = GetStrings(474 + gintLanguage) ' "Registrar"
            cmdLogAtualizar.Text = GetStrings(475 + gintLanguage) ' "Atualizar"
            cmdExportar.Text = GetStrings(477 + gintLanguage) ' "Exportar"

            ' Only these twelve columns get translated headers; ColSelect, ColBrixEstimado,
            ' ColNivel, ColXSlin and ColRSLin keep their designer headers.
            dgLog.Columns("colIndex").HeaderText = GetStrings(476 + gintLanguage) '  "Index"
            dgLog.Columns("colDataHora").HeaderText = GetStrings(632 + gintLanguage) ' "Data e Hora"
            dgLog.Columns("colTag").HeaderText = GetStrings(478 + gintLanguage) ' "TAG"
            dgLog.Columns("colEvento").HeaderText = GetStrings(631 + gintLanguage) ' "Evento"
            dgLog.Columns("ColXs").HeaderText = GetStrings(479 + gintLanguage) ' "XS"
            dgLog.Columns("colRS").HeaderText = GetStrings(480 + gintLanguage) ' "RS"
            dgLog.Columns("colCanalCorrente").HeaderText = GetStrings(492 + gintLanguage) ' "Canal Corrente"
            dgLog.Columns("ColTempInt").HeaderText = GetStrings(482 + gintLanguage) '"Temp Int"
            dgLog.Columns("colBrixMel").HeaderText = GetStrings(483 + gintLanguage) ' "º Brix Mel"
            dgLog.Columns("colBrixMassa").HeaderText = GetStrings(484 + gintLanguage) ' "º Brix Massa"
            dgLog.Columns("colPol").HeaderText = GetStrings(485 + gintLanguage) ' "Pol"
            dgLog.Columns("colPureza").HeaderText = GetStrings(486 + gintLanguage) '  "Pureza"

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid from the log table of the file in gstrFilePathLOG and does nothing
    ''' when that path is empty. Rows are read in ascending Index order. Nullable text and number
    ''' fields become empty strings and a null Selecionado becomes True. Each record becomes one
    ''' 17-value string row. The file is opened and closed here, so callers need no open connection.
    ''' </summary>
    Private Sub Sub_ShowDataGridLog()
        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String
        Dim dbstatic As DAO.Database
        Dim rs_static As DAO.Recordset

        Dim log_Selecionado As Boolean
        Dim log_Index As String
        Dim log_DateTime As String
        Dim log_TAG As String
        Dim log_Event As String
        Dim log_XS As String
        Dim log_RS As String
        Dim log_CanalCorrente As String
        Dim log_TempInterna As String
        Dim log_BrixMel As String
        Dim log_BrixMassa As String
        Dim log_BrixEstimado As String
        Dim log_Pol As String
        Dim log_Pureza As String
        Dim log_Nivel As String

        Dim log_XSLin As String
        Dim log_RSLin As String


        Dim tmp_Text As String

        If gstrFilePathLOG.Length > 0 Then

            ' Clearing first keeps rows from doubling, since SubLogAtualizar, cmbLog, cmdExistente
            ' and the delete menu all call this method again after changing the file.
            dgLog.Rows.Clear()

            ' After this call strNomeComponetLOG is the prefix of the table name used in the query
            ' below.
            Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)

            dbstatic = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            ' These starting values are overwritten for every record by the null checks below, so
            ' no value carries over from one row to the next.
            log_Selecionado = True
            log_Index = ""
            log_DateTime = ""
            log_TAG = ""
            log_Event = ""
            log_XS = ""
            log_RS = ""
            log_CanalCorrente = ""
            log_TempInterna = ""
            log_BrixMel = ""
            log_BrixMassa = ""
            log_BrixEstimado = ""
            log_Pol = ""
            log_Pureza = ""
            log_Nivel = ""
            log_BrixEstimado = ""
            log_XSLin = ""
            log_RSLin = ""


            ' Brackets let the table name contain spaces. The ORDER BY makes grid row order follow
            ' Index, which the delete menu depends on when it uses the row number as an Index.
            tmp_Text = "SELECT * FROM [" & strNomeComponetLOG & "_Log] ORDER BY [Index] ASC  ; "
            rs_static = dbstatic.OpenRecordset(tmp_Text, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' With an empty table the grid stays empty, but the file path is still shown below.
            If Not rs_static.EOF Then

                While Not rs_static.EOF

                    ' A null flag counts as selected, the same default cmdExistente writes when it
                    ' adds the Selecionado column to an older file.
                    If Not IsDBNull(rs_static.Fields("Selecionado").Value) Then
                        log_Selecionado = rs_static.Fields("Selecionado").Value
                    Else
                        log_Selecionado = True
                    End If


                    If Not IsDBNull(rs_static.Fields("TAG").Value) Then
                        log_TAG = rs_static.Fields("TAG").Value
                    Else
                        log_TAG = ""
                    End If

                    If Not IsDBNull(rs_static.Fields("Evento").Value) Then
                        log_Event = rs_static.Fields("Evento").Value
                    Else
                        log_Event = ""
                    End If

                    If Not IsDBNull(rs_static.Fields("BrixMel").Value) Then
                        log_BrixMel = rs_static.Fields("BrixMel").Value
                    Else
                        log_BrixMel = ""
                    End If
                    If Not IsDBNull(rs_static.Fields("BrixMassa").Value) Then
                        log_BrixMassa = rs_static.Fields("BrixMassa").Value
                    Else
                        log_BrixMassa = ""
                    End If
                    If Not IsDBNull(rs_static.Fields("BrixEstimado").Value) Then
                        log_BrixEstimado = rs_static.Fields("BrixEstimado").Value
                    Else
                        log_BrixEstimado = ""
                    End If
                    If Not IsDBNull(rs_static.Fields("Pol").Value) Then
                        log_Pol = rs_static.Fields("Pol").Value
                    Else
                        log_Pol = ""
                    End If

                    If Not IsDBNull(rs_static.Fields("Pureza").Value) Then
                        log_Pureza = rs_static.Fields("Pureza").Value
                    Else
                        log_Pureza = ""
                    End If
                    If Not IsDBNull(rs_static.Fields("Nivel").Value) Then
                        log_Nivel = rs_static.Fields("Nivel").Value
                    Else
                        log_Nivel = ""
                    End If
                    If Not IsDBNull(rs_static.Fields("XSLin").Value) Then
                        log_XSLin = rs_static.Fields("XSLin").Value
                    Else
                        log_XSLin = ""
                    End If
                    If Not IsDBNull(rs_static.Fields("RSLin").Value) Then
                        log_RSLin = rs_static.Fields("RSLin").Value
                    Else
                        log_RSLin = ""
                    End If
                    ' Values fill the grid columns by position, from left to right, so this order
                    ' must match the column order set in the designer. The Boolean flag is stored
                    ' as its text form, "True" or "False".
                    Dim dataGRow As String() = New String() { _
                        log_Selecionado, _
                        rs_static.Fields("Index").Value, _
                        rs_static.Fields("Date_Time").Value, _
                        log_TAG, _
                        log_Event, _
                        rs_static.Fields("XS").Value, _
                        rs_static.Fields("RS").Value, _
                        rs_static.Fields("CanalCorrente").Value, _
                        rs_static.Fields("TempInterna").Value, _
                        log_BrixMel, _
                        log_BrixMassa, _
                        log_BrixEstimado, _
                        log_Pol, _
                        log_Nivel, _
                        log_Pureza, _
                        log_XSLin, _
                        log_RSLin _
                        }
                    dgLog.Rows.Add(dataGRow)
                    rs_static.MoveNext()
                End While
            End If

            rs_static.Close()
            dbstatic.Close()
            ' The path goes into txtFilePath only after a successful load; cmbLog and both
            ' transfer buttons open the file named there, so it must stay equal to
            ' gstrFilePathLOG.
            txtFilePath.Text = gstrFilePathLOG
        End If

    End Sub
    ''' <summary>
    ''' Creates a new .Log database at a path chosen by the user and replaces any file already
    ''' there. It copies the equipment's _Log table, under the same name, from the working database
    ''' gdbTrab into the new file. It then makes that file the current log and clears the grid; the
    ''' copied rows appear only on the next reload.
    ''' </summary>
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click

        Dim FullFilePath As String

        Dim boolValidadeDados As Boolean

        Dim sfdDialog As New SaveFileDialog()
        Dim DirFile As String

        Dim dbTarget As DAO.Database

        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String

        boolValidadeDados = False


        DirFile = String.Empty

        Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)

        Try
            'Creating Save File Dialog
            sfdDialog.InitialDirectory = gstrAppPath & "Working"

            sfdDialog.Filter = "Files (*.Log)|*.Log"
            sfdDialog.Title = GetStrings(138 + gintLanguage) 'Choose a destination file

            If sfdDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                DirFile = sfdDialog.FileName

                Dim infoReader As System.IO.FileInfo
                ' FileInfo splits the chosen path into folder and file name, which
                ' ModSub_CriaBancoDeDados takes as separate arguments, with the folder ending in a
                ' backslash.
                infoReader = My.Computer.FileSystem.GetFileInfo(DirFile)

                If infoReader.Exists Then
                    ' File already exists, so delete first

                    Kill(infoReader.FullName)

                End If

                'Create the new database
                Call ModSub_CriaBancoDeDados(infoReader.DirectoryName & "\", infoReader.Name, True, boolValidadeDados, ".Log")

                ' The file just created is reopened by its full path so that ModSub_CopiaTabela
                ' can write into it as the target.
                dbTarget = DAODBEngine_definst.OpenDatabase(DirFile)
                Call ModSub_CopiaTabela(strNomeComponetLOG & "_Log", gdbTrab, dbTarget, infoReader.DirectoryName & "\", infoReader.Name, strNomeComponetLOG & "_Log")
                dbTarget.Close()

                txtFilePath.Text = DirFile
                ' The global path changes only after the create and copy steps above have
                ' succeeded; any exception before this point leaves the previous log current.
                gstrFilePathLOG = DirFile

                Me.dgLog.Rows.Clear()

            End If

        Catch ex As Exception
            ' One message covers every failure in this sequence, from the dialog to the table
            ' copy.
            MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Writes every grid row back to the file and then reloads the grid.
    ''' </summary>
    Private Sub cmdLogAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogAtualizar.Click
        Call SubLogAtualizar()
    End Sub

    ''' <summary>
    ''' Writes one edited cell back to the log. Only column numbers 2, 3 and 9 to 11 change a field;
    ''' for any other number the record is opened and updated unchanged. Non-numeric input becomes
    ''' 0, and numbers are rounded to 3 decimals.
    ''' </summary>
    Public Sub SubLogAtualizarValorIndex(ByVal pintIndexRow As Integer, ByVal pintIndexCol As Integer)
        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String
        ' Cliente Grid
        Dim dbLog As DAO.Database
        Dim rs_static As DAO.Recordset

        Dim Ind As Integer

        Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)
        ' The record is matched by the colIndex value shown in that row, not by the row's position
        ' in the grid.
        Ind = dgLog.Rows(pintIndexRow).Cells("colIndex").Value

        Dim log_Selecionado As Boolean
        Dim log_Index As Integer
        Dim log_DateTime As String
        Dim log_TAG As String
        Dim log_Event As String
        Dim log_BrixMel As Double
        Dim log_BrixMassa As Double
        Dim log_BrixEstimado As Double
        Dim log_Pol As Double
        Dim log_Pureza As Double
        Dim log_Nivel As Double

        Dim log_XSLin As Double
        Dim log_RSLin As Double

        Dim tmp_Text As String

        ' With no log file set, nothing is opened and the edit stays only in the grid.
        If gstrFilePathLOG.Length > 0 Then
            dbLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            tmp_Text = "SELECT * FROM [" & strNomeComponetLOG & "_Log] WHERE [Index] = " & Ind & "  ; "
            rs_static = dbLog.OpenRecordset(tmp_Text, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs_static.EOF Then

                rs_static.Edit()
                Select Case pintIndexCol
                    Case 0
                        log_Index = dgLog.Rows(pintIndexRow).Cells(0).Value
                    Case 1
                        log_DateTime = dgLog.Rows(pintIndexRow).Cells(1).Value
                    Case 2
                        log_TAG = dgLog.Rows(pintIndexRow).Cells(2).Value
                        rs_static.Fields("TAG").Value = log_TAG
                    Case 3
                        log_Event = dgLog.Rows(pintIndexRow).Cells(3).Value
                        rs_static.Fields("Evento").Value = log_Event
                    Case 9
                        log_BrixMel = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(9).Value), dgLog.Rows(pintIndexRow).Cells(9).Value, 0)
                        ' Rounding to three places stores 12.34567 as 12.346.
                        rs_static.Fields("BrixMel").Value = Math.Round(log_BrixMel, 3)
                    Case 10
                        log_BrixMassa = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(10).Value), dgLog.Rows(pintIndexRow).Cells(10).Value, 0)
                        rs_static.Fields("BrixMassa").Value = Math.Round(log_BrixMassa, 3)
                    Case 10
                        log_BrixEstimado = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(10).Value), dgLog.Rows(pintIndexRow).Cells(10).Value, 0)
                        rs_static.Fields("Pol").Value = Math.Round(log_BrixEstimado, 3)
                    Case 11
                        log_Pol = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(11).Value), dgLog.Rows(pintIndexRow).Cells(11).Value, 0)
                        rs_static.Fields("Pureza").Value = Math.Round(log_Pol, 3)

                End Select

                rs_static.Update()

            End If

            ' The recordset and database are closed whether or not a record matched, so each call
            ' opens its own connection and releases it.
            rs_static.Close()
            dbLog.Close()

        End If

    End Sub
    ''' <summary>
    ''' Writes every grid row back to the record with the same Index. It overwrites Selecionado,
    ''' TAG, Evento and eight numeric fields, each rounded to three places. Index, Date_Time, XS,
    ''' RS, CanalCorrente and TempInterna are never written. Rows whose Index has no record are
    ''' skipped. A recordset is opened and closed for each row, and the grid is reloaded at the end.
    ''' </summary>
    Public Sub SubLogAtualizar()
        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String
        ' Cliente Grid
        Dim dbLog As DAO.Database
        Dim rs_static As DAO.Recordset

        Dim Ind As Integer
        Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)

        Dim log_Selecionado As Boolean
        Dim log_Index As Integer
        Dim log_DateTime As String
        Dim log_TAG As String
        Dim log_Event As String
        Dim log_BrixMel As Double
        Dim log_BrixMassa As Double
        Dim log_BrixEstimado As Double
        Dim log_Pol As Double
        Dim log_Pureza As Double
        Dim log_Nivel As Double

        Dim log_XSLin As Double
        Dim log_RSLin As Double

        Dim tmp_Text As String

        If gstrFilePathLOG.Length > 0 Then
            dbLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)


            For Ind = 0 To dgLog.Rows.Count - 1

                ' Cells are read by column name, so these reads do not depend on the positional
                ' order used when the grid was filled.
                log_Selecionado = dgLog.Rows(Ind).Cells("ColSelect").Value
                log_Index = dgLog.Rows(Ind).Cells("colIndex").Value
                log_DateTime = dgLog.Rows(Ind).Cells("colDataHora").Value
                log_TAG = dgLog.Rows(Ind).Cells("colTag").Value

                log_Event = dgLog.Rows(Ind).Cells("colEvento").Value

                ' IsNumeric protects each numeric field: a blank or text cell such as "abc" is
                ' stored as 0 rather than raising a conversion error.
                log_BrixMel = IIf(IsNumeric(dgLog.Rows(Ind).Cells("colBrixMel").Value), dgLog.Rows(Ind).Cells("colBrixMel").Value, 0)
                log_BrixMassa = IIf(IsNumeric(dgLog.Rows(Ind).Cells("colBrixMassa").Value), dgLog.Rows(Ind).Cells("colBrixMassa").Value, 0)
                log_BrixEstimado = IIf(IsNumeric(dgLog.Rows(Ind).Cells("ColBrixEstimado").Value), dgLog.Rows(Ind).Cells("ColBrixEstimado").Value, 0)
                log_Pol = IIf(IsNumeric(dgLog.Rows(Ind).Cells("colPol").Value), dgLog.Rows(Ind).Cells("colPol").Value, 0)
                log_Nivel = IIf(IsNumeric(dgLog.Rows(Ind).Cells("ColNivel").Value), dgLog.Rows(Ind).Cells("ColNivel").Value, 0)
                log_Pureza = IIf(IsNumeric(dgLog.Rows(Ind).Cells("colPureza").Value), dgLog.Rows(Ind).Cells("colPureza").Value, 0)
                log_XSLin = IIf(IsNumeric(dgLog.Rows(Ind).Cells("ColXSlin").Value), dgLog.Rows(Ind).Cells("ColXSlin").Value, 0)
                log_RSLin = IIf(IsNumeric(dgLog.Rows(Ind).Cells("ColRSLin").Value), dgLog.Rows(Ind).Cells("ColRSLin").Value, 0)

                ' The Index read from the grid row selects the record; if a row's Index was
                ' edited, the record with the new value is changed instead.
                tmp_Text = "SELECT * FROM [" & strNomeComponetLOG & "_Log] WHERE [Index] = " & log_Index & "  ; "
                rs_static = dbLog.OpenRecordset(tmp_Text, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rs_static.EOF Then

                    rs_static.Edit()
                    rs_static.Fields("Selecionado").Value = log_Selecionado
                    rs_static.Fields("TAG").Value = log_TAG
                    rs_static.Fields("Evento").Value = log_Event
                    rs_static.Fields("BrixMel").Value = Math.Round(log_BrixMel, 3)
                    rs_static.Fields("BrixMassa").Value = Math.Round(log_BrixMassa, 3)
                    rs_static.Fields("BrixEstimado").Value = Math.Round(log_BrixEstimado, 3)
                    rs_static.Fields("Pol").Value = Math.Round(log_Pol, 3)
                    rs_static.Fields("Nivel").Value = Math.Round(log_Nivel, 3)
                    rs_static.Fields("Pureza").Value = Math.Round(log_Pureza, 3)
                    rs_static.Fields("XSlin").Value = Math.Round(log_XSLin, 3)
                    rs_static.Fields("RSLin").Value = Math.Round(log_RSLin, 3)

                    rs_static.Update()
                End If

                rs_static.Close()
            Next

            dbLog.Close()

            ' The reload shows what was actually stored, so a typed 1.23456 then shows as 1.235.
            Call Sub_ShowDataGridLog()

        End If
    End Sub

    Private Sub dgLog_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgLog.CellMouseUp

        Exit Sub


    End Sub

    ''' <summary>
    ''' Acts only on a real row and on columns other than 0 and 1. Of those, it validates and writes
    ''' back only columns 6 to 9. Non-numeric input is replaced by 0 with an error message. Numeric
    ''' input is converted to Single and must lie within -30000 to 30000 inclusive. An accepted
    ''' value is written to the file at once through SubLogAtualizarValorIndex, using the same
    ''' column number.
    ''' </summary>
    Private Sub dgLog_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellValueChanged
        Dim SingleNum As Single
        Dim SingleNumMin As Single
        Dim SingleNumMax As Single

        If e.RowIndex > -1 And e.RowIndex > -1 And e.ColumnIndex > 0 And e.ColumnIndex <> 1 Then

            ' Check for edits outside max and min limits of PST

            If (e.ColumnIndex >= 6 And e.ColumnIndex <= 9) Then
                dgLog.Refresh()

                If Not (IsNumeric(dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then

                    ' Temporário para todas as variaveis documentação na excel de trabalho continuação 
                    ' do comenatr

                    MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly) 'beta
                    dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                    dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                    Exit Sub

                End If

                ' Single keeps about seven significant digits, so a value such as 12345.6789 is
                ' held as about 12345.68 before the range test.
                SingleNum = dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

                SingleNumMin = 0
                SingleNumMax = 0

                SingleNumMin = -30000
                SingleNumMax = 30000

                ' Both ends are inclusive: 30000 passes, while 30000.5 or -30001 triggers the
                ' message, which ends with the row's first cell value.
                If SingleNum > SingleNumMax Or SingleNum < SingleNumMin Then
                    MsgBox(GetStrings(526 + gintLanguage) & dgLog.Rows(e.RowIndex).Cells(0).Value, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly) 'Beta
                    ' The rejected value is set to 0 and this call writes nothing back to the
                    ' file.
                    dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0

                    Exit Sub
                Else
                    dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = SingleNum
                    Call SubLogAtualizarValorIndex(e.RowIndex, e.ColumnIndex)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Exports the equipment's log table from the current file, either to an Excel 97 worksheet
    ''' named Sheet1 (filter 1) or to an HTML file (filter 2). It uses a Jet SELECT ... INTO against
    ''' the matching installable ISAM. Nothing happens when no log file is set or the dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub cmdExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportar.Click

        Dim ExportSQL As String
        Dim TmpFilePath As String
        Dim TmpFileName As String
        Dim FullFilePath As String
        Dim rsAux As DAO.Recordset
        Dim eqID As Long
        Dim sfdDialog As New SaveFileDialog()
        Dim dbPrrog As DAO.Database
        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String
        Dim TblNameOld As String
        Dim TblNameFinal As String
        Dim DestFileName As String
        Dim DestFilePath As String

        Dim strarray As String()
        Dim NumLastString As Integer


        Try
            ' Verify if have PRROG
            If gstrFilePathLOG.Length > 0 Then
                sfdDialog.InitialDirectory = gstrAppPath & "Working"

                sfdDialog.Filter = "MS Excel(*.xls)|*.xls|(*.HTML)|*.HTML"
                sfdDialog.Title = GetStrings(527 + gintLanguage)   '"Pick a file list string to export"

                If sfdDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    DestFilePath = sfdDialog.FileName

                    If gstrFilePathLOG.Length > 0 Then

                        dbPrrog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG.Trim)
                        TmpFilePath = DestFilePath
                        ' Dir returns only the file name when the file exists and an empty string
                        ' when it does not. The name is compared with the last part of the chosen
                        ' path, for example "a.xls" from "C:\W\a.xls". An existing target is
                        ' deleted so that SELECT ... INTO creates it fresh.
                        TmpFileName = Dir(TmpFilePath) ' Retrieve the first entry.

                        strarray = DestFilePath.Split("\")
                        NumLastString = strarray.GetUpperBound(0)
                        DestFileName = strarray(NumLastString)

                        If StrComp(TmpFileName, DestFileName, CompareMethod.Text) = 0 Then
                            Kill(TmpFilePath)

                        End If


                        ExportSQL = ""
                        Dim i As Integer
                        Dim ii As Integer
                        Dim PostFix As String
                        Dim url As String

                        Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)
                        TblNameOld = ""

                        ' StrComp is used here without a compare argument, so Option Compare Text
                        ' applies and a table whose name differs only in case is accepted. Its
                        ' stored name is then used in the SQL.
                        For i = 0 To dbPrrog.TableDefs.Count - 1
                            If StrComp(dbPrrog.TableDefs.Item(i).Name, strNomeComponetLOG & "_Log") = 0 Then
                                TblNameOld = dbPrrog.TableDefs.Item(i).Name
                                Exit For
                            End If
                        Next

                        If TblNameOld.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information) ' "Registro de log não encontrado!"
                            dbPrrog.Close()
                            Exit Sub
                        End If

                        Dim infoReader As System.IO.FileInfo
                        ' The HTML export needs the folder as the Database and the file name as
                        ' the table name, while the Excel export takes the full path and a fixed
                        ' sheet name.
                        infoReader = My.Computer.FileSystem.GetFileInfo(TmpFilePath)
                        DestFilePath = infoReader.DirectoryName
                        DestFileName = infoReader.Name
                        PostFix = infoReader.Extension

                        Select Case sfdDialog.FilterIndex
                            Case 1
                                ExportSQL = "SELECT * INTO [Excel 8.0;Database=" & TmpFilePath & "].[Sheet1] FROM [" & TblNameOld & "] ;"
                            Case 2
                                ExportSQL = "SELECT * INTO [HTML Export;Database=" & DestFilePath & "]." & DestFileName & " FROM [" & TblNameOld & "] ;"
                        End Select

                        dbPrrog.Execute(ExportSQL)

                        MsgBox(GetStrings(118 + gintLanguage), MsgBoxStyle.Information) ' "Log exportado com sucesso!"

                        dbPrrog.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            ' dbPrrog is Nothing when the failure came before the file was opened, so it is closed
            ' only if it exists. The error message is chosen by the filter that was selected.
            If dbPrrog IsNot Nothing Then dbPrrog.Close()
            Select Case sfdDialog.FilterIndex
                Case 1
                    MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)  '"Erro exportar para Excel!"
                Case 2
                    MsgBox(GetStrings(528 + gintLanguage), MsgBoxStyle.Information)  '"Erro exportar para HTML!"
            End Select

        End Try

    End Sub

    ''' <summary>
    ''' Opens a .log file chosen by the user and upgrades its log table to the current column set,
    ''' then makes it the current log. For two specific lngIDprrog values the table must exist
    ''' first. Any of Selecionado, BrixEstimado, Nivel, XSLin, RSLin and CanalCorrente that is
    ''' missing is added, and only the added columns are filled on every existing row. Any exception
    ''' shows message 269 and leaves gstrFilePathLOG unchanged.
    ''' </summary>
    Private Sub cmdExistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExistente.Click
        Dim dbPrrog As Object

        Dim regname As String
        Dim SearchMode As Integer
        Dim valor As String
        Dim eqID As Long
        Dim SearchTableQuery As String
        Dim rs_table As DAO.Recordset

        Dim rsAux As DAO.Recordset
        Dim FilterParamList As String
        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String

        Dim myStream As System.IO.Stream
        Dim openFileDialog1 As New OpenFileDialog
        Dim FullFilePath As String

        Try
            openFileDialog1.InitialDirectory = gstrAppPath & "Working"

            openFileDialog1.Filter = "Files (*.log)|*.log"
            openFileDialog1.FilterIndex = 2
            ' RestoreDirectory makes the dialog put the process's current directory back after it
            ' closes.
            openFileDialog1.RestoreDirectory = True
            openFileDialog1.Title = GetStrings(529 + gintLanguage) 'SelectFile" / "Escolher o arquivo"

            If openFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim FilePath As String = openFileDialog1.FileName

                FullFilePath = FilePath

                dbPrrog = DAODBEngine_definst.OpenDatabase(FullFilePath)

                Dim i As Integer
                Dim ii As Integer
                Dim tbl As DAO.TableDef

                Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)


                If lngIDprrog = 19 Or lngIDprrog = 34 Then ' This special case was developed to transfer the old WBT306 Analogic Log to Modbus Coils 
                    Dim TblNameOld As String
                    TblNameOld = ""
                    For i = 0 To dbPrrog.TableDefs.Count - 1
                        If StrComp(dbPrrog.TableDefs(i).Name, strNomeComponetLOG & "_Log") = 0 Then
                            TblNameOld = dbPrrog.TableDefs(i).Name
                            Exit For
                        End If
                    Next

                    If TblNameOld.Length = 0 Then
                        MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information) 'This is not a registry file
                        dbPrrog.Close()
                        Exit Sub
                    End If
                End If

                Dim ColumnExists As Boolean = False
                ' The array has slots 0 to 6; slot 0 is unused so that each slot number matches
                ' the loop counter i.
                Dim blnAdded(6) As Boolean

                For i = 1 To 6
                    Dim strField As String = ""
                    Dim intFieldType As Integer = 0
                    Dim valorInitial As Object

                    Select Case i
                        Case 1 : strField = "Selecionado" : intFieldType = DAO.DataTypeEnum.dbBoolean : valorInitial = True
                        Case 2 : strField = "BrixEstimado" : intFieldType = DAO.DataTypeEnum.dbDouble : valorInitial = 0
                        Case 3 : strField = "Nivel" : intFieldType = DAO.DataTypeEnum.dbDouble : valorInitial = 0
                        Case 4 : strField = "XSLin" : intFieldType = DAO.DataTypeEnum.dbDouble : valorInitial = 0
                        Case 5 : strField = "RSLin" : intFieldType = DAO.DataTypeEnum.dbDouble : valorInitial = 0
                        Case 6 : strField = "CanalCorrente" : intFieldType = DAO.DataTypeEnum.dbDouble : valorInitial = 0
                    End Select
                    ' Despite its name, ColumnExists is True when the field is missing from the
                    ' table, and only then is the field added.
                    ColumnExists = Not (MOD_FunBool_CampoExistente(dbPrrog, strNomeComponetLOG & "_Log", strField))

                    If ColumnExists Then
                        Mod_SubAdicionaCampo(dbPrrog, strNomeComponetLOG & "_Log", strField, intFieldType, 2)
                        blnAdded(i) = True
                    End If
                Next

                ' This block runs when any of the six fields was just added, and it sets only
                ' the added fields on every row, keeping values already stored in the others.
                If blnAdded(1) Or blnAdded(2) Or blnAdded(3) Or blnAdded(4) Or blnAdded(5) Or blnAdded(6) Then 'BrixEstimado
                    Dim tmp_Text As String
                    Dim rs_static As DAO.Recordset

                    tmp_Text = "SELECT * FROM " & strNomeComponetLOG & "_Log  ORDER BY [Index] ASC  ; "
                    rs_static = dbPrrog.OpenRecordset(tmp_Text, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If Not rs_static.EOF Then

                        While Not rs_static.EOF
                            rs_static.Edit()
                            If blnAdded(1) Then rs_static.Fields("Selecionado").Value = True
                            If blnAdded(2) Then rs_static.Fields("BrixEstimado").Value = 0
                            If blnAdded(3) Then rs_static.Fields("Nivel").Value = 0
                            If blnAdded(4) Then rs_static.Fields("XSLin").Value = 0
                            If blnAdded(5) Then rs_static.Fields("RSLin").Value = 0
                            If blnAdded(6) Then rs_static.Fields("CanalCorrente").Value = 0
                            rs_static.Update()

                            rs_static.MoveNext()
                        End While
                    End If

                    rs_static.Close()

                End If

                dbPrrog.Close()
                ' The variable is cleared so that, if the reload below throws, the Catch does not
                ' close the database a second time.
                dbPrrog = Nothing

                ' The new file becomes current only after its schema upgrade has completed, so a
                ' failed upgrade keeps the previous log selected.
                gstrFilePathLOG = FilePath

                Sub_ShowDataGridLog()

            End If

        Catch ex As Exception

            If dbPrrog IsNot Nothing Then dbPrrog.Close()
            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information) 'This is not a registry file
        End Try

    End Sub
 

    ''' <summary>
    ''' Appends a manual log record, but only while a log file is set and gintOnLineStatus is not
    ''' Off. The six readings are read from the _Modbus table of gdbTrab by mnemonic; a mnemonic
    ''' with no row leaves its value at 0. The record goes to the file shown in txtFilePath, after
    ''' which the grid is reloaded.
    ''' </summary>
    Private Sub cmbLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLog.Click
        Dim dbLog As DAO.Database
        Dim rs_static As DAO.Recordset
        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String

        Dim Ind As Integer
        Dim Index As Integer

        Dim rs_FiledText As String

        Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)

        If gstrFilePathLOG.Length > 0 And gintOnLineStatus <> OnLineStatus.Off Then
            dbLog = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            ' Registro manual de um evento no Log
            Dim log_XSV As Double 'Direct XS
            Dim log_RSV As Double 'Direct RS
            Dim log_CorrenteCanal As Double
            Dim log_TempInterna As Double
            Dim log_XSL As Double
            Dim log_RSL As Double

            ' Each pass turns the loop number into one mnemonic and, below, stores the found value
            ' into the matching local variable, so both Select blocks must keep the same
            ' numbering.
            For Index = 0 To 5

                Select Case Index
                    Case 0 : rs_FiledText = "CXSV"
                    Case 1 : rs_FiledText = "CRSV"
                    Case 2 : rs_FiledText = "CCOR"
                    Case 3 : rs_FiledText = "TEMPI"
                    Case 4 : rs_FiledText = "CXSL"
                    Case 5 : rs_FiledText = "CRSL"
                End Select

                ' rs_FiledText is reused: the mnemonic chosen above is wrapped into the query that
                ' finds its row.
                rs_FiledText = "SELECT * FROM [" & strNomeComponetLOG & "_Modbus] WHERE Mnemonico =  '" & rs_FiledText & "'  ; "
                rs_static = gdbTrab.OpenRecordset(rs_FiledText, DAO.RecordsetTypeEnum.dbOpenDynaset)

                Dim tmpvaloresP As Double = 0

                If Not rs_static.EOF Then
                    tmpvaloresP = rs_static.Fields("Valor").Value
                    Select Case Index
                        Case 0 : log_XSV = tmpvaloresP
                        Case 1 : log_RSV = tmpvaloresP
                        Case 2 : log_CorrenteCanal = tmpvaloresP
                        Case 3 : log_TempInterna = tmpvaloresP
                        Case 4 : log_XSL = tmpvaloresP
                        Case 5 : log_RSL = tmpvaloresP
                    End Select
                End If

                rs_static.Close()

            Next

            Ind = 0

            ' Descending order puts the largest Index first. With a last Index of 4, the new
            ' record gets Index 5 and TAG "P5"; an empty table starts at 0 with "P0".
            rs_FiledText = "SELECT * FROM [" & strNomeComponetLOG & "_Log] ORDER BY [Index] DESC  ; "
            rs_static = dbLog.OpenRecordset(rs_FiledText, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs_static.EOF Then
                rs_static.MoveFirst()
                Ind = rs_static.Fields("Index").Value + 1
                rs_static.AddNew()
            Else
                Ind = 0
                rs_static.AddNew()
            End If

            rs_static.Fields("Selecionado").Value = True
            rs_static.Fields("Index").Value = Ind ' incremento manual
            ' The Brix, Pol, Pureza and Nivel fields are not set here, so they keep the table's
            ' defaults for the new record.
            rs_static.Fields("Date_Time").Value = DateTime.Now
            ' The text copy uses the current culture's format and a second read of the clock, so
            ' it can differ slightly from Date_Time.
            rs_static.Fields("date_Time_Text").Value = DateTime.Now.ToString
            rs_static.Fields("TAG").Value = "P" & CStr(Ind)

            rs_static.Fields("XS").Value = log_XSV
            rs_static.Fields("RS").Value = log_RSV
            rs_static.Fields("XSLin").Value = log_XSL
            rs_static.Fields("RSLin").Value = log_RSL
            rs_static.Fields("CanalCorrente").Value = log_CorrenteCanal
            rs_static.Fields("TempInterna").Value = log_TempInterna


            rs_static.Update()

            rs_static.Close()

            dbLog.Close()


            Call Sub_ShowDataGridLog()

        End If

    End Sub

    ''' <summary>
    ''' The chart form opens only when a log file is set.
    ''' </summary>
    Private Sub cmdGraficoRSxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraficoRSxT.Click
        If gstrFilePathLOG.Length > 0 Then
            frmWBT306_Chart_Log.Show()
        End If

    End Sub

    Private Sub cmdGraficoXSxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub ' ESC

    End Sub

 
    ''' <summary>
    ''' The Brix chart opens only when a log file is set.
    ''' </summary>
    Private Sub cmdGraficoBrixXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraficoBrixXS.Click
        If gstrFilePathLOG.Length > 0 Then
            frmWBT306_GrafBRIX.Show()
        End If

    End Sub

    Private Sub dgLog_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellContentClick
        Exit Sub

    End Sub

    Private Sub Sub_HabilitaDesabilitaMenuApagaReg(ByVal pblnControl As Boolean)
        ' The delete item is looked up by name in the grid's context menu and shown or hidden.
        MnuWBT306_DataLog.Items.Item("MnuApagarReg").Visible = pblnControl
    End Sub
    ''' <summary>
    ''' Deletes the record whose Index equals the current grid row number, then moves every higher
    ''' Index down by one so that Index stays contiguous from 0. For example, with Indexes 0 to 4
    ''' and row 2, record 2 is removed and 3 and 4 become 2 and 3. This requires grid rows to match
    ''' Index order from 0 with no gaps. Any answer other than No goes ahead.
    ''' </summary>
    Private Sub MnuApagarReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuApagarReg.Click

        Dim row As Integer
        Dim column As Integer
        Dim Cel_Value As String
        Dim ind As Integer

        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String

        'Apagar uma linha
        row = dgLog.CurrentCellAddress.Y
        column = dgLog.CurrentCellAddress.X

        Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)

        Dim ss = MsgBox("você tem certeza que quer apagar o registro nº " & CStr(row), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        Dim dbLog As DAO.Database

        If ss <> MsgBoxResult.No Then

            If gstrFilePathLOG.Length > 0 Then
                ' The grid is emptied before the file changes and rebuilt from the file
                ' afterwards, so it never shows the old numbering.
                Me.dgLog.Rows.Clear()

                dbLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

                dbLog.Execute("DELETE * FROM " & strNomeComponetLOG & "_Log WHERE [Index] = " & row & "; ")

                dbLog.Execute("UPDATE " & strNomeComponetLOG & "_Log SET [Index] = [Index] - 1 WHERE [Index] > " & CStr(row) & "; ")

                dbLog.Close()

                Call Sub_ShowDataGridLog()

            End If

        End If

    End Sub

    Private Sub dgLog_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseMove
        Exit Sub
    End Sub

    Private Sub dgLog_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseClick
        ' Only a right click makes the delete item visible and attaches the context menu to the
        ' grid.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Sub_HabilitaDesabilitaMenuApagaReg(True)
            dgLog.ContextMenuStrip = MnuWBT306_DataLog
        End If

    End Sub
    ''' <summary>
    ''' After confirmation, copies every row with Selecionado = -1 (True in Jet) into the XS
    ''' linearization table through MDBFunInt_UpdateConfigWBT306. Each row's Index + 1 gives the
    ''' slot: XS goes to LINIXSnn and BrixMassa to LINOXSnn. Numbers below 10 get a leading zero, so
    ''' Index 0 becomes slot "01" and Index 11 becomes "12". Any exception shows one generic
    ''' message.
    ''' </summary>
    Private Sub cmbTransfLinXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransfLinXS.Click

        Dim CellIndex As String
        Dim CellIndexLinOut As String
        Dim ind As Integer
        Dim Index As Integer
        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String
        Dim dbLog As DAO.Database
        Dim rs_LOG As DAO.Recordset

        Dim SearchText As String
        Dim limit As Integer = 50 'A table linearizada tem 50 linhas
        Dim sent As New List(Of Integer)

        Try

            Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)

            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de linearização. Os dados de linearização XS existentes serão substituídos. Deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The file named in txtFilePath is used; if it is empty, OpenDatabase throws and the
            ' generic message is shown.
            dbLog = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            SearchText = "SELECT * FROM [" & strNomeComponetLOG & "_Log] WHERE Selecionado = -1 ORDER BY [Index] ASC  ; "

            rs_LOG = dbLog.OpenRecordset(SearchText, DAO.RecordsetTypeEnum.dbOpenDynaset)


            If Not rs_LOG.EOF Then

                While Not rs_LOG.EOF
                    ' Despite its prefix, strLinValue is a Single, so each stored value is
                    ' converted to single precision before it is written.
                    Dim strLinValue As Single

                    ind = rs_LOG.Fields("Index").Value + 1
                    ' Slot numbers already written are remembered so that the zeroing loop below
                    ' leaves them alone.
                    sent.Add(ind)

                    If ind < 10 Then
                        CellIndex = "LINIXS0" & CStr(ind)
                    Else
                        CellIndex = "LINIXS" & CStr(ind)
                    End If

                    strLinValue = 0
                    If IsDBNull(rs_LOG.Fields("XS").Value) Then
                        strLinValue = 0
                    Else
                        strLinValue = rs_LOG.Fields("XS").Value
                    End If

                    Call MDBFunInt_UpdateConfigWBT306(CellIndex, strLinValue)

                    If ind < 10 Then
                        CellIndexLinOut = "LINOXS0" & CStr(ind)
                    Else
                        CellIndexLinOut = "LINOXS" & CStr(ind)
                    End If

                    ' BrixMassa is used as the output value of the slot, paired with the row's XS
                    ' as its input.
                    If IsDBNull(rs_LOG.Fields("BrixMassa").Value) Then
                        strLinValue = 0
                    Else
                        strLinValue = rs_LOG.Fields("BrixMassa").Value
                    End If

                    Call MDBFunInt_UpdateConfigWBT306(CellIndexLinOut, strLinValue)


                    rs_LOG.MoveNext()

                End While

            End If
            rs_LOG.Close()
            dbLog.Close()

            ' Every slot no row was copied to is zeroed up to 50. Example: copied Indexes 0 and 3
            ' fill slots 1 and 4, so slots 2, 3 and 5 to 50 are set to 0. With no rows, slots 1 to
            ' 50 are all zeroed.
            For Index = 1 To limit
                If sent.Contains(Index) Then Continue For
                If Index < 10 Then
                    CellIndex = "LINIXS0" & CStr(Index)
                Else
                    CellIndex = "LINIXS" & CStr(Index)
                End If
                Call MDBFunInt_UpdateConfigWBT306(CellIndex, 0)

                If Index < 10 Then
                    CellIndexLinOut = "LINOXS0" & CStr(Index)
                Else
                    CellIndexLinOut = "LINOXS" & CStr(Index)
                End If
                Call MDBFunInt_UpdateConfigWBT306(CellIndexLinOut, 0)

            Next

            ' The configuration form's linearization grid is refilled only if that form is open,
            ' so it shows the new slot values.
            If MOD_General.MGE_CheckIsFormOpened("frmWBT306_Config") Then
                frmWBT306_Config.Sub_PopulateGridLin()
            End If

        Catch ex As Exception
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical) ' Para beta
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as the XS transfer but writes the RS field to LINIRSnn and BrixMassa to
    ''' LINORSnn. Slot numbering, the zero padding below 10 and the handling of selected rows are
    ''' all the same.
    ''' </summary>
    Private Sub cmbTransfLinRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransfLinRS.Click

        Dim CellIndex As String
        Dim CellIndexLinOut As String
        Dim ind As Integer
        Dim Index As Integer
        Dim lngIDprrog As Integer
        Dim strNomeComponetLOG As String
        Dim dbLog As DAO.Database
        Dim rs_LOG As DAO.Recordset

        Dim SearchText As String
        Dim limit As Integer = 50 'A table linearizada tem 50 linhas
        Dim sent As New List(Of Integer)

        Try
            Call Sub_GetIDandNomeEqui(lngIDprrog, strNomeComponetLOG)

            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de linearização. Os dados de linearização RS existentes serão substituídos. Deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If

            dbLog = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            SearchText = "SELECT * FROM [" & strNomeComponetLOG & "_Log] WHERE Selecionado = -1 ORDER BY [Index] ASC  ; "

            rs_LOG = dbLog.OpenRecordset(SearchText, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs_LOG.EOF Then

                While Not rs_LOG.EOF
                    Dim strLinValue As Single


                    ' Index 0 maps to slot 1, for example "LINIRS01", so the slot names are always
                    ' one above the log Index.
                    ind = rs_LOG.Fields("Index").Value + 1
                    sent.Add(ind)

                    If ind < 10 Then
                        CellIndex = "LINIRS0" & CStr(ind)
                    Else
                        CellIndex = "LINIRS" & CStr(ind)
                    End If

                    strLinValue = 0
                    If IsDBNull(rs_LOG.Fields("RS").Value) Then
                        strLinValue = 0
                    Else
                        strLinValue = rs_LOG.Fields("RS").Value
                    End If

                    Call MDBFunInt_UpdateConfigWBT306(CellIndex, strLinValue)

                    If ind < 10 Then
                        CellIndexLinOut = "LINORS0" & CStr(ind)
                    Else
                        CellIndexLinOut = "LINORS" & CStr(ind)
                    End If

                    If IsDBNull(rs_LOG.Fields("BrixMassa").Value) Then
                        strLinValue = 0
                    Else
                        strLinValue = rs_LOG.Fields("BrixMassa").Value
                    End If

                    Call MDBFunInt_UpdateConfigWBT306(CellIndexLinOut, strLinValue)

                    rs_LOG.MoveNext()

                End While

            End If

            rs_LOG.Close()
            dbLog.Close()

            ' As in the XS transfer, every slot no row was copied to is zeroed up to 50.
            For Index = 1 To limit
                If sent.Contains(Index) Then Continue For
                If Index < 10 Then
                    CellIndex = "LINIRS0" & CStr(Index)
                Else
                    CellIndex = "LINIRS" & CStr(Index)
                End If
                Call MDBFunInt_UpdateConfigWBT306(CellIndex, 0)

                If Index < 10 Then
                    CellIndexLinOut = "LINORS0" & CStr(Index)
                Else
                    CellIndexLinOut = "LINORS" & CStr(Index)
                End If
                Call MDBFunInt_UpdateConfigWBT306(CellIndexLinOut, 0)

            Next

            If MOD_General.MGE_CheckIsFormOpened("frmWBT306_Config") Then
                ' Refreshes the open configuration form so that its linearization grid shows the
                ' replaced RS values.
                frmWBT306_Config.Sub_PopulateGridLin()
            End If

        Catch ex As Exception
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical) ' Para Beta
            Exit Sub
        End Try

    End Sub
#Region "Botão Fechar"
    ''' <summary>
    ''' Closing the form does not clear gstrFilePathLOG, so the next load shows the same file.
    ''' </summary>
    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

#End Region

    Private Sub dgLog_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLog.SelectionChanged

    End Sub

End Class
