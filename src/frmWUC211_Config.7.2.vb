' Manages the linearization table and the second input's range and reference controls on a
' configuration form. The dgViewLin grid holds input/output point pairs in columns 1 and 2. Cell
' edits are checked and rounded to the decimal count chosen in cmbPontoDecimal. The move, insert
' and delete buttons first copy every row into the fdgvAuxLin array and then rewrite the grid from
' that snapshot, while sorting goes through a temporary DAO table LIN_Temp in gdbTrab. The range
' and reference combos read the RTTYP2 entry from the equipment's config table in Trab.mdb and,
' when the user's choice differs from it, flag the open file as changed through frmMain.
Imports DAO

Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks an edited cell in column 2 or later against bounds taken from the same row, with
    ''' column 3 as the lower bound and column 4 as the upper. A non-numeric or out-of-range entry
    ''' is replaced by 0. Any other value is rounded to cmbPontoDecimal.SelectedIndex decimal
    ''' places. When fblnCameFromAjustaMaxMinLin is True the range message is skipped, but the reset
    ''' to 0 still happens.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim lIntDecimal As Integer
        Dim lFltLinValor As Single
        Dim lFltLimMenor As Single
        Dim lFltLimMaior As Single


        ' RowIndex -1 is the header row, so header events are ignored along with the first two
        ' columns.
        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            dgViewLin.Refresh()

            lIntDecimal = Me.cmbPontoDecimal.SelectedIndex

            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            lFltLinValor = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            lFltLimMenor = dgViewLin.Rows(e.RowIndex).Cells(3).Value
            lFltLimMaior = dgViewLin.Rows(e.RowIndex).Cells(4).Value

            If lFltLinValor > lFltLimMaior Or lFltLinValor < lFltLimMenor Then
                If fblnCameFromAjustaMaxMinLin = False Then
                    MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                End If
                ' Writing 0 raises CellValueChanged again, so 0 is itself checked against the
                ' row's bounds on that pass.
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Exit Sub
            End If

            dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(lFltLinValor, lIntDecimal)
        End If
    End Sub

 
    Private Sub dgViewLin_CellContentClick_1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' inserido para não apresentar erro nos eventos referenciando esta sub

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDEntradaFreqMax.ValueChanged
        ' Nada a fazer. 
    End Sub

    ''' <summary>
    ''' Filters keystrokes so only Backspace (8), the digits 0 to 9 (codes 48 to 57) and the first
    ''' character of the UI culture's currency decimal separator reach the box.
    ''' </summary>
    Private Sub txtTotSP_Al1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim lShortDecimal, lShortKey As Short

        lShortDecimal = Asc(My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator)
        lShortKey = Asc(e.KeyChar)

        ' For example, with a comma separator, '7', ',' and Backspace pass, while '-', '.' and
        ' letters are replaced by Chr(0) with a beep, so a minus sign cannot be typed here.
        If (lShortKey <> 8) And (lShortKey <> lShortDecimal) And ((lShortKey > 47 And lShortKey < 58) = False) Then

            e.KeyChar = Chr(0)
            Beep()

        End If
    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Uses the same key filter as txtTotSP_Al1_KeyPress, so any change to the accepted keys has to
    ''' be made in both.
    ''' </summary>
    Private Sub txtTotSP_Al2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim lShortDecimal, lShortKey As Short

        lShortDecimal = Asc(My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator)
        lShortKey = Asc(e.KeyChar)
        If (lShortKey <> 8) And (lShortKey <> lShortDecimal) And ((lShortKey > 47 And lShortKey < 58) = False) Then

            e.KeyChar = Chr(0)
            Beep()

        End If
    End Sub

    Private Sub txtTotSP_Al2_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub chkLigaTot_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub cmdLimparTot_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub dgViewLin_CellContentClick_2(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellContentClick
        ' inserido para não apresentar erro nos eventos referenciando esta sub


    End Sub



    ''' <summary>
    ''' Checks edits in column 1 and later, where both value columns share a -30000 to 30000 window,
    ''' and rounds accepted values to the decimal count chosen in cmbPontoDecimal.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        Dim lIntDecimal As Integer
        Dim lFltLinValor As Single
        Dim lFltLimMenor As Single
        Dim lFltLimMaior As Single


        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLin.Refresh()

            ' SelectedIndex is used directly as the digit count for Math.Round, so index n means n
            ' decimals. With no selection it is -1, and Math.Round then raises
            ' ArgumentOutOfRangeException.
            lIntDecimal = Me.cmbPontoDecimal.SelectedIndex

            ' Setting the cell to 0 below raises CellValueChanged again. Because 0 is numeric and
            ' inside the window, that second pass ends by rounding it to 0.
            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            lFltLinValor = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            lFltLimMenor = 0
            lFltLimMaior = 0
            ' The column 1 test picks the window for the input column, but at present both
            ' branches give -30000 to 30000.
            If (e.ColumnIndex = 1) Then
                lFltLimMenor = -30000
                lFltLimMaior = 30000
            Else
                lFltLimMenor = -30000
                lFltLimMaior = 30000
            End If


            ' For example, 30000 is accepted, while 30000.5 is reset to 0 with a message naming
            ' the point label from column 0.
            If lFltLinValor > lFltLimMaior Or lFltLinValor < lFltLimMenor Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Exit Sub
            End If

            ' Math.Round rounds midpoints to even. For example, with two decimals 12.3456 becomes
            ' 12.35, and with zero decimals 2.5 becomes 2.
            dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(lFltLinValor, lIntDecimal)
        End If
    End Sub

    ''' <summary>
    ''' Updates the enabled state of the second input's limit spinners. When the user changes the
    ''' range, it also compares the combos with the stored RTTYP2 code and flags the file as changed
    ''' if they differ.
    ''' </summary>
    Private Sub cmbTRFaixa2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTRFaixa2.SelectedIndexChanged
        Dim lIntFaixa, lIntReferencia As Integer
        Dim lIntRefer, lIntFaix As Integer
        Dim lintEquipID As Integer
        Dim lstrNome As String = ""
        Dim lstrSQL As String
        Dim lfltTipoEntrada As Integer

        lIntRefer = 0
        lIntFaix = 0

        ' After this call lstrNome supplies the prefix of the table name, so the query reads the
        ' row from [<name>_Config].
        Sub_GetIDandNomeEqui(lintEquipID, lstrNome)

        lstrSQL = "SELECT * FROM [" & lstrNome & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
        ' The result is stored as an Integer and treated below as a code from 0 to 3.
        lfltTipoEntrada = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
        ' Choosing a range always enables the reference combo. The limit spinners are editable
        ' only while the reference combo is at index 1.
        Me.cmbTRReferencia2.Enabled = True
        If (Me.cmbTRReferencia2.SelectedIndex = 1) Then
            Me.nUpDwnLHigh2.Enabled = True
            Me.nUpDwnLLow2.Enabled = True
        Else
            Me.nUpDwnLHigh2.Enabled = False
            Me.nUpDwnLLow2.Enabled = False
        End If

        ' The Focused test limits the comparison to changes the user makes in this combo.
        ' Selections set by code while another control has focus never flag the file.
        If (Me.cmbTRFaixa2.Focused) Then
            ' The code splits into two bits: lIntRefer is 1 for codes 2 and 3, and lIntFaix is 1
            ' for codes 1 and 3. Codes outside 0 to 3 leave both at 0.
            If lfltTipoEntrada = 0 Then
                lIntRefer = 0
                lIntFaix = 0
            ElseIf lfltTipoEntrada = 1 Then
                lIntRefer = 0
                lIntFaix = 1
            ElseIf lfltTipoEntrada = 2 Then
                lIntRefer = 1
                lIntFaix = 0
            ElseIf lfltTipoEntrada = 3 Then
                lIntRefer = 1
                lIntFaix = 1
            End If
            ' lIntRefer is compared with cmbTRFaixa2 and lIntFaix with cmbTRReferencia2. For
            ' example, with code 2 the file is flagged unless cmbTRFaixa2 is at 1 and
            ' cmbTRReferencia2 is at 0, and only once a file has been opened or saved.
            If ((Me.cmbTRFaixa2.SelectedIndex <> lIntRefer) Or (Me.cmbTRReferencia2.SelectedIndex <> lIntFaix)) Then
                If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows cmbTRFaixa2_SelectedIndexChanged for the reference combo. It first sets the
    ''' spinners' enabled state from this combo, then runs the same RTTYP2 comparison when this
    ''' combo has focus.
    ''' </summary>
    Private Sub cmbTRReferencia2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTRReferencia2.SelectedIndexChanged
        Dim lIntRefer, lIntFaix As Integer
        Dim lintEquipID As Integer
        Dim lstrNome As String = ""
        Dim lstrSQL As String
        Dim lfltTipoEntrada As Integer

        If (Me.cmbTRReferencia2.SelectedIndex = 1) Then
            Me.nUpDwnLHigh2.Enabled = True
            Me.nUpDwnLLow2.Enabled = True
        Else
            Me.nUpDwnLHigh2.Enabled = False
            Me.nUpDwnLLow2.Enabled = False
        End If

        lIntRefer = 0
        lIntFaix = 0

        Sub_GetIDandNomeEqui(lintEquipID, lstrNome)

        lstrSQL = "SELECT * FROM [" & lstrNome & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
        lfltTipoEntrada = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

        If (Me.cmbTRReferencia2.Focused) Then
            If lfltTipoEntrada = 0 Then
                lIntRefer = 0
                lIntFaix = 0
            ElseIf lfltTipoEntrada = 1 Then
                lIntRefer = 0
                lIntFaix = 1
            ElseIf lfltTipoEntrada = 2 Then
                lIntRefer = 1
                lIntFaix = 0
            ElseIf lfltTipoEntrada = 3 Then
                lIntRefer = 1
                lIntFaix = 1
            End If
            If ((Me.cmbTRFaixa2.SelectedIndex <> lIntRefer) Or (Me.cmbTRReferencia2.SelectedIndex <> lIntFaix)) Then
                If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A value outside -30000 to 30000 shows string 225 offset by gintLanguage and resets the
    ''' spinner to 0. That reset raises ValueChanged again, and 0 passes the test.
    ''' </summary>
    Private Sub nUpDwnLHigh2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUpDwnLHigh2.ValueChanged
        Dim lFltLim As Single
        lFltLim = nUpDwnLHigh2.Value
        If lFltLim > 30000 Or lFltLim < -30000 Then
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLHigh2.Value = 0
            Exit Sub
        End If
    End Sub

    Private Sub nUpDwnLLow2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUpDwnLLow2.ValueChanged
        Dim lFltLim As Single
        lFltLim = nUpDwnLLow2.Value
        ' For sensor type index 8 the spinner's Minimum is lowered to -200 on every value change.
        ' The ±30000 test below does not depend on Minimum.
        If cmbTipoSensor.SelectedIndex = 8 Then
            nUpDwnLLow2.Minimum = -200
        End If
        If lFltLim > 30000 Or lFltLim < -30000 Then
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            ' Out-of-range values fall back to nUpDowIndMin.Value rather than 0.
            nUpDwnLLow2.Value = nUpDowIndMin.Value
            Exit Sub
        End If
    End Sub

    Private Sub nUpDwnVSeg1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUpDwnVSeg1Low.ValueChanged

    End Sub

    ''' <summary>
    ''' Swaps the current row's input/output pair with the row above and moves the current cell up
    ''' with it, so repeated clicks carry one pair toward the top. Column 0 is not swapped, so row
    ''' labels stay in place.
    ''' </summary>
    Private Sub cmdXS_MoveUPLine_Click(sender As System.Object, e As System.EventArgs) Handles cmd_MoveUPLine.Click
        Dim lIntRow As Integer
        Dim lIntColumn As Integer
        Dim lIntAux As Integer

        Try
            lIntRow = dgViewLin.CurrentCellAddress.Y
            lIntColumn = dgViewLin.CurrentCellAddress.X

            dgViewLin.Rows(lIntRow).Selected = True

            ' Row 0 has nothing above it, and -1 means there is no current cell.
            If lIntRow = 0 Or lIntRow = -1 Then Exit Sub


            Application.UseWaitCursor = True
            Dim lDgvAux As New DataGridView


            ' The snapshot reads both rows before either is written, which lets the swap need no
            ' temporary variable. fdgvAuxLin must have at least Rows.Count entries.
            For lIntAux = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(lIntAux).sintLinIn = dgViewLin.Rows(lIntAux).Cells(1).Value
                fdgvAuxLin(lIntAux).sintLinOut = dgViewLin.Rows(lIntAux).Cells(2).Value
            Next lIntAux

            dgViewLin.Rows(lIntRow - 1).Cells(1).Value = fdgvAuxLin(lIntRow).sintLinIn
            dgViewLin.Rows(lIntRow - 1).Cells(2).Value = fdgvAuxLin(lIntRow).sintLinOut

            dgViewLin.Rows(lIntRow).Cells(1).Value = fdgvAuxLin(lIntRow - 1).sintLinIn
            dgViewLin.Rows(lIntRow).Cells(2).Value = fdgvAuxLin(lIntRow - 1).sintLinOut
            ' Moving CurrentCell to column 0 of the target row keeps the focus on the pair that
            ' was moved.
            dgViewLin.CurrentCell = dgViewLin.Rows(lIntRow - 1).Cells(0)
            dgViewLin.Rows(lIntRow - 1).Selected = True
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the current pair with the row below, using the same snapshot-then-write steps as the
    ''' move-up button.
    ''' </summary>
    Private Sub cmdXS_MoveDownLine_Click(sender As System.Object, e As System.EventArgs) Handles cmd_MoveDownLine.Click
        Dim lIntRow As Integer
        Dim lIntColumn As Integer
        Dim lIntAux As Integer

        Try
            lIntRow = dgViewLin.CurrentCellAddress.Y
            lIntColumn = dgViewLin.CurrentCellAddress.X

            dgViewLin.Rows(lIntRow).Selected = True

            ' Row 19 is treated as the last row, so the grid is expected to have 20 rows. With
            ' more rows, row 19 still cannot move down.
            If lIntRow = 19 Or lIntRow = -1 Then Exit Sub


            Application.UseWaitCursor = True
            Dim lDgvAux As New DataGridView


            For lIntAux = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(lIntAux).sintLinIn = dgViewLin.Rows(lIntAux).Cells(1).Value
                fdgvAuxLin(lIntAux).sintLinOut = dgViewLin.Rows(lIntAux).Cells(2).Value
            Next lIntAux

            dgViewLin.Rows(lIntRow + 1).Cells(1).Value = fdgvAuxLin(lIntRow).sintLinIn
            dgViewLin.Rows(lIntRow + 1).Cells(2).Value = fdgvAuxLin(lIntRow).sintLinOut

            dgViewLin.Rows(lIntRow).Cells(1).Value = fdgvAuxLin(lIntRow + 1).sintLinIn
            dgViewLin.Rows(lIntRow).Cells(2).Value = fdgvAuxLin(lIntRow + 1).sintLinOut
            dgViewLin.CurrentCell = dgViewLin.Rows(lIntRow + 1).Cells(0)
            dgViewLin.Rows(lIntRow + 1).Selected = True
            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts an empty pair at the current row. Rows above it stay, the current row becomes 0/0,
    ''' and every row below takes the pair from the row above it, so the last row's pair is lost.
    ''' For example, pairs A,B,C,D with row 1 current become A,0,B,C.
    ''' </summary>
    Private Sub cmdAddLineDownXS_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddLineDown.Click
        Dim lIntRow As Integer
        Dim lIntColumn As Integer
        Dim lIntAux As Integer

        Try
            lIntRow = dgViewLin.CurrentCellAddress.Y
            lIntColumn = dgViewLin.CurrentCellAddress.X



            If MsgBox("Os valores de linearização serão deslocados para baixo. Portanto, o último ponto será perdido. Você deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If


            Application.UseWaitCursor = True
            Dim lDgvAux As New DataGridView

            For lIntAux = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(lIntAux).sintLinIn = dgViewLin.Rows(lIntAux).Cells(1).Value
                fdgvAuxLin(lIntAux).sintLinOut = dgViewLin.Rows(lIntAux).Cells(2).Value
            Next lIntAux

            For lIntAux = 0 To dgViewLin.Rows.Count - 1
                ' Row indexes are compared with the pre-insert snapshot, so each later row is
                ' filled from fdgvAuxLin(lIntAux - 1) and not from a grid cell that has already
                ' been overwritten.
                If lIntAux >= lIntRow Then
                    If lIntAux = lIntRow Then
                        dgViewLin.Rows(lIntAux).Cells(1).Value = 0
                        dgViewLin.Rows(lIntAux).Cells(2).Value = 0
                    ElseIf lIntAux > lIntRow Then
                        dgViewLin.Rows(lIntAux).Cells(1).Value = fdgvAuxLin(lIntAux - 1).sintLinIn
                        dgViewLin.Rows(lIntAux).Cells(2).Value = fdgvAuxLin(lIntAux - 1).sintLinOut

                    End If
                End If
            Next lIntAux
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the current row's pair by moving each later pair up one row and zeroing the last
    ''' row. For example, A,B,C,D with row 1 current becomes A,C,D,0, while column 0 labels stay
    ''' unchanged.
    ''' </summary>
    Private Sub cmdDelLineXS_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelLine.Click
        Dim lIntRow As Integer
        Dim lIntColumn As Integer
        Dim lIntAux As Integer

        Try
            lIntRow = dgViewLin.CurrentCellAddress.Y
            lIntColumn = dgViewLin.CurrentCellAddress.X

            If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If


            Application.UseWaitCursor = True
            Dim lDgvAux As New DataGridView

            For lIntAux = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(lIntAux).sintLinIn = dgViewLin.Rows(lIntAux).Cells(1).Value
                fdgvAuxLin(lIntAux).sintLinOut = dgViewLin.Rows(lIntAux).Cells(2).Value
            Next lIntAux

            For lIntAux = 0 To dgViewLin.Rows.Count - 1
                ' The last-row test comes first, so fdgvAuxLin(lIntAux + 1) is never read beyond
                ' the final row.
                If lIntAux = dgViewLin.Rows.Count - 1 Then
                    dgViewLin.Rows(lIntAux).Cells(1).Value = 0
                    dgViewLin.Rows(lIntAux).Cells(2).Value = 0
                ElseIf lIntAux >= lIntRow Then
                    dgViewLin.Rows(lIntAux).Cells(1).Value = fdgvAuxLin(lIntAux + 1).sintLinIn
                    dgViewLin.Rows(lIntAux).Cells(2).Value = fdgvAuxLin(lIntAux + 1).sintLinOut
                Else
                    ' nada fazer
                End If
            Next lIntAux
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Sorts the first N pairs by input value in ascending order. It copies them into a fresh
    ''' LIN_Temp table, reads them back with ORDER BY LININ, and writes them over the same rows.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLIN_XS_Click(sender As System.Object, e As System.EventArgs) Handles cmdOrdenarCrescenteLININ.Click
        Dim lstrTestTipo As String
        Dim lintPontoAtual As Integer
        Dim lintPontoFinal As Integer
        Dim lrstTemp As Recordset
        Dim ldbTemp As TableDef
        Dim lfldTemp As DAO.Field
        Dim lstrSQL As String

        Try
            ' ordena cresecentes
            lintPontoFinal = 20
            Try
                ' The answer is a 1-based point count with a default of 15, and subtracting 1
                ' gives the last zero-based row. Text that cannot be converted to Integer,
                ' including the empty string returned on Cancel, ends the operation with a
                ' message.
                lintPontoFinal = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                lintPontoFinal = lintPontoFinal - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor() = True
            ' ModSub_DeletaTabela is called on LIN_Temp before a TableDef with that same name is
            ' appended again below.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Create a table definition.
            ldbTemp = New DAO.TableDef()
            ldbTemp.Name = "LIN_Temp"

            ' Create the fields.
            lfldTemp = New DAO.Field()
            lfldTemp.Name = "LININ"
            ' dbSingle holds the ±30000 grid range together with the decimal places.
            lfldTemp.Type = DAO.DataTypeEnum.dbSingle
            lfldTemp.Size = 4
            ldbTemp.Fields.Append(lfldTemp)

            lfldTemp = New DAO.Field()
            lfldTemp.Name = "LINOUT"
            lfldTemp.Type = DAO.DataTypeEnum.dbSingle
            lfldTemp.Size = 4
            ldbTemp.Fields.Append(lfldTemp)

            ' Appending the TableDef creates the LIN_Temp table in gdbTrab with the two Single
            ' fields.
            gdbTrab.TableDefs.Append(ldbTemp)

            lrstTemp = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)
            Try
                ' Only rows 0 to lintPontoFinal are copied, and each record holds an input
                ' together with its output, so pairs stay together when sorted. For example, an
                ' answer of 15 sorts rows 0 to 14 and leaves rows 15 to 19 untouched.
                For lintPontoAtual = 0 To lintPontoFinal
                    lrstTemp.AddNew()
                    lrstTemp.Fields("LININ").Value = dgViewLin.Rows(lintPontoAtual).Cells(1).Value
                    lrstTemp.Fields("LINOUT").Value = dgViewLin.Rows(lintPontoAtual).Cells(2).Value
                    lrstTemp.Update()
                Next lintPontoAtual
            Finally
                ' The Finally block closes the recordset even when reading a grid row fails, such
                ' as when the count is larger than the number of rows. The outer Catch then shows
                ' the failure message.
                lrstTemp.Close()
            End Try

            ' faz a consulta
            lstrSQL = "SELECT * FROM LIN_Temp ORDER BY LININ ASC ;"

            ' abre a tabela
            lrstTemp = gdbTrab.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)

            ' Sorted records are written back from row 0 in order, so the sorted block replaces
            ' exactly the rows it came from. Each write raises CellValueChanged, so every value is
            ' checked and rounded again.
            If Not lrstTemp.EOF Then
                Dim lintCont As Integer
                lintCont = 0
                Do While Not lrstTemp.EOF
                    dgViewLin.Rows(lintCont).Cells(1).Value = lrstTemp.Fields("LININ").Value
                    dgViewLin.Rows(lintCont).Cells(2).Value = lrstTemp.Fields("LINOUT").Value
                    lrstTemp.MoveNext()
                    lintCont = lintCont + 1
                Loop
            End If

            lrstTemp.Close()
            Application.UseWaitCursor() = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Runs the same steps as the ascending sort but reads the pairs back with ORDER BY LININ DESC.
    ''' Any change to the LIN_Temp layout has to be made in both handlers.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLIN_XS_Click(sender As System.Object, e As System.EventArgs) Handles cmdOrdenarDecrescenteLININ.Click
        Dim lstrTestTipo As String
        Dim lintPontoAtual As Integer
        Dim lintPontoFinal As Integer
        Dim lrstTemp As Recordset
        Dim ldbTemp As TableDef
        Dim lfldTemp As DAO.Field
        Dim lstrSQL As String

        Try
            lintPontoFinal = 20
            Try
                lintPontoFinal = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                lintPontoFinal = lintPontoFinal - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor() = True
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Create a table definition.
            ldbTemp = New DAO.TableDef()
            ldbTemp.Name = "LIN_Temp"

            ' Create the fields.
            lfldTemp = New DAO.Field()
            lfldTemp.Name = "LININ"
            lfldTemp.Type = DAO.DataTypeEnum.dbSingle
            lfldTemp.Size = 4
            ldbTemp.Fields.Append(lfldTemp)

            lfldTemp = New DAO.Field()
            lfldTemp.Name = "LINOUT"
            lfldTemp.Type = DAO.DataTypeEnum.dbSingle
            lfldTemp.Size = 4
            ldbTemp.Fields.Append(lfldTemp)

            gdbTrab.TableDefs.Append(ldbTemp)

            lrstTemp = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)
            Try
                For lintPontoAtual = 0 To lintPontoFinal
                    lrstTemp.AddNew()
                    lrstTemp.Fields("LININ").Value = dgViewLin.Rows(lintPontoAtual).Cells(1).Value
                    lrstTemp.Fields("LINOUT").Value = dgViewLin.Rows(lintPontoAtual).Cells(2).Value
                    lrstTemp.Update()
                Next lintPontoAtual
            Finally
                lrstTemp.Close()
            End Try

            ' faz a consulta
            lstrSQL = "SELECT * FROM LIN_Temp ORDER BY LININ DESC ;"

            ' abre a tabela
            lrstTemp = gdbTrab.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)

            ' An empty table, which only occurs when no rows were copied, leaves the grid
            ' unchanged.
            If Not lrstTemp.EOF Then
                Dim lintCont As Integer
                lintCont = 0
                Do While Not lrstTemp.EOF
                    dgViewLin.Rows(lintCont).Cells(1).Value = lrstTemp.Fields("LININ").Value
                    dgViewLin.Rows(lintCont).Cells(2).Value = lrstTemp.Fields("LINOUT").Value
                    lrstTemp.MoveNext()
                    lintCont = lintCont + 1
                Loop
            End If
            lrstTemp.Close()
            Application.UseWaitCursor() = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Class
