' Checks, rounds and rearranges the linearization table dgViewLin, whose rows hold a label in
' column 0 and an input/output pair in columns 1 and 2, and keeps the second TR range/reference
' controls in step with the stored RTTYP2 code. Writes to a value cell, including those made by
' the move, insert, delete and sort handlers, pass through dgViewLin_CellValueChanged, which
' enforces the ±30000 range and the chosen decimal places. The row-moving handlers first copy
' every row into the form-level fdgvAuxLin array and then rewrite the grid from that copy. The
' sort handlers round-trip the first N points through a scratch LIN_Temp table in gdbTrab and read
' them back in order. When a TR selection no longer matches the stored code,
' frmMain.Sub_IndicarMudanca(True) is called, but only after a file has been opened or saved.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

#Region "VARIÁVEIS AUXILIARES"
#End Region
    Private Sub dgViewLin_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(sender As Object, e As EventArgs) Handles nUDEntradaFreqMax.ValueChanged

    End Sub

    ''' <summary>
    ''' Keystroke filter that admits only digits (codes 48–57), backspace (8) and the first
    ''' character of the culture's currency decimal separator. Any other key is swallowed and a beep
    ''' sounds. Example: with a comma separator, "5", "," and backspace pass, while "." and "a" are
    ''' dropped.
    ''' </summary>
    Private Sub txtTotSP_Al1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim strSepDec As String = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        'Relembre o ponto decimal relembrado e coloque na variável BytSepDec
        Dim bytSepdec As Short = Asc(strSepDec)
        Dim KeyAscii As Short = 0
        'Pega o ascii da tecla que está sendo pressionada
        KeyAscii = Asc(e.KeyChar)

        'Só permitirá os caracteres numéricos e vírgula
        If Not KeyAscii = 8 And Not KeyAscii = bytSepdec Then
            ' Reached only for keys that are neither backspace nor the separator, so the digit
            ' range is the last test a key can pass.
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                ' Setting KeyChar to Chr(0) keeps the TextBox from inserting the rejected
                ' character.
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If

    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same filter as txtTotSP_Al1_KeyPress, applied to the second field; the two must change
    ''' together if the allowed characters change.
    ''' </summary>
    Private Sub txtTotSP_Al2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim strSepDec As String = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        'Relembre o ponto decimal relembrado e coloque na variável BytSepDec
        Dim bytSepdec As Short = Asc(strSepDec)
        Dim KeyAscii As Short = 0
        'Pega o ascii da tecla que está sendo pressionada
        KeyAscii = Asc(e.KeyChar)

        'Só permitirá os caracteres numéricos e vírgula
        If Not KeyAscii = 8 And Not KeyAscii = bytSepdec Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If

    End Sub

    Private Sub txtTotSP_Al2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkLigaTot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdLimparTot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub dgViewLin_CellContentClick_2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellContentClick

    End Sub

    ''' <summary>
    ''' Validates each edited linearization value. A non-numeric entry is replaced with 0 and
    ''' selected, and an entry outside the allowed range is replaced with 0 after a message. Any
    ''' other value is rounded to the number of places picked in cmbPontoDecimal.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles dgViewLin.CellValueChanged
        ' Row -1 is the header and column 0 holds the point's label, so only the value cells in
        ' columns 1 and 2 are checked.
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            Me.dgViewLin.Refresh()
            ' The selected index of cmbPontoDecimal is used directly as the count of decimal
            ' places, so index 0 means whole numbers and index 3 means three places.
            Dim decimal_place As Integer = Me.cmbPontoDecimal.SelectedIndex
            ' VB IsNumeric follows the current culture, so the cell text is accepted or rejected
            ' by the same separator rules that the Single conversion in the other branch uses.
            If Not VB.IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                VB.MsgBox("Valor não válido.", 16)
                ' Writing 0 raises this handler again; 0 is numeric and inside the range, so the
                ' second pass only reaches the rounding step.
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            Else
                Dim CurrentValue As Single = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                Dim MinimumFrequency As Single = 0.0
                Dim MaximumFrequency As Single = 0.0
                ' Both branches set the same ±30000 limits, so columns 1 and 2 are currently
                ' checked alike.
                If e.ColumnIndex = 1 Then
                    MinimumFrequency = -30000
                    MaximumFrequency = 30000
                Else
                    MinimumFrequency = -30000
                    MaximumFrequency = 30000
                End If

                ' The limits are inclusive: 30000 is kept, while 30000.5 is reset to 0 with a
                ' message naming the label in column 0 of that row.
                If CurrentValue > MaximumFrequency Or CurrentValue < MinimumFrequency Then
                    VB.MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Else
                    ' Example: with index 2 selected, 12.347 is written back as 12.35. A value that
                    ' is already rounded is not written again (Mono raises this event on every write).
                    If Not Round(CurrentValue, decimal_place).Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Round(CurrentValue, decimal_place)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a new selection in cmbTRFaixa2. It reads the stored RTTYP2 code for the selected
    ''' equipment and marks the project as changed when the range/reference pair on screen no longer
    ''' matches that code.
    ''' </summary>
    Private Sub cmbTRFaixa2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa2.SelectedIndexChanged
        Dim bytValTRFaixa2 As Integer = 0               'Valor que será colocado na variável TRFAX2
        Dim bytValTRReferencia2 As Integer = 0          'Valor que será colocado na variável TRREF2
        Dim intValRTTYP2 As Integer = 0                 'Armazena o valor existente na tabela de configuração
        Dim strSqlConsultaValor As String               'Armazena o texto com a declaração de SQL para a pesquisa do Valor
        Dim intIDEquipSelecionado As Integer = 0        'Contém o ID do equipamento selecionado
        Dim strNomeEquiSelecionado As String = ""       'Contém o Nome do equipamento selecionado

        'Verifica nome da tabela
        Sub_GetIDandNomeEqui(intIDEquipSelecionado, strNomeEquiSelecionado)
        'Monta string com pesquisa do Valor
        strSqlConsultaValor = "SELECT * FROM [" & Replace(strNomeEquiSelecionado, "]", "") & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
        ' The equipment name has "]" removed before being placed inside the brackets, so it cannot
        ' end the table identifier early. The value is looked up in "<name>_Config" inside
        ' Trab.mdb under the key column Mnemonico.
        intValRTTYP2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlConsultaValor, "Mnemonico")

        ' Choosing a range always enables cmbTRReferencia2. The high/low limit controls are
        ' enabled only while reference index 1 is selected, the same rule
        ' cmbTRReferencia2_SelectedIndexChanged applies.
        Me.cmbTRReferencia2.Enabled = True
        If Me.cmbTRReferencia2.SelectedIndex = 1 Then
            Me.nUpDwnLHigh2.Enabled = True
            Me.nUpDwnLLow2.Enabled = True
        Else
            Me.nUpDwnLHigh2.Enabled = False
            Me.nUpDwnLLow2.Enabled = False

        End If

        ' Only a selection made while the combo has keyboard focus is compared. Changes raised
        ' while it lacks focus, such as selections set from code, never mark the project as
        ' changed.
        If (Me.cmbTRFaixa2.Focused = True) Then
            ' Each stored code maps to a (range index, reference index) pair. A code outside 0–3
            ' leaves both at 0, so it is compared like code 0. Example: stored 2 expects range 1
            ' and reference 0, so choosing range 0 is a mismatch.
            Select Case intValRTTYP2
                Case 0 : bytValTRFaixa2 = 0 : bytValTRReferencia2 = 0       '-70°C A +350°C
                Case 1 : bytValTRFaixa2 = 0 : bytValTRReferencia2 = 1       '-70°C A +70°C 
                Case 2 : bytValTRFaixa2 = 1 : bytValTRReferencia2 = 0       '0°C A +200°C
                Case 3 : bytValTRFaixa2 = 1 : bytValTRReferencia2 = 1       '0 A +100 pol
            End Select
            'sinacroniza variáveis ao selecionar um item da combo
            If (Me.cmbTRFaixa2.SelectedIndex = bytValTRFaixa2) And (Me.cmbTRReferencia2.SelectedIndex = bytValTRReferencia2) Then
                'NADA A FAZER
            Else
                ' The change mark is raised only when a file has been opened or saved, so a
                ' mismatch on a configuration that was never opened or saved is not flagged here.
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Counterpart of cmbTRFaixa2_SelectedIndexChanged for the reference combo. It first enables or
    ''' disables the high/low limits for reference index 1, then runs the same RTTYP2 lookup and
    ''' comparison, gated on this combo's own focus.
    ''' </summary>
    Private Sub cmbTRReferencia2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia2.SelectedIndexChanged
        If Me.cmbTRReferencia2.SelectedIndex = 1 Then
            Me.nUpDwnLHigh2.Enabled = True
            Me.nUpDwnLLow2.Enabled = True
        Else
            Me.nUpDwnLHigh2.Enabled = False
            Me.nUpDwnLLow2.Enabled = False
        End If

        Dim bytValTRFaixa2 As Integer = 0               'Valor que será colocado na variável TRFAX2
        Dim bytValTRReferencia2 As Integer = 0          'Valor que será colocado na variável TRREF2
        Dim intValRTTYP2 As Integer = 0                 'Armazena o valor existente na tabela de configuração
        Dim strSqlConsultaValor As String               'Armazena o texto com a declaração de SQL para a pesquisa do Valor
        Dim intIDEquipSelecionado As Integer = 0        'Contém o ID do equipamento selecionado
        Dim strNomeEquiSelecionado As String = ""       'Contém o Nome do equipamento selecionado

        'Verifica nome da tabela
        Sub_GetIDandNomeEqui(intIDEquipSelecionado, strNomeEquiSelecionado)
        'Monta string com pesquisa do Valor
        strSqlConsultaValor = "SELECT * FROM [" & Replace(strNomeEquiSelecionado, "]", "") & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
        ' Same query and bracket stripping as in the range handler; both handlers compare against
        ' one code-to-pair table, so they must be edited together.
        intValRTTYP2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlConsultaValor, "Mnemonico")

        'Seleciona
        If (Me.cmbTRReferencia2.Focused = True) Then
            ' Example: stored 3 expects range 1 and reference 1. Any other pair of selections
            ' marks the project as changed when a file is open or saved.
            Select Case intValRTTYP2
                Case 0 : bytValTRFaixa2 = 0 : bytValTRReferencia2 = 0       '-70°C A +350°C
                Case 1 : bytValTRFaixa2 = 0 : bytValTRReferencia2 = 1       '-70°C A +70°C 
                Case 2 : bytValTRFaixa2 = 1 : bytValTRReferencia2 = 0       '0°C A +200°C
                Case 3 : bytValTRFaixa2 = 1 : bytValTRReferencia2 = 1       '0 A +100 pol
            End Select
            'sinacroniza variáveis ao selecionar um item da combo
            If (Me.cmbTRFaixa2.SelectedIndex = bytValTRFaixa2) And (Me.cmbTRReferencia2.SelectedIndex = bytValTRReferencia2) Then
                'NADA A FAZER
            Else
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Accepts a high limit in the inclusive range −30000 to 30000. Anything else shows the message
    ''' at string 225 offset by gintLanguage and resets the control to 0.
    ''' </summary>
    Private Sub nUpDwnLHigh2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh2.ValueChanged

        Dim intValidateL As Single 'Variável incluída para validação de entrada
        intValidateL = Convert.ToSingle(nUpDwnLHigh2.Value)

        If intValidateL <= 30000 And intValidateL >= -30000 Then
            'Não há erros, pode prosseguir
        Else
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            ' Assigning Value raises this handler again; 0 lies inside the range, so the second
            ' pass does nothing.
            nUpDwnLHigh2.Value = 0.0
        End If
    End Sub

    ''' <summary>
    ''' Low limit check with the same ±30000 range as the high limit. A rejected value shows string
    ''' 226 (offset by language) and is replaced with the current value of nUpDowIndMin.
    ''' </summary>
    Private Sub nUpDwnLLow2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLLow2.ValueChanged

        Dim intValidateL As Single 'Variável incluída para validação de entrada
        intValidateL = Convert.ToSingle(nUpDwnLLow2.Value)
        ' Sensor type index 8 lowers the control's Minimum to −200. The value tested below was
        ' read before this change.
        If Me.cmbTipoSensor.SelectedIndex = 8 Then
            Me.nUpDwnLLow2.Minimum = -200
        End If

        If intValidateL <= 30000 And intValidateL >= -30000 Then
            'Não há erros, pode prosseguir
        Else
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLLow2.Value = nUpDowIndMin.Value
        End If
    End Sub

    Private Sub nUpDwnVSeg1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnVSeg1Low.ValueChanged

    End Sub

    ''' <summary>
    ''' Swaps the current row's input/output pair with the row above and moves the current cell up
    ''' with it, so repeated clicks keep lifting the same pair.
    ''' </summary>
    Private Sub cmdXS_MoveUPLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_MoveUPLine.Click
        Try
            Dim bytLinhaAtual As Integer = Me.dgViewLin.CurrentCellAddress.Y
            Dim bytColunaAtual As Integer = Me.dgViewLin.CurrentCellAddress.X
            dgViewLin.Rows(bytLinhaAtual).Selected = True
            ' Row 0 has nothing above it, and −1 means there is no current cell; both cases leave
            ' the grid as it is.
            If bytLinhaAtual = 0 Or bytLinhaAtual = -1 Then Exit Sub
            Application.UseWaitCursor = True
            Dim dgvAux As New DataGridView
            'Carrega valores existentes no datagrid para a variável auxiliar
            For m As Integer = 0 To (Me.dgViewLin.Rows.Count - 1)
                fdgvAuxLin(m).sintLinIn = dgViewLin.Rows(m).Cells(1).Value   'LIN In
                fdgvAuxLin(m).sintLinOut = dgViewLin.Rows(m).Cells(2).Value   'LIN Out
            Next
            'INVERTE A LINHA E A ANTERIOR

            dgViewLin.Rows(bytLinhaAtual - 1).Cells(1).Value = fdgvAuxLin(bytLinhaAtual).sintLinIn
            dgViewLin.Rows(bytLinhaAtual - 1).Cells(2).Value = fdgvAuxLin(bytLinhaAtual).sintLinOut
            ' Example: current row 3 holds (10, 20) and row 2 holds (5, 8); afterwards row 2 holds
            ' (10, 20) and row 3 holds (5, 8). Each write passes through
            ' dgViewLin_CellValueChanged, which may round it.
            dgViewLin.Rows(bytLinhaAtual).Cells(1).Value = fdgvAuxLin(bytLinhaAtual - 1).sintLinIn
            dgViewLin.Rows(bytLinhaAtual).Cells(2).Value = fdgvAuxLin(bytLinhaAtual - 1).sintLinOut

            ' Column 0 becomes the current cell so the focus follows the pair that moved.
            Me.dgViewLin.CurrentCell = Me.dgViewLin.Rows(bytLinhaAtual - 1).Cells(0)
            dgViewLin.Rows(bytLinhaAtual - 1).Selected = True
            Application.UseWaitCursor = False
        Catch ex As Exception
            ' A failure restores the normal cursor before the message, so the wait cursor set
            ' above does not stay on.
            Application.UseWaitCursor = False
            VB.MsgBox("Não foi possível concluir a operação.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of the move-up handler: swaps the current pair with the row below and follows it
    ''' down.
    ''' </summary>
    Private Sub cmdXS_MoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_MoveDownLine.Click
        Try
            Dim bytLinhaAtual As Integer = Me.dgViewLin.CurrentCellAddress.Y
            Dim bytColunaAtual As Integer = Me.dgViewLin.CurrentCellAddress.X
            dgViewLin.Rows(bytLinhaAtual).Selected = True
            ' Row 19 is treated as the last row, and −1 means there is no current cell; both exit
            ' without changes.
            If bytLinhaAtual = 19 Or bytLinhaAtual = -1 Then Exit Sub
            Application.UseWaitCursor = True
            Dim dgvAux As New DataGridView
            'Carrega valores existentes no datagrid para a variável auxiliar
            For m As Integer = 0 To (Me.dgViewLin.Rows.Count - 1)
                fdgvAuxLin(m).sintLinIn = dgViewLin.Rows(m).Cells(1).Value   'LIN In 
                fdgvAuxLin(m).sintLinOut = dgViewLin.Rows(m).Cells(2).Value   'LIN Out
            Next
            'INVERTE A LINHA E A ANTERIOR

            dgViewLin.Rows(bytLinhaAtual + 1).Cells(1).Value = fdgvAuxLin(bytLinhaAtual).sintLinIn
            dgViewLin.Rows(bytLinhaAtual + 1).Cells(2).Value = fdgvAuxLin(bytLinhaAtual).sintLinOut
            ' Example: current row 4 holds (1, 2) and row 5 holds (3, 4); afterwards row 5 holds
            ' (1, 2) and row 4 holds (3, 4).
            dgViewLin.Rows(bytLinhaAtual).Cells(1).Value = fdgvAuxLin(bytLinhaAtual + 1).sintLinIn
            dgViewLin.Rows(bytLinhaAtual).Cells(2).Value = fdgvAuxLin(bytLinhaAtual + 1).sintLinOut

            Me.dgViewLin.CurrentCell = Me.dgViewLin.Rows(bytLinhaAtual + 1).Cells(0)
            dgViewLin.Rows(bytLinhaAtual + 1).Selected = True
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            VB.MsgBox("Não foi possível concluir a operação.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a zeroed point at the current row by shifting that row and every row below it down by
    ''' one, after warning that the last point falls off the end.
    ''' </summary>
    Private Sub cmdAddLineDownXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLineDown.Click
        Try
            Dim bytLinhaAtual As Integer = Me.dgViewLin.CurrentCellAddress.Y
            Dim bytColunaAtual As Integer = Me.dgViewLin.CurrentCellAddress.X
            If VB.MsgBox("Os valores de linearização serão deslocados para baixo. " & _
                         "Portanto, o último ponto será perdido. " & _
                         "Você deseja continuar?", VB.MsgBoxStyle.Question Or VB.MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Application.UseWaitCursor = True
            Dim dgvAux As New DataGridView
            'Carrega valores existentes no datagrid para a variável auxiliar
            Dim z As Integer
            ' The snapshot is taken before any write, because each shifted row needs the old value
            ' of the row above it, which the loop has already overwritten by then.
            For z = 0 To (Me.dgViewLin.Rows.Count - 1)
                fdgvAuxLin(z).sintLinIn = dgViewLin.Rows(z).Cells(1).Value   'LIN In
                fdgvAuxLin(z).sintLinOut = dgViewLin.Rows(z).Cells(2).Value   'LIN Out
            Next
            'INVERTE A LINHA E A ANTERIOR
            For m As Integer = 0 To (Me.dgViewLin.Rows.Count - 1)
                ' Example with 20 rows and current row 2: rows 0–1 are kept, row 2 becomes (0, 0),
                ' row 3 takes old row 2, and so on up to row 19, which takes old row 18; old row
                ' 19 is discarded.
                If m < bytLinhaAtual Then
                    'Não faz mudança
                ElseIf m = bytLinhaAtual Then
                    'Apaga a linha selecionada
                    dgViewLin.Rows(m).Cells(1).Value = 0
                    dgViewLin.Rows(m).Cells(2).Value = 0
                ElseIf m > bytLinhaAtual Then
                    dgViewLin.Rows(m).Cells(1).Value = fdgvAuxLin(m - 1).sintLinIn
                    dgViewLin.Rows(m).Cells(2).Value = fdgvAuxLin(m - 1).sintLinOut
                End If
            Next

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            VB.MsgBox("Não foi possível concluir a operação.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current point by moving each row from the current one downward up by one,
    ''' reading the old values from the fdgvAuxLin snapshot.
    ''' </summary>
    Private Sub cmdDelLineXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelLine.Click
        Try
            Dim bytLinhaAtual As Integer = Me.dgViewLin.CurrentCellAddress.Y
            Dim bytColunaAtual As Integer = Me.dgViewLin.CurrentCellAddress.X
            If VB.MsgBox("Os valores desta linha serão apagados, deseja continuar?", VB.MsgBoxStyle.Question Or VB.MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Application.UseWaitCursor = True
            Dim dgvAux As New DataGridView
            'Carrega valores existentes no datagrid para a variável auxiliar
            Dim z As Integer
            For z = 0 To (Me.dgViewLin.Rows.Count - 1)
                fdgvAuxLin(z).sintLinIn = dgViewLin.Rows(z).Cells(1).Value   'LIN In
                fdgvAuxLin(z).sintLinOut = dgViewLin.Rows(z).Cells(2).Value   'LIN Out
            Next
            'Exclui linha desejada movendo a inferiores

            For m As Integer = 0 To (Me.dgViewLin.Rows.Count - 1)
                ' Example with current row 2: rows 0–1 are kept, row 2 takes old row 3, row 3
                ' takes old row 4, and each later row takes the one after it in the snapshot.
                If m < bytLinhaAtual Then
                    'Não faz alterações
                ElseIf m >= bytLinhaAtual Then
                    dgViewLin.Rows(m).Cells(1).Value = fdgvAuxLin(m + 1).sintLinIn
                    dgViewLin.Rows(m).Cells(2).Value = fdgvAuxLin(m + 1).sintLinOut
                End If
            Next

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            VB.MsgBox("Não foi possível concluir a operação.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Sorts the first N points ascending by input value (column 1), keeping each input/output pair
    ''' together. It writes them to a scratch LIN_Temp table in gdbTrab and reads them back through
    ''' ORDER BY.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLIN_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLININ.Click
        Try
            Dim bytLigLInUltimoPontoPreenchido As Integer = 20
            Try
                ' The user enters a 1-based point count (default 15), which becomes the last
                ' 0-based row index. Text that cannot convert to Integer raises here and aborts
                ' before anything is changed. Example: entering 15 sorts rows 0–14 and leaves rows
                ' 15 onward untouched.
                bytLigLInUltimoPontoPreenchido = VB.InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                bytLigLInUltimoPontoPreenchido -= 1
            Catch ex As Exception
                VB.MsgBox("Valor não válido! Não é possível executar a operação.", VB.MsgBoxStyle.Critical)
                Exit Sub
            End Try
            Application.UseWaitCursor = True
            ' LIN_Temp is dropped and rebuilt on every sort, so no rows from an earlier sort
            ' remain in it.
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")
            Dim TableDef4 As DAO.TableDef = New DAO.TableDefClass
            TableDef4.Name = "LIN_Temp"
            Dim Field16 As DAO.Field = New DAO.FieldClass
            Field16.Name = "LININ"
            ' dbSingle is a 4-byte floating-point number. Points pass through it with their
            ' decimal places, and the ±30000 range fits inside it.
            Field16.Type = DAO.DataTypeEnum.dbSingle
            Field16.Size = 4
            TableDef4.Fields.Append(Field16)
            Field16 = New DAO.FieldClass
            Field16.Name = "LINOUT"
            Field16.Type = DAO.DataTypeEnum.dbSingle
            Field16.Size = 4
            TableDef4.Fields.Append(Field16)
            ' The table definition must be appended to gdbTrab before OpenRecordset can open it by
            ' name.
            gdbTrab.TableDefs.Append(TableDef4)
            Dim rsTrab2 As DAO.Recordset
            rsTrab2 = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Try
                ' Rows are copied in grid order, one record per point. The Finally closes the
                ' recordset even when a row read or insert fails part-way.
                For r As Integer = 0 To bytLigLInUltimoPontoPreenchido
                    rsTrab2.AddNew()
                    rsTrab2.Fields("LININ").Value = Me.dgViewLin.Rows(r).Cells(1).Value   'LIN In
                    rsTrab2.Fields("LINOUT").Value = Me.dgViewLin.Rows(r).Cells(2).Value   'LIN Out
                    rsTrab2.Update(DAO.UpdateCriteriaEnum.dbCriteriaKey, False)
                Next
            Finally
                rsTrab2.Close()
            End Try
            Dim strSqlConsultaValor As String = ""
            strSqlConsultaValor = "SELECT * FROM LIN_Temp ORDER BY LININ ASC ;"
            ' Reopened as a query sorted on LININ; rows with equal inputs come back in an order
            ' the query does not fix.
            rsTrab2 = gdbTrab.OpenRecordset(strSqlConsultaValor, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsTrab2.EOF = False Then
                Dim j As Integer = 0
                ' Written back from row 0 for as many records as were inserted, so only the first
                ' N rows change, and each write passes through dgViewLin_CellValueChanged.
                Do While Not rsTrab2.EOF
                    Me.dgViewLin.Rows(j).Cells(1).Value = rsTrab2.Fields("LININ").Value 'LIN In
                    Me.dgViewLin.Rows(j).Cells(2).Value = rsTrab2.Fields("LINOUT").Value 'LIN Out
                    rsTrab2.MoveNext()
                    j += 1
                Loop
            End If
            rsTrab2.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False

            VB.MsgBox("Não foi possível concluir a operação.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Same round trip as the ascending sort on LININ but ordered DESC, so the largest input lands
    ''' in row 0.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLIN_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLININ.Click
        Try
            Dim bytLigLInUltimoPontoPreenchido As Integer = 20
            Try
                ' Same 1-based count and conversion rule as the ascending sort. Example: entering
                ' 10 orders rows 0–9 from largest to smallest input and leaves rows 10 onward
                ' untouched.
                bytLigLInUltimoPontoPreenchido = VB.InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                bytLigLInUltimoPontoPreenchido -= 1
            Catch ex As Exception
                VB.MsgBox("Valor não válido! Não é possível executar a operação.", VB.MsgBoxStyle.Critical)
                Exit Sub
            End Try
            Application.UseWaitCursor = True
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")
            Dim TableDef4 As DAO.TableDef = New DAO.TableDefClass
            TableDef4.Name = "LIN_Temp"
            Dim Field16 As DAO.Field = New DAO.FieldClass
            Field16.Name = "LININ"
            Field16.Type = DAO.DataTypeEnum.dbSingle
            Field16.Size = 4
            TableDef4.Fields.Append(Field16)
            Field16 = New DAO.FieldClass
            Field16.Name = "LINOUT"
            Field16.Type = DAO.DataTypeEnum.dbSingle
            Field16.Size = 4
            TableDef4.Fields.Append(Field16)
            gdbTrab.TableDefs.Append(TableDef4)
            Dim rsTrab2 As DAO.Recordset
            rsTrab2 = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Try
                For r As Integer = 0 To bytLigLInUltimoPontoPreenchido
                    rsTrab2.AddNew()
                    rsTrab2.Fields("LININ").Value = Me.dgViewLin.Rows(r).Cells(1).Value   'LIN In
                    rsTrab2.Fields("LINOUT").Value = Me.dgViewLin.Rows(r).Cells(2).Value   'LIN Out
                    rsTrab2.Update(DAO.UpdateCriteriaEnum.dbCriteriaKey, False)

                Next
            Finally
                rsTrab2.Close()
            End Try
            Dim strSqlConsultaValor As String = ""
            strSqlConsultaValor = "SELECT * FROM LIN_Temp ORDER BY LININ DESC ;"
            rsTrab2 = gdbTrab.OpenRecordset(strSqlConsultaValor, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsTrab2.EOF = False Then
                Dim j As Integer = 0
                Do While Not rsTrab2.EOF
                    Me.dgViewLin.Rows(j).Cells(1).Value = rsTrab2.Fields("LININ").Value 'LIN In
                    Me.dgViewLin.Rows(j).Cells(2).Value = rsTrab2.Fields("LINOUT").Value 'LIN Out
                    rsTrab2.MoveNext()
                    j += 1
                Loop
            End If
            rsTrab2.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False

            VB.MsgBox("Não foi possível concluir a operação.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Sorts the first N points ascending by output value (column 2), with pairs kept together,
    ''' through the same LIN_Temp table; only the ORDER BY column differs from the LININ sorts.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLINOUT.Click
        Try
            Dim bytLigLInUltimoPontoPreenchido As Integer = 20
            Try
                bytLigLInUltimoPontoPreenchido = VB.InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                bytLigLInUltimoPontoPreenchido -= 1
            Catch ex As Exception
                VB.MsgBox("Valor não válido! Não é possível executar a operação.", VB.MsgBoxStyle.Critical)
                Exit Sub
            End Try
            Application.UseWaitCursor = True
            ModSub_DeletaTabela(gdbTrab, "LIN_Temp")
            Dim TableDef3 As DAO.TableDef = New DAO.TableDefClass
            TableDef3.Name = "LIN_Temp"
            Dim Field15 As DAO.Field = New DAO.FieldClass
            Field15.Name = "LININ"
            Field15.Type = DAO.DataTypeEnum.dbSingle
            Field15.Size = 4

            TableDef3.Fields.Append(Field15)

            Field15 = New DAO.FieldClass
            Field15.Name = "LINOUT"
            Field15.Type = DAO.DataTypeEnum.dbSingle
            Field15.Size = 4
            TableDef3.Fields.Append(Field15)
            gdbTrab.TableDefs.Append(TableDef3)
            Dim rsTrab2 As DAO.Recordset
            rsTrab2 = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Try
                For r As Integer = 0 To bytLigLInUltimoPontoPreenchido
                    rsTrab2.AddNew()
                    rsTrab2.Fields("LININ").Value = Me.dgViewLin.Rows(r).Cells(1).Value   'LIN In
                    rsTrab2.Fields("LINOUT").Value = Me.dgViewLin.Rows(r).Cells(2).Value   'LIN Out
                    rsTrab2.Update(DAO.UpdateCriteriaEnum.dbCriteriaKey, False)

                Next
            Finally
                rsTrab2.Close()
            End Try
            Dim strSqlConsultaValor As String = ""
            ' Example: pairs (1, 9), (2, 3), (3, 6) come back as (2, 3), (3, 6), (1, 9).
            strSqlConsultaValor = "SELECT * FROM LIN_Temp ORDER BY LINOUT ASC ;"
            rsTrab2 = gdbTrab.OpenRecordset(strSqlConsultaValor, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsTrab2.EOF = False Then
                Dim j As Integer = 0
                Do While Not rsTrab2.EOF
                    Me.dgViewLin.Rows(j).Cells(1).Value = rsTrab2.Fields("LININ").Value 'LIN In
                    Me.dgViewLin.Rows(j).Cells(2).Value = rsTrab2.Fields("LINOUT").Value 'LIN Out
                    rsTrab2.MoveNext()
                    j += 1
                Loop
            End If
            rsTrab2.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            VB.MsgBox("Não foi possível concluir a operação.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OkOnly)
        End Try
    End Sub

End Class
