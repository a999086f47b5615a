' Handles the edit logic of a channel configuration form. Equipment details are read through DAO
' from Equip_Detail, and the channel's stored settings are read from Trab.mdb. The decimal-point
' choice rescales the range, increment and decimals of every numeric up-down, and the
' linearization grid is validated, clamped and reordered. Two fields are shared across the
' handlers: fintPDecimal holds the decimal index that the combo handler last applied, and
' Sub_AjustaMaxMinLin uses it for rounding and limits; fblnCameFromAjustaMaxMinLin marks grid
' writes made by that routine. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports MathNet.Numerics
Imports System.Windows

Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the Equip_Detail row for the current equipment index and sensor type. It then
    ''' resets the indication range, decides whether the range and decimal point may be edited, and
    ''' enables or disables the alarm groups. When no row matches, no control is touched, but the
    ''' recordset is still closed.
    ''' </summary>
    Private Sub Sub_AjustaContador()
        Dim strCanal As String = ""
        Dim sintIDEquip As Integer = 0
        Dim sintTipoSensor As Integer

        ' The equipment index returned here is the value the Index filter of the query below uses;
        ' the channel name is not used in this routine.
        Call Sub_GetIDandNomeEqui(sintIDEquip, strCanal)

        Dim strSQL As String = ""

        If fintCanal = 1 Then
            sintTipoSensor = cmbTipoSensor.SelectedIndex
        Else
            sintTipoSensor = cmbTipoSensor.SelectedIndex
        End If

        ' The sensor type is the combo's list position, so the order of cmbTipoSensor items must
        ' match the TipoSensor codes stored in the table. For example, equipment 5 with the fourth
        ' item gives "... WHERE Index = 5 AND TipoSensor = 3".
        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & sintIDEquip & " AND TipoSensor = " & sintTipoSensor & ""

        Dim rst As DAO.Recordset
        rst = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rst.EOF Then

            ' Each control's Minimum to Maximum range must contain 0, or assigning Value throws.
            ' Setting the decimal combo to index 0 raises cmbPontoDecimal_SelectedIndexChanged
            ' whenever the index actually changes, and that handler rescales all ranges to whole
            ' numbers.
            nUpDowIndMax.Value = 0
            nUpDowIndMax.DecimalPlaces = 0
            nUpDowIndMin.Value = 0
            nUpDowIndMin.DecimalPlaces = 0
            cmbPontoDecimal.SelectedIndex = 0

            ' When Alterar is false, the indication range and the decimal point stay locked at the
            ' values just reset above.
            If rst.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
            End If

            ' Every type code other than 17 re-enables both alarm groups, so their state always
            ' follows the last equipment row read.
            If rst.Fields("TipoSensor").Value = CInt(17) Then  ' Número digital
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If

        End If
        ' Closed on both the found and the not-found paths, so no recordset stays open between
        ' calls.
        rst.Close()
    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        ' Cancela o evento de digitação
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Rounds the new scale bounds to fintPDecimal decimals and walks every linearization row. An
    ''' input in column 1 that falls outside the bounds is replaced by the minimum. An output in
    ''' column 2 that falls outside the limit for the current decimals is replaced by the lower
    ''' limit. One warning is shown if any value changed. For example, with one decimal, bounds 0 to
    ''' 100, and a row of 150 and 3500, the row becomes 0 and -3000.
    ''' </summary>
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)
        Dim blnAjusteLin As Boolean = False
        Dim nRow As Integer

        ' Math.Round works on the value widened to Double and uses round-half-to-even by default.
        ' fintPDecimal must lie between 0 and 15, or Math.Round throws.
        psngMax = Math.Round(psngMax, fintPDecimal)
        psngMin = Math.Round(psngMin, fintPDecimal)

        ' The loop runs from 1 to the row count and indexes with nRow - 1, so an empty grid skips
        ' it and no message appears.
        For nRow = 1 To dgViewLin.Rows.Count
            Dim psngVLIn As Single
            Dim psngVLOut As Single

            Dim psngVLInMax As Single
            Dim psngVLInMin As Single
            Dim psngVLOutMax As Single
            Dim psngVLOutMin As Single


            ' Cell values convert implicitly to Single. An empty cell (Nothing) reads as 0, and
            ' non-numeric text throws, with no handler in this routine.
            psngVLIn = dgViewLin.Rows(nRow - 1).Cells(1).Value
            psngVLOut = dgViewLin.Rows(nRow - 1).Cells(2).Value

            psngVLInMax = Convert.ToSingle(nUpDowIndMin.Value)
            psngVLInMin = Convert.ToSingle(nUpDowIndMax.Value)

            ' Out-of-range inputs go to the lower bound, not to the nearest bound. With bounds 0
            ' to 100, both 150 and -5 become 0.
            If psngVLIn > psngMax Or psngVLIn < psngMin Then
                blnAjusteLin = True
                psngVLIn = psngMin
            End If
            ' The flag is raised before every grid write so cell-change validation can tell that
            ' the value comes from this routine, and its range message can be suppressed.
            fblnCameFromAjustaMaxMinLin = True
            dgViewLin.Refresh()
            dgViewLin.Rows(nRow - 1).Cells(1).Value = psngVLIn

            ' The output limit is ±30000 scaled down by one decade per decimal: 0 decimals allows
            ' ±30000 and 3 decimals allows ±30. A value outside 0 to 3 matches no case. Locals
            ' declared inside a VB loop keep their value between passes, so the limits then stay
            ' at their earlier value, which is 0 on the first row.
            Select Case fintPDecimal
                Case 0
                    psngVLOutMin = -30000
                    psngVLOutMax = 30000
                Case 1
                    psngVLOutMin = -3000
                    psngVLOutMax = 3000
                Case 2
                    psngVLOutMin = -300
                    psngVLOutMax = 300
                Case 3
                    psngVLOutMin = -30
                    psngVLOutMax = 30
            End Select


            ' With two decimals, an output of 450 exceeds 300 and becomes -300.
            If psngVLOut > psngVLOutMax Or psngVLOut < psngVLOutMin Then
                blnAjusteLin = True
                psngVLOut = psngVLOutMin
            End If
            fblnCameFromAjustaMaxMinLin = True
            dgViewLin.Refresh()
            dgViewLin.Rows(nRow - 1).Cells(2).Value = psngVLOut
        Next

        ' The flag is cleared here only when some row was changed; otherwise it keeps the True set
        ' inside the loop.
        If blnAjusteLin Then
            fblnCameFromAjustaMaxMinLin = False
            MsgBox("Ocorreram ajuste nos valores de Linearização devido alteração nos valores da escala.", vbExclamation + vbOKOnly)
        End If

    End Sub

    ''' <summary>
    ''' Runs when the decimal-point choice changes. It reads IndMax and IndMin for the current
    ''' equipment and sensor type and divides them by 10 to the power of the selected index. The
    ''' scaled range, increment and decimals are applied to the offset, indication range and
    ''' LHigh/LLow controls, and for channels 22 and 40 also to the hysteresis and set-point pairs.
    ''' Finally the selection is compared with the stored ENGDP to flag the file as changed. Any
    ''' exception ends in one generic message.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim nRow As Integer = 0
        Dim rst As DAO.Recordset
        Dim strSQL As String = ""

        Dim sintMAX As Integer = 0
        Dim sintMIN As Integer = 0
        Dim sngIncremento As Single = 0
        Dim sintPDecimal As Integer = 0

        Dim sintMultiplicador As Integer = 0

        Dim sintCanal As Integer = 0
        Dim strCanal As String = ""

        Try

            Call Sub_GetIDandNomeEqui(sintCanal, strCanal)

            ' The guard stops repeated work when the index is set to the value already applied.
            ' fintPDecimal is updated before the query, so an early exit below still records the
            ' new index.
            If fintPDecimal = cmbPontoDecimal.SelectedIndex Then
                Exit Sub
            Else
                fintPDecimal = cmbPontoDecimal.SelectedIndex
            End If

            Dim sintTipoSensor As Integer = cmbTipoSensor.SelectedIndex
            strSQL = "SELECT * FROM Equip_Detail WHERE Index = " & sintCanal & " AND TipoSensor = " & sintTipoSensor & ";"

            rst = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' When no row matches, sintMAX and sintMIN stay 0, and every control below gets the
            ' range 0 to 0 with its value forced to 0.
            If Not rst.EOF Then
                ' A null IndMax or IndMin leaves all ranges unchanged.
                If IsDBNull(rst.Fields("IndMax").Value) Then
                    rst.Close()
                    Exit Sub
                End If
                sintMAX = rst.Fields("IndMax").Value

                If IsDBNull(rst.Fields("IndMin").Value) Then
                    rst.Close()
                    Exit Sub
                End If
                sintMIN = rst.Fields("IndMin").Value

            End If

            rst.Close()

            ' The / operator returns a Double, which is rounded back into the Integer variables.
            ' IndMax 30000 at index 2 gives 300. IndMax 1999 at index 1 gives 199.9, stored as
            ' 200. The increment is one step at the chosen precision, for example 0.01 at index 2.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    sintMultiplicador = 1
                    sintMAX = sintMAX / sintMultiplicador
                    sintMIN = sintMIN / sintMultiplicador
                    sngIncremento = 1 / sintMultiplicador
                    sintPDecimal = 0
                Case 1
                    sintMultiplicador = 10
                    sintMAX = sintMAX / sintMultiplicador
                    sintMIN = sintMIN / sintMultiplicador
                    sngIncremento = 1 / sintMultiplicador
                    sintPDecimal = 1
                Case 2
                    sintMultiplicador = 100
                    sintMAX = sintMAX / sintMultiplicador
                    sintMIN = sintMIN / sintMultiplicador
                    sngIncremento = 1 / sintMultiplicador
                    sintPDecimal = 2
                Case 3
                    sintMultiplicador = 1000
                    sintMAX = sintMAX / sintMultiplicador
                    sintMIN = sintMIN / sintMultiplicador
                    sngIncremento = 1 / sintMultiplicador
                    sintPDecimal = 3
            End Select

            ' A value outside the new range is moved to the new maximum, not to the nearest bound.
            ' With the range -20 to 50, both 80 and -30 become 50. The value is corrected before
            ' Maximum and Minimum change.
            If nUpDowOffSet.Value > sintMAX Or nUpDowOffSet.Value < sintMIN Then
                nUpDowOffSet.Value = CInt(sintMAX)
            End If

            nUpDowOffSet.Maximum = sintMAX
            nUpDowOffSet.Minimum = sintMIN
            nUpDowOffSet.Increment = sngIncremento
            nUpDowOffSet.DecimalPlaces = sintPDecimal

            If nUpDowIndMax.Value > sintMAX Or nUpDowIndMax.Value < sintMIN Then
                nUpDowIndMax.Value = CInt(sintMAX)
            End If
            nUpDowIndMax.Maximum = sintMAX
            nUpDowIndMax.Minimum = sintMIN
            nUpDowIndMax.Increment = sngIncremento
            nUpDowIndMax.DecimalPlaces = sintPDecimal

            If nUpDowIndMin.Value > sintMAX Or nUpDowIndMin.Value < sintMIN Then
                nUpDowIndMin.Value = CInt(sintMAX)
            End If
            nUpDowIndMin.Maximum = sintMAX
            nUpDowIndMin.Minimum = sintMIN
            nUpDowIndMin.Increment = sngIncremento
            nUpDowIndMin.DecimalPlaces = sintPDecimal

            If nUpDwnLHigh.Value > sintMAX Or nUpDwnLHigh.Value < sintMIN Then
                nUpDwnLHigh.Value = CInt(sintMAX)
            End If
            nUpDwnLHigh.Maximum = sintMAX
            nUpDwnLHigh.Minimum = sintMIN
            nUpDwnLHigh.Increment = sngIncremento
            nUpDwnLHigh.DecimalPlaces = sintPDecimal

            If nUpDwnLLow.Value > sintMAX Or nUpDwnLLow.Value < sintMIN Then
                nUpDwnLLow.Value = CInt(sintMAX)
            End If
            nUpDwnLLow.Maximum = sintMAX
            nUpDwnLLow.Minimum = sintMIN
            nUpDwnLLow.Increment = sngIncremento
            nUpDwnLLow.DecimalPlaces = sintPDecimal

            ' The arrays are used at positions 1 and 2, one entry per alarm. A set point outside
            ' the indication range just configured is moved to the indication minimum.
            If sintCanal = 22 Then  'Totalizador
                For nRow = 1 To 2
                    If fUpDowHisterese(nRow).Value > sintMAX Or fUpDowHisterese(nRow).Value < sintMIN Then
                        fUpDowHisterese(nRow).Value = CInt(sintMAX)
                    End If
                    fUpDowHisterese(nRow).Maximum = sintMAX
                    fUpDowHisterese(nRow).Minimum = sintMIN
                    fUpDowHisterese(nRow).Increment = sngIncremento
                    fUpDowHisterese(nRow).DecimalPlaces = sintPDecimal

                    fUpDowSetPoint(nRow).Maximum = sintMAX
                    fUpDowSetPoint(nRow).Minimum = sintMIN
                    fUpDowSetPoint(nRow).Increment = sngIncremento
                    fUpDowSetPoint(nRow).DecimalPlaces = sintPDecimal

                    If fUpDowSetPoint(nRow).Value > nUpDowIndMax.Value Or fUpDowSetPoint(nRow).Value < nUpDowIndMin.Value Then
                        fUpDowSetPoint(nRow).Value = nUpDowIndMin.Value
                    End If
                Next

            ElseIf sintCanal = 40 Then  'Totalizador
                ' Channel 40 overrides the scale with 0 to 99999999 for the hysteresis and
                ' set-point controls only. All the other controls already received the scaled
                ' range above.
                sintMIN = 0
                sintMAX = 99999999

                For nRow = 1 To 2
                    If fUpDowHisterese(nRow).Value > sintMAX Or fUpDowHisterese(nRow).Value < sintMIN Then
                        fUpDowHisterese(nRow).Value = CInt(sintMAX)
                    End If
                    fUpDowHisterese(nRow).Maximum = sintMAX
                    fUpDowHisterese(nRow).Minimum = sintMIN
                    fUpDowHisterese(nRow).Increment = sngIncremento
                    fUpDowHisterese(nRow).DecimalPlaces = sintPDecimal

                    fUpDowSetPoint(nRow).Maximum = sintMAX
                    fUpDowSetPoint(nRow).Minimum = sintMIN
                    fUpDowSetPoint(nRow).Increment = sngIncremento
                    fUpDowSetPoint(nRow).DecimalPlaces = sintPDecimal
                    If fUpDowSetPoint(nRow).Value > nUpDowIndMax.Value Or fUpDowSetPoint(nRow).Value < nUpDowIndMin.Value Then
                        fUpDowSetPoint(nRow).Value = nUpDowIndMin.Value
                    End If
                Next
            End If

            ' The file is marked changed only when the selection differs from the stored ENGDP and
            ' a file is open or saved.
            strSQL = "SELECT * FROM [" & strCanal & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            If cmbPontoDecimal.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

        Catch ex As Exception
            ' A failure partway through leaves every control change made before it in place.
            MsgBox("Não foi possível concluir a operação.", vbExclamation + vbOKOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the current indication maximum and minimum, converted from Decimal to Single, so
    ''' every linearization row is rechecked against them.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
    End Sub

    ''' <summary>
    ''' After the rows are rechecked, the first row's ColValor cell is set to the indication
    ''' minimum, so the grid's first point follows the scale's lower end.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
        ' Atualiza valor de saída do zero da linearização
        If Me.dgViewLin.Rows.Count > 0 Then
            ' This write raises dgViewLin.CellValueChanged, which validates and rounds the value
            ' again.
            Me.dgViewLin.Rows(0).Cells("ColValor").Value = Me.nUpDowIndMin.Value
        End If
    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress

        ' Cancela o evento de digitação
        e.KeyChar = String.Empty

    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        ' Cancela o evento de digitação
        e.KeyChar = String.Empty

    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged
    End Sub

    Private Sub dgViewLin_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    ''' <summary>
    ''' The Static counter keeps its value between clicks, so successive calls select the column-2
    ''' cell of rows 0, 1, 2 and so on.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Static i As Integer = 0
        dgViewLin.Rows(i).Cells(2).Selected = True
        i += 1
    End Sub


    ''' <summary>
    ''' Enables the reference combo and allows the LHigh/LLow limits only when reference index 1 is
    ''' chosen. For a user-driven change, RTTYP is mapped to the expected range and reference pair:
    ''' 0 gives (0,0), 1 gives (0,1), 2 gives (1,0) and 3 gives (1,1). The file is marked changed
    ''' when either combo differs from that pair. For example, RTTYP 2 with both combos at 1 differs
    ''' in the reference, so the file is marked changed.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged
        Dim sintFaixaAux, sintReferenciaAux As Integer
        Dim sintValor As Integer = 0
        Dim sintConfig As Integer = 0
        Dim strCanal As String = ""
        Call Sub_GetIDandNomeEqui(sintConfig, strCanal)

        Dim strSQL As String = "SELECT * FROM [" & strCanal & "_Config] WHERE Mnemonico = 'RTTYP' ;"

        ' The stored value is converted to Integer. A value outside 0 to 3 matches no branch
        ' below, so both expected indexes stay 0.
        Dim sngTRTYP As Integer = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        cmbTRReferencia.Enabled = True
        If cmbTRReferencia.SelectedIndex = 1 Then
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If

        ' The Focused test limits change marking to edits the user makes; programmatic selection
        ' while focus is elsewhere only updates the enabled states.
        If Me.cmbTRFaixa.Focused Then
            If sngTRTYP = 0 Then
                sintFaixaAux = 0
                sintReferenciaAux = 0
            ElseIf sngTRTYP = 1 Then
                sintFaixaAux = 0
                sintReferenciaAux = 1
            ElseIf sngTRTYP = 2 Then
                sintFaixaAux = 1
                sintReferenciaAux = 0
            ElseIf sngTRTYP = 3 Then
                sintFaixaAux = 1
                sintReferenciaAux = 1
            End If
            If Not Me.cmbTRFaixa.SelectedIndex = sintFaixaAux Or Not Me.cmbTRReferencia.SelectedIndex = sintReferenciaAux Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    'Mudança para desbloquar o arquivo.
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors cmbTRFaixa_SelectedIndexChanged from the reference side, using the same RTTYP
    ''' mapping. Here the LHigh/LLow enabled state is updated before the stored value is read.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged

        Dim sintFaixaAux, sintReferenciaAux As Integer

        If cmbTRReferencia.SelectedIndex = 1 Then
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If
        Dim sintValor As Integer = 0
        Dim sintConfig As Integer = 0
        Dim strCanal As String = ""
        Call Sub_GetIDandNomeEqui(sintConfig, strCanal)

        Dim strSQL As String = "SELECT * FROM [" & strCanal & "_Config] WHERE Mnemonico = 'RTTYP' ;"
        Dim sngTRTYP As Integer = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If Me.cmbTRReferencia.Focused Then
            If sngTRTYP = 0 Then
                sintFaixaAux = 0
                sintReferenciaAux = 0
            ElseIf sngTRTYP = 1 Then
                sintFaixaAux = 0
                sintReferenciaAux = 1
            ElseIf sngTRTYP = 2 Then
                sintFaixaAux = 1
                sintReferenciaAux = 0
            ElseIf sngTRTYP = 3 Then
                sintFaixaAux = 1
                sintReferenciaAux = 1
            End If
            If Not Me.cmbTRFaixa.SelectedIndex = sintFaixaAux Or Not Me.cmbTRReferencia.SelectedIndex = sintReferenciaAux Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    'Mudança para desbloquar o arquivo.
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' A value beyond ±30000 shows the message whose index is offset by gintLanguage and resets the
    ''' control to 0. That reset raises this event again, and the value then passes the check.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh.ValueChanged
        Dim sngValor As Single = Convert.ToSingle(nUpDwnLHigh.Value)
        Dim sngValorMax = 30000
        Dim sngValorMin = -30000

        If sngValor > sngValorMax Or sngValor < sngValorMin Then
            MsgBox(Mod_General.GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLHigh.Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Same check as the high limit, but an out-of-range value falls back to the indication minimum
    ''' instead of 0.
    ''' </summary>
    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDwnLLow.ValueChanged

        Dim sngValor As Single = Convert.ToSingle(nUpDwnLLow.Value)
        Dim sngValorMax = 30000
        Dim sngValorMin = -30000

        ' For sensor index 8, the minimum is set on every value change. A current value below -200
        ' is raised to -200 by the control itself.
        If Me.cmbTipoSensor.SelectedIndex = 8 Then
            nUpDwnLLow.Minimum = -200
            'Limita display LTC1298 conversor A/D
        End If

        If sngValor > sngValorMax Or sngValor < sngValorMin Then
            MsgBox(Mod_General.GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLLow.Value = Me.nUpDowIndMin.Value
        End If
    End Sub

    Private Sub dgTot_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub frmWUI101_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged

    End Sub
    ''' <summary>
    ''' Validates columns 2 and above against per-row limits held in column 3 (minimum) and column 4
    ''' (maximum). An out-of-range value becomes 0, and its message is skipped while
    ''' fblnCameFromAjustaMaxMinLin is set. An in-range value is rounded to the selected decimals.
    ''' Non-numeric input becomes 0, and that cell is selected.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim blnLINOK As Boolean = False
        Dim sngLin As Single
        Dim sngLinMax As Single
        Dim sngLinMin As Single

        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            dgViewLin.Refresh()
            Dim sintPontoDecimalAux As Integer = cmbPontoDecimal.SelectedIndex
            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then

                sngLin = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                sngLinMin = dgViewLin.Rows(e.RowIndex).Cells(3).Value
                sngLinMax = dgViewLin.Rows(e.RowIndex).Cells(4).Value

                If sngLin > sngLinMax Or sngLin < sngLinMin Then
                    If Not fblnCameFromAjustaMaxMinLin Then
                        MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", vbCritical + vbOKOnly)
                    End If
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Else
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngLin, sintPontoDecimalAux)
                End If
            Else
                MsgBox("Valor não válido.", vbCritical + vbOKOnly)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            End If
        End If
    End Sub


    Private Sub dgViewLin_CellContentClick_1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDEntradaFreqMax.ValueChanged

    End Sub

    Private Sub txtTotSP_Al1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotSP_Al1.KeyPress
        Dim ponto As Int16 = Asc(My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator)
        Dim Key As Int16 = Asc(e.KeyChar)
        If Key = 8 Then
            ' OK
        ElseIf Key = ponto Then
            ' OK
        ElseIf Key > 47 And Key < 58 Then
            ' OK
        Else
            e.KeyChar = ChrW(0)
            Beep()
        End If
    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub txtTotSP_Al2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotSP_Al2.KeyPress
        Dim ponto As Int16 = Asc(My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator)
        Dim Key As Int16 = Asc(e.KeyChar)
        If Key = 8 Then
            ' OK
        ElseIf Key = ponto Then
            ' OK
        ElseIf Key > 47 And Key < 58 Then
            ' OK
        Else
            e.KeyChar = ChrW(0)
            Beep()
        End If
    End Sub

    Private Sub txtTotSP_Al2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub chkLigaTot_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cmdLimparTot_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub dgViewLin_CellContentClick_2(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellContentClick
    End Sub

    ''' <summary>
    ''' Checks every column after the label column against ±30000 and rounds in-range values to the
    ''' number of decimals given by the decimal combo's index. With index 2, 12.3456 becomes 12.35,
    ''' while 40000 becomes 0 with a message. The text in column 0 is used only as the parameter
    ''' name in the message.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged

        Dim sngLin As Single
        Dim sngLinMax As Single
        Dim sngLinMin As Single

        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLin.Refresh()
            Dim sintPontoDecimalAux As Integer = cmbPontoDecimal.SelectedIndex
            ' The rounded value written back raises this event once more for the same cell. It is
            ' then already within range and at the right precision.
            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                sngLin = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

                sngLinMin = 0
                sngLinMax = 0
                If e.ColumnIndex = 1 Then
                    sngLinMin = -30000
                    sngLinMax = 30000
                Else
                    sngLinMin = -30000
                    sngLinMax = 30000
                End If

                If sngLin > sngLinMax Or sngLin < sngLinMin Then
                    MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", vbCritical + vbOKOnly)
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Else
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngLin, sintPontoDecimalAux)
                End If
            Else
                MsgBox("Valor não válido.", vbCritical + vbOKOnly)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Moves the current row's input and output values one row up. All rows are first copied into
    ''' the fdgvAuxLin array, so that array must have at least one entry per grid row. The two rows'
    ''' columns 1 and 2 are then exchanged, while column 0 stays in place. Each cell write is
    ''' revalidated by CellValueChanged. With no current cell (-1) or on the first row, nothing
    ''' moves.
    ''' </summary>
    Private Sub cmd_MoveUPLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_MoveUPLine.Click
        Try
            Dim sintSelectedRow As Integer
            Dim sintSelectedCol As Integer

            Dim ncont As Integer

            sintSelectedRow = dgViewLin.CurrentCellAddress.Y
            sintSelectedCol = dgViewLin.CurrentCellAddress.X
            If sintSelectedRow > -1 Then dgViewLin.Rows(sintSelectedRow).Selected = True

            If sintSelectedRow = 0 Or sintSelectedRow = -1 Then
                Exit Sub
            End If

            ' The wait cursor is cleared on both the success and the exception path.
            Application.UseWaitCursor = True

            Dim dgvAuxLin As New DataGridView


            For ncont = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(ncont).sintLinIn = dgViewLin.Rows(ncont).Cells(1).Value
                fdgvAuxLin(ncont).sintLinOut = dgViewLin.Rows(ncont).Cells(2).Value
            Next

            dgViewLin.Rows(sintSelectedRow - 1).Cells(1).Value = fdgvAuxLin(sintSelectedRow).sintLinIn
            dgViewLin.Rows(sintSelectedRow - 1).Cells(2).Value = fdgvAuxLin(sintSelectedRow).sintLinOut

            dgViewLin.Rows(sintSelectedRow).Cells(1).Value = fdgvAuxLin(sintSelectedRow - 1).sintLinIn
            dgViewLin.Rows(sintSelectedRow).Cells(2).Value = fdgvAuxLin(sintSelectedRow - 1).sintLinOut


            ' The current cell follows the moved values, so repeated clicks keep moving the same
            ' pair upward.
            dgViewLin.CurrentCell = dgViewLin.Rows(sintSelectedRow - 1).Cells(0)

            dgViewLin.Rows(sintSelectedRow - 1).Selected = True

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation + vbOKOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the current row's values one row down using the same snapshot and swap as the move-up
    ''' handler. Row 19 is treated as the last row, matching a 20-row table, and no current cell
    ''' (-1) also leaves the grid unchanged.
    ''' </summary>
    Private Sub cmd_MoveDownLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_MoveDownLine.Click
        Try
            Dim sintSelectedRow As Integer
            Dim sintSelectedCol As Integer

            Dim ncont As Integer

            sintSelectedRow = dgViewLin.CurrentCellAddress.Y
            sintSelectedCol = dgViewLin.CurrentCellAddress.X
            If sintSelectedRow > -1 Then dgViewLin.Rows(sintSelectedRow).Selected = True

            If sintSelectedRow = 19 Or sintSelectedRow = -1 Then
                Exit Sub
            End If

            Application.UseWaitCursor = True

            Dim dgvAuxLin As New DataGridView


            For ncont = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(ncont).sintLinIn = dgViewLin.Rows(ncont).Cells(1).Value
                fdgvAuxLin(ncont).sintLinOut = dgViewLin.Rows(ncont).Cells(2).Value
            Next

            dgViewLin.Rows(sintSelectedRow + 1).Cells(1).Value = fdgvAuxLin(sintSelectedRow).sintLinIn
            dgViewLin.Rows(sintSelectedRow + 1).Cells(2).Value = fdgvAuxLin(sintSelectedRow).sintLinOut

            dgViewLin.Rows(sintSelectedRow).Cells(1).Value = fdgvAuxLin(sintSelectedRow + 1).sintLinIn
            dgViewLin.Rows(sintSelectedRow).Cells(2).Value = fdgvAuxLin(sintSelectedRow + 1).sintLinOut


            ' The current cell moves down with the values, so repeated clicks keep moving the same
            ' pair toward the bottom.
            dgViewLin.CurrentCell = dgViewLin.Rows(sintSelectedRow + 1).Cells(0)

            dgViewLin.Rows(sintSelectedRow + 1).Selected = True

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation + vbOKOnly)
        End Try
    End Sub

End Class
