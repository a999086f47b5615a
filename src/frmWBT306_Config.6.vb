' Event handlers for a configuration form: they validate and edit two linearization grids, keep
' the retransmission and alarm controls consistent, and queue a password command for the device.
' In each grid, column 0 holds a row label, column 1 an input value and column 2 an output value.
' The row insert and delete handlers first copy both value columns into the shared buffer
' fdgvAuxLin and then write shifted values back, so that buffer must hold at least as many entries
' as the grid has rows. User messages come from GetStrings at a base index plus gintLanguage.
' Option Compare Text makes every string comparison in the file case-insensitive.
Option Compare Text

Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates each edit to a value column (column 1 or later) of the RS grid. A non-numeric
    ''' value is replaced by 0, and an out-of-range value is reset to 0. Any other value is rounded
    ''' to the number of decimals picked in cmbPontoDecimal. Each write here raises this event
    ''' again. The second pass sees a numeric, in-range value and so ends after at most one more
    ''' rounding write.
    ''' </summary>
    Private Sub dgViewLinRS_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinRS.CellValueChanged
        'Se a edição acontecer em uma coluna de valores e em uma linha válida
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            Me.dgViewLinRS.Refresh()
            ' Read before validating, because this index is later used directly as the digit count
            ' for Math.Round.
            Dim intIndexCombo As Integer = cmbPontoDecimal.SelectedIndex
            If Not IsNumeric(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                ' The reset value 0 re-enters this handler, passes both checks and is kept.
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If
            ' The cell Object is converted implicitly to Single. This works because IsNumeric has
            ' just accepted it.
            Dim sngValor As Single = dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim sngValorMIN As Single = 0.0
            Dim sngValorMAX As Single = 0.0
            ' Both branches give the same limits, so every value column accepts -30000 to 30000.
            ' For example, 30000 is kept and 30000.5 is reset to 0.
            If e.ColumnIndex = 1 Then
                sngValorMIN = -30000.0
                sngValorMAX = 30000.0
            Else
                sngValorMIN = -30000.0
                sngValorMAX = 30000.0
            End If

            If sngValor > sngValorMAX Or sngValor < sngValorMIN Then
                ' The message places the row label from column 0 between two copies of string 524
                ' for the current language.
                MsgBox(GetStrings(524 + gintLanguage) & " " & dgViewLinRS.Rows(e.RowIndex).Cells(0).Value & " " & GetStrings(524 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' The decimal-point combo index is used as the number of decimals. With index 2,
                ' 12.3456 becomes 12.35. Math.Round accepts only 0 to 15 digits, so the combo must
                ' have a selection.
                ' Mono raises CellValueChanged for every write, equal or not: write back only a changed value.
                If Not Object.Equals(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Math.Round(sngValor, intIndexCombo)) Then dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngValor, intIndexCombo)
            End If
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub cmbTRReferencia2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia2.SelectedIndexChanged

        ' Index 1 of the reference combo is the only choice that lets the user edit the low and
        ' high retransmission limits. Any other index locks both limits.
        If cmbTRReferencia2.SelectedIndex = 1 Then
            nUDLowR2.Enabled = True
            nUDHighR2.Enabled = True
        Else
            nUDLowR2.Enabled = False
            nUDHighR2.Enabled = False

            'Adicionado em 23/04/08
            'Não habilita limite haja vista não ter informações quando seleciona-se variável retransmitida com a configuração de inderterminação
            If cmbVarRetr2.SelectedIndex = 5 Then
                'Habilita adequa limites superior e inferior ao do equipamento
                nUDLowR2.Maximum = nUpDowIndMin.Maximum
                ' Maximum and Minimum are copied before Value, because NumericUpDown rejects a
                ' Value outside Minimum to Maximum. DecimalPlaces is also copied so the limits
                ' show the same precision as the indicator range.
                nUDLowR2.Minimum = nUpDowIndMin.Minimum
                nUDLowR2.DecimalPlaces = nUpDowIndMin.DecimalPlaces
                nUDLowR2.Value = nUpDowIndMin.Value
                nUDHighR2.Maximum = nUpDowIndMax.Maximum
                nUDHighR2.Minimum = nUpDowIndMax.Minimum
                nUDHighR2.DecimalPlaces = nUpDowIndMax.DecimalPlaces
                nUDHighR2.Value = nUpDowIndMax.Value
            End If
        End If

        Dim intTRFaixa2_DB As Integer = 0
        Dim intTReferencia2_DB As Integer = 0
        Dim intTRET_DB As Integer = 9
        Dim strDBQuery As String
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        ' Fills the equipment ID and name by reference. The name picks the table that holds this
        ' equipment's configuration.
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' The table name is built as "<equipment name>_Config" inside square brackets, and the
        ' query selects the row whose Mnemonico is TRET.
        strDBQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TRET' ;"
        ' The default of 9 is replaced by whatever stored TRET value the lookup returns.
        intTRET_DB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strDBQuery, "Mnemonico")

        ' Only a change made while this combo has focus is compared with the database.
        ' Programmatic changes, such as cmbVarRetr2 forcing index 1, never mark the file as
        ' modified.
        If cmbTRReferencia2.Focused = True Then
            ' The stored TRET packs two selections: range in the high bit and reference in the low
            ' bit. For example, 0 gives (0,0), 1 gives (0,1), 2 gives (1,0) and 3 gives (1,1). Any
            ' value outside 0 to 3 leaves both at 0.
            If intTRET_DB = 0 Then
                intTRFaixa2_DB = 0
                intTReferencia2_DB = 0
            ElseIf intTRET_DB = 1 Then
                intTRFaixa2_DB = 0
                intTReferencia2_DB = 1
            ElseIf intTRET_DB = 2 Then
                intTRFaixa2_DB = 1
                intTReferencia2_DB = 0
            ElseIf intTRET_DB = 3 Then
                intTRFaixa2_DB = 1
                intTReferencia2_DB = 1
            End If

            ' If either combo differs from what TRET encodes, the main form is told the
            ' configuration changed. This happens only when a file is open or has been saved.
            If (cmbTRFaixa2.SelectedIndex <> intTRFaixa2_DB) Or (cmbTRReferencia2.SelectedIndex <> intTReferencia2_DB) Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then Call frmMain.Sub_IndicarMudanca(True)
            End If

        End If


    End Sub

    Private Sub cmbTRFaixa2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa2.SelectedIndexChanged
    End Sub

    Private Sub nUpDwnLHigh2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub nUpDwnLLow2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tabRetrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabRetrans.Click
    End Sub

    Private Sub cmdPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPassword.Click
        ' Does nothing unless bit 0 of gintOnLineStatus is set.
        If (gintOnLineStatus And 1) <> 0 Then
            Dim Password As String

            Password = InputBox("Please entry with a valid password:", "Password")
            ' Compares against a fixed code, ignoring case. Only a matching entry is stored in
            ' gintSenhaCalibWBT306 through an implicit conversion. A wrong entry or a cancelled
            ' box shows an error and queues nothing.
            If StrComp(Password, "9999", CompareMethod.Text) = 0 Then
                gintSenhaCalibWBT306 = Password
            Else
                MsgBox("Wrong password!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' A call with a Nothing sender or e stores the password but queues no command. Code
            ' can call this handler that way to set the password alone.
            If sender Is Nothing OrElse e Is Nothing Then Exit Sub

            Dim lngCont As Long
            Dim strSend As String = ""
            Dim strDados As String = ""

            ' The command carries four NUL data characters after the command character.
            strDados = vbNullChar & vbNullChar & vbNullChar & vbNullChar

            ' Grows the global send queue by one slot, keeping the queued entries, and fills the
            ' new last slot. The queue must already be dimensioned, because UBound is taken on it.
            ReDim Preserve gAsyncCmmdSend(UBound(gAsyncCmmdSend) + 1)
            lngCont = UBound(gAsyncCmmdSend)

            ' The frame is: device ID, "@", the password as high byte then low byte, "7", then the
            ' four NULs, for nine characters in all. For example, a stored value of 1000 gives
            ' Chr(3) and then Chr(232), because 1000 \ 256 = 3 and 1000 Mod 256 = 232.
            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & "7" & strDados

            gAsyncCmmdSend(lngCont).Buffer = strSend
            ' TimeOut and CommandIndex are stored with the frame for the code that processes
            ' gAsyncCmmdSend.
            gAsyncCmmdSend(lngCont).TimeOut = 1000
            gAsyncCmmdSend(lngCont).CommandIndex = 522
        End If
    End Sub

    Private Sub optMassaA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMassaA.CheckedChanged

    End Sub

    Private Sub cmbVarRetr1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarRetr1.SelectedIndexChanged

        ' Every listed variable forces reference index 1. Indexes 0 to 4 then lock the reference
        ' combo, while 5 and 6 leave it editable. Any other index, such as -1 when nothing is
        ' selected, leaves the combo untouched.
        Select Case cmbVarRetr1.SelectedIndex
            Case 0
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 1
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 2
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 3
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 4
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = False
            Case 5
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = True
            Case 6
                cmbTRReferencia1.SelectedIndex = 1
                cmbTRReferencia1.Enabled = True
                'Adicionado em 16/05/08 para que seja possível enviar o dado retransmitido na grandeza "RESULTADO VAL"
        End Select

        ' The RetVal group is enabled when either retransmission uses variable 6. The same check
        ' is repeated in cmbVarRetr2_SelectedIndexChanged, so the group stays right whichever
        ' combo changes.
        If cmbVarRetr1.SelectedIndex = 6 Or cmbVarRetr2.SelectedIndex = 6 Then 'Se selecionado resultado val para a retransmissão1 ou na 2
            gbRetVal.Enabled = True
        Else
            gbRetVal.Enabled = False
        End If

    End Sub

    Private Sub cmbVarAlarm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarAlarm1.SelectedIndexChanged
        'Alterado em 26/02/08 pois o setpoint estava com limites máximo e mínimo acima do permitido. Máximo 30000 e Mínimo -30000
        'Verificação inserida para correção do bug
        If cmbVarAlarm1.SelectedIndex = 5 Then
            ' For alarm variable 5, the setpoint is limited to the indicator range, whichever way
            ' round it was entered. For example, IndMin 500 and IndMax 100 give a setpoint range
            ' of 100 to 500. NumericUpDown pulls the current Value into the new range.
            If nUpDowIndMax.Value < nUpDowIndMin.Value Then
                nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
                nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            Else
                nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
                nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            End If
        Else
            ' Every other alarm variable uses the fixed range of -30000 to 30000.
            nUpDowSetPoint1.Maximum = 30000
            nUpDowSetPoint1.Minimum = -30000
        End If
    End Sub

    Private Sub cmbVarRetr2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarRetr2.SelectedIndexChanged

        Select Case cmbVarRetr2.SelectedIndex
            Case 0
                ' Forcing index 1 raises cmbTRReferencia2_SelectedIndexChanged if the index
                ' actually changes. That handler then enables nUDLowR2 and nUDHighR2, because
                ' index 1 unlocks the limits.
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 1
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 2
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 3
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 4
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = False
            Case 5
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = True
            Case 6
                cmbTRReferencia2.SelectedIndex = 1
                cmbTRReferencia2.Enabled = True
                'Adicionado em 16/05/08 para que seja possível enviar o dado retransmitido na grandeza "RESULTADO VAL"
        End Select


        ' Same shared rule as in the cmbVarRetr1 handler: the group is enabled if either
        ' retransmission uses variable 6.
        If cmbVarRetr1.SelectedIndex = 6 Or cmbVarRetr2.SelectedIndex = 6 Then 'Se selecionado resultado val para a retransmissão1 ou na 2
            gbRetVal.Enabled = True
        Else
            gbRetVal.Enabled = False
        End If

    End Sub

    Private Sub nUpDowSetPoint1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint1.ValueChanged

    End Sub

    Private Sub cmbVarAlarm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarAlarm2.SelectedIndexChanged
        'Alterado em 26/02/08 pois o setpoint estava com limites máximo e mínimo acima do permitido. Máximo 30000 e Mínimo -30000
        'Verificação inserida para correção do bug
        If cmbVarAlarm2.SelectedIndex = 5 Then
            ' Same ordering of the indicator limits as for setpoint 1, applied here to setpoint 2.
            If nUpDowIndMax.Value < nUpDowIndMin.Value Then
                nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
                nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
            Else
                nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
                nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
            End If
        Else
            nUpDowSetPoint2.Maximum = 30000
            nUpDowSetPoint2.Minimum = -30000
        End If
    End Sub

    Private Sub optCtlrXSHabilita_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCtlrXSHabilita.CheckedChanged

    End Sub

    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged

    End Sub

    ''' <summary>
    ''' Applies the factor typed in txtFatorMulRS to column 2 of the RS grid. Multiply changes every
    ''' row, while add and subtract change only rows whose column 1 value is above 0. For example,
    ''' with factor 2 in add mode, a row with input 0 keeps its output, and a row with input 5 and
    ''' output 10 becomes 12. Each write passes through dgViewLinRS_CellValueChanged, which checks
    ''' the range and rounds.
    ''' </summary>
    Private Sub cmdFatorMul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulRS.Click
        If Not IsNumeric(txtFatorMulRS.Text) Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation, Nothing)
            ' Non-numeric text is reset to the neutral factor 1 and the grid is left unchanged.
            txtFatorMulRS.Text = 1
        Else
            Dim sngAux As Single
            Dim ucont As Byte
            Try
                ' The counter runs from 1, so each row is addressed as ucont - 1.
                For ucont = 1 To dgViewLinRS.Rows.Count
                    sngAux = dgViewLinRS.Rows(ucont - 1).Cells(2).Value
                    If radioFatorMulRS.Checked = True Then dgViewLinRS.Rows(ucont - 1).Cells(2).Value = (sngAux * (CDbl(txtFatorMulRS.Text)))
                    If radioFatorAdiRS.Checked = True And dgViewLinRS.Rows(ucont - 1).Cells(1).Value > 0 Then dgViewLinRS.Rows(ucont - 1).Cells(2).Value = (sngAux + (CDbl(txtFatorMulRS.Text)))
                    If radioFatorSubRS.Checked = True And dgViewLinRS.Rows(ucont - 1).Cells(1).Value > 0 Then dgViewLinRS.Rows(ucont - 1).Cells(2).Value = (sngAux - (CDbl(txtFatorMulRS.Text)))
                Next ucont
            Catch ex As Exception
                ' An exception stops the loop at the failing row. Rows already changed keep their
                ' new values, and the factor box is still reset below.
                MessageBox.Show(ex.Message)
            End Try
            dgViewLinRS.Update()
            ' Resets the factor to 1 after each use, so pressing the button again multiplies by 1
            ' unless a new factor is typed.
            txtFatorMulRS.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' Same multiply, add or subtract operation, applied to column 2 of the XS grid with its own
    ''' factor box and option buttons.
    ''' </summary>
    Private Sub cmdFatorMulXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulXS.Click
        If Not IsNumeric(txtFatorMulXS.Text) Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation, Nothing)
            txtFatorMulXS.Text = 1
        Else
            Dim sngAux As Single
            Dim ucont As Byte
            Try
                For ucont = 1 To dgViewLinXS.Rows.Count
                    sngAux = dgViewLinXS.Rows(ucont - 1).Cells(2).Value
                    If radioFatorMulXS.Checked = True Then dgViewLinXS.Rows(ucont - 1).Cells(2).Value = (sngAux * (CDbl(txtFatorMulXS.Text)))
                    If radioFatorAdiXS.Checked = True And dgViewLinXS.Rows(ucont - 1).Cells(1).Value > 0 Then dgViewLinXS.Rows(ucont - 1).Cells(2).Value = (sngAux + (CDbl(txtFatorMulXS.Text)))
                    If radioFatorSubXS.Checked = True And dgViewLinXS.Rows(ucont - 1).Cells(1).Value > 0 Then dgViewLinXS.Rows(ucont - 1).Cells(2).Value = (sngAux - (CDbl(txtFatorMulXS.Text)))
                Next ucont
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            dgViewLinXS.Update()
            txtFatorMulXS.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' Opens a blank row at the current XS row by shifting every row above it up by one. The top
    ''' row's values are dropped, and rows below the current one are not touched. For example,
    ''' a,b,c,d with current row 2 becomes b,c,0,d. With no current cell, Y is -1 and no row
    ''' changes.
    ''' </summary>
    Private Sub MnuAddLineUpXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddLineUpXS.Click
        Dim xC As Integer
        Dim yLin, xColu As Integer
        Dim R As Integer

        yLin = dgViewLinXS.CurrentCellAddress.Y 'get LastSelected Row
        xColu = dgViewLinXS.CurrentCellAddress.X

        ' Any answer other than No goes ahead with the shift.
        R = MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question Or vbYesNo)

        If R = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim dgVAux As New DataGridView
        'copy cells for the auxiliary data window
        For xC = 0 To dgViewLinXS.Rows.Count - 1
            ' Snapshots both value columns so every row is written from the values as they were
            ' before the shift.
            fdgvAuxLin(xC).sintLinIn = dgViewLinXS.Rows(xC).Cells(1).Value
            fdgvAuxLin(xC).sintLinOut = dgViewLinXS.Rows(xC).Cells(2).Value
        Next xC

        'Move values to datagrid view
        For xC = 0 To dgViewLinXS.Rows.Count - 1
            If (xC < yLin) Then
                dgViewLinXS.Rows(xC).Cells(1).Value = fdgvAuxLin(xC + 1).sintLinIn
                dgViewLinXS.Rows(xC).Cells(2).Value = fdgvAuxLin(xC + 1).sintLinOut
            ElseIf (xC = yLin) Then
                dgViewLinXS.Rows(xC).Cells(1).Value = 0
                dgViewLinXS.Rows(xC).Cells(2).Value = 0
            ElseIf (xC > yLin) Then
                'Keep datagrid rows with original values
            End If
        Next xC
    End Sub

    Private Sub dgViewLinRS_Click(sender As System.Object, e As System.EventArgs) Handles dgViewLinRS.Click

    End Sub

    ''' <summary>
    ''' A right click enables the RS popup menu items and attaches that menu to the grid.
    ''' </summary>
    Private Sub dgViewLinRS_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dgViewLinRS.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Sub_HabilitaDesabilitaMenuPopUpRS(True)
            dgViewLinRS.ContextMenuStrip = Me.MnuWBT306_AddLineRS
        End If
    End Sub

    ''' <summary>
    ''' The same right-click handling for the XS grid and its own popup menu.
    ''' </summary>
    Private Sub dgViewLinXS_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dgViewLinXS.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Sub_HabilitaDesabilitaMenuPopUpXS(True)
            dgViewLinXS.ContextMenuStrip = Me.MnuWBT306_AddLineXS
        End If
    End Sub

    Private Sub dgViewLinXS_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles dgViewLinXS.DragOver

    End Sub

    ''' <summary>
    ''' Writes the current XS row and column to the console. Both are -1 when there is no current
    ''' cell.
    ''' </summary>
    Private Sub dgViewLinXS_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgViewLinXS.SelectionChanged
        Dim YlinDgvLin As Integer
        Dim xColuDgvLin As Integer

        YlinDgvLin = dgViewLinXS.CurrentCellAddress.Y 'get LastSelected Row
        xColuDgvLin = dgViewLinXS.CurrentCellAddress.X ' get LastSelectedColumn

        Console.WriteLine(YlinDgvLin.ToString + " " + xColuDgvLin.ToString)

    End Sub

    Private Sub dgViewLinXS_MouseLeave(sender As Object, e As System.EventArgs) Handles dgViewLinXS.MouseLeave

    End Sub

    ''' <summary>
    ''' Handles both the menu item and the button. It opens a blank row at the current XS row by
    ''' shifting that row and every row after it down by one. The last row's values are dropped. For
    ''' example, a,b,c,d with current row 1 becomes a,0,b,c. A wait cursor is shown while the rows
    ''' are rewritten.
    ''' </summary>
    Private Sub MnuAddLineDownXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddLineDownXS.Click, cmdAddLineDownXS.Click
        Dim xC As Integer
        Dim yLin, xColu As Integer
        Dim R As Integer

        yLin = dgViewLinXS.CurrentCellAddress.Y 'get LastSelected Row
        xColu = dgViewLinXS.CurrentCellAddress.X

        R = MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question Or vbYesNo)

        If R = MsgBoxResult.No Then
            Exit Sub
        End If
        Application.UseWaitCursor = True 'hourglass the mouse pointer
        Dim dgVAux As New DataGridView
        'copy cells for the auxiliary data window
        For xC = 0 To dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(xC).sintLinIn = dgViewLinXS.Rows(xC).Cells(1).Value
            fdgvAuxLin(xC).sintLinOut = dgViewLinXS.Rows(xC).Cells(2).Value
        Next xC

        'Move values to datagrid view
        For xC = 0 To dgViewLinXS.Rows.Count - 1
            ' Rows above the current one jump straight to the end of the loop and keep their
            ' values.
            If (xC < yLin) Then
                'Keep datagrid rows with original values
                GoTo JumpHere2
            ElseIf (xC = yLin) Then
                dgViewLinXS.Rows(xC).Cells(1).Value = 0
                dgViewLinXS.Rows(xC).Cells(2).Value = 0
            ElseIf (xC > yLin) Then
                ' Reads from the snapshot rather than the grid, because the row above has already
                ' been overwritten during this loop.
                dgViewLinXS.Rows(xC).Cells(1).Value = fdgvAuxLin(xC - 1).sintLinIn
                dgViewLinXS.Rows(xC).Cells(2).Value = fdgvAuxLin(xC - 1).sintLinOut
            End If
JumpHere2:
        Next xC
        Application.UseWaitCursor = False  'stop the hourglass at the mouse pointer
    End Sub

    ''' <summary>
    ''' The same upward shift as MnuAddLineUpXS_Click, applied to the RS grid. Each write also
    ''' passes through dgViewLinRS_CellValueChanged, and the written zeros pass its checks
    ''' unchanged.
    ''' </summary>
    Private Sub MnuAddLineUpRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xC As Integer
        Dim yLin, xColu As Integer
        Dim R As Integer

        yLin = dgViewLinRS.CurrentCellAddress.Y 'get LastSelected Row
        xColu = dgViewLinRS.CurrentCellAddress.X

        R = MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question Or vbYesNo)

        If R = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim dgVAux As New DataGridView
        'copy cells for the auxiliary data window
        For xC = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(xC).sintLinIn = dgViewLinRS.Rows(xC).Cells(1).Value
            fdgvAuxLin(xC).sintLinOut = dgViewLinRS.Rows(xC).Cells(2).Value
        Next xC

        'Move values to datagrid view
        For xC = 0 To dgViewLinRS.Rows.Count - 1
            If (xC < yLin) Then
                dgViewLinRS.Rows(xC).Cells(1).Value = fdgvAuxLin(xC + 1).sintLinIn
                dgViewLinRS.Rows(xC).Cells(2).Value = fdgvAuxLin(xC + 1).sintLinOut
            ElseIf (xC = yLin) Then
                dgViewLinRS.Rows(xC).Cells(1).Value = 0
                dgViewLinRS.Rows(xC).Cells(2).Value = 0
            ElseIf (xC > yLin) Then
                'Keep datagrid rows with original values
            End If
        Next xC
    End Sub

    ''' <summary>
    ''' The same downward shift as MnuAddLineDownXS_Click, applied to the RS grid, without changing
    ''' the cursor.
    ''' </summary>
    Private Sub MnuAddLineDownRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim xC As Integer
        Dim yLin, xColu As Integer
        Dim R As Integer

        yLin = dgViewLinRS.CurrentCellAddress.Y 'get LastSelected Row
        xColu = dgViewLinRS.CurrentCellAddress.X

        R = MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question Or vbYesNo)

        If R = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim dgVAux As New DataGridView
        'copy cells for the auxiliary data window
        For xC = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(xC).sintLinIn = dgViewLinRS.Rows(xC).Cells(1).Value
            fdgvAuxLin(xC).sintLinOut = dgViewLinRS.Rows(xC).Cells(2).Value
        Next xC

        'Move values to datagrid view
        For xC = 0 To dgViewLinRS.Rows.Count - 1
            If (xC < yLin) Then
                'Keep datagrid rows with original values
                GoTo JumpHere
            ElseIf (xC = yLin) Then
                dgViewLinRS.Rows(xC).Cells(1).Value = 0
                dgViewLinRS.Rows(xC).Cells(2).Value = 0
            ElseIf (xC > yLin) Then
                dgViewLinRS.Rows(xC).Cells(1).Value = fdgvAuxLin(xC - 1).sintLinIn
                dgViewLinRS.Rows(xC).Cells(2).Value = fdgvAuxLin(xC - 1).sintLinOut
            End If
JumpHere:
        Next xC

    End Sub

    ''' <summary>
    ''' Handles both the menu item and the button. It copies the number in txtCalReg40003XS into
    ''' column 1 of the current XS row after confirmation. The confirmation shows the 1-based row
    ''' number (yLin + 1) and the column header. It is refused when no cell is current or the text
    ''' is not numeric.
    ''' </summary>
    Private Sub MnuAddValorXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddValorXS.Click, cmdAddValorXS.Click
        Dim yLin, xColu As Integer
        Dim R As Integer

        yLin = dgViewLinXS.CurrentCellAddress.Y 'get LastSelected Row
        xColu = dgViewLinXS.CurrentCellAddress.X

        If yLin < 0 OrElse Not IsNumeric(txtCalReg40003XS.Text) Then
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        R = MsgBox(GetStrings(533 + gintLanguage) & " " & txtCalReg40003XS.Text & " " & GetStrings(534 + gintLanguage) & " " & yLin + 1 & " " & _
                   GetStrings(535 + gintLanguage) & " " & dgViewLinXS.Columns(1).HeaderText & ". " & GetStrings(536 + gintLanguage), _
                   MsgBoxStyle.Question Or vbYesNo)

        If R = MsgBoxResult.No Then Exit Sub
        ' CInt rounds, so 12.6 is stored as 13.
        dgViewLinXS.Rows(yLin).Cells(1).Value = CInt(txtCalReg40003XS.Text)
    End Sub

    ''' <summary>
    ''' Copies txtCalReg40004RS into column 1 of the current RS row after a confirmation like the XS
    ''' one, using string 537 in place of 534. The written value then goes through the range check
    ''' and rounding in dgViewLinRS_CellValueChanged.
    ''' </summary>
    Private Sub MnuAddValorRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim yLin, xColu As Integer
        Dim R As Integer

        yLin = dgViewLinRS.CurrentCellAddress.Y 'get LastSelected Row
        xColu = dgViewLinRS.CurrentCellAddress.X

        R = MsgBox(GetStrings(533 + gintLanguage) & " " & txtCalReg40004RS.Text & " " & GetStrings(537 + gintLanguage) & " " & yLin + 1 & " " & _
                   GetStrings(535 + gintLanguage) & " " & dgViewLinRS.Columns(1).HeaderText & ". " & GetStrings(536 + gintLanguage), _
                   MsgBoxStyle.Question Or vbYesNo)

        If R = MsgBoxResult.No Then Exit Sub
        dgViewLinRS.Rows(yLin).Cells(1).Value = CInt(txtCalReg40004RS.Text)


    End Sub

    ''' <summary>
    ''' Opens the linearization graph form modally. This handler returns only after that form
    ''' closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinAnaGrafico.Click
        frmWBT306_RepGrafLin.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles both the menu item and the button. It clears the current XS row by pulling every
    ''' following row up one place and zeroing the last row. Values are read from the fdgvAuxLin
    ''' snapshot, so each row gets its neighbour's value from before the change.
    ''' </summary>
    Private Sub MnuDelLineXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDelLineXS.Click, cmdDelLineXS.Click
        Dim xC As Integer
        Dim yLin, xColu As Integer
        Dim R As Integer

        yLin = dgViewLinXS.CurrentCellAddress.Y 'get LastSelected Row
        xColu = dgViewLinXS.CurrentCellAddress.X

        R = MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question Or vbYesNo)

        If R = MsgBoxResult.No Then
            Exit Sub
        End If
        Application.UseWaitCursor = True 'hourglass the mouse pointer
        Dim dgVAux As New DataGridView
        'copy cells for the auxiliary data window
        For xC = 0 To dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(xC).sintLinIn = dgViewLinXS.Rows(xC).Cells(1).Value
            fdgvAuxLin(xC).sintLinOut = dgViewLinXS.Rows(xC).Cells(2).Value
        Next xC

        'Move values to datagrid view
        For xC = 0 To dgViewLinXS.Rows.Count - 1
            ' The current row and every row after it take the next row's values. The last row
            ' becomes 0. For example, a,b,c,d with row 1
            ' current becomes a,c,d,0.
            If (xC >= yLin) And (xC < dgViewLinXS.Rows.Count - 1) Then
                dgViewLinXS.Rows(xC).Cells(1).Value = fdgvAuxLin(xC + 1).sintLinIn
                dgViewLinXS.Rows(xC).Cells(2).Value = fdgvAuxLin(xC + 1).sintLinOut
            ElseIf (xC = dgViewLinXS.Rows.Count - 1) Then
                dgViewLinXS.Rows(xC).Cells(1).Value = 0
                dgViewLinXS.Rows(xC).Cells(2).Value = 0
            ElseIf (xC < yLin) Then
            End If
        Next xC
        Application.UseWaitCursor = False  'stop the hourglass at the mouse pointer

    End Sub
End Class
