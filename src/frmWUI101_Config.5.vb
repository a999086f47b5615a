' Drives the channel-scaling part of this configuration form: the decimal-point choice, the
' indication minimum and maximum, offset and alarm limits, and the linearization grid. Changing
' the decimal point reads IndMax and IndMin for the current equipment and sensor type from the
' Equip_Detail table through DAO, scales them, then clamps each numeric control and reapplies its
' range. Linearization cells are checked whenever they change, and the move buttons swap rows
' through the fdgvAuxLin buffer. fintPDecimal holds the decimal places last applied, and
' fblnCameFromAjustaMaxMinLin marks grid writes made by code. Edits that differ from the stored
' config raise the main form's change indicator only when a file is open or saved.
Option Compare Text

Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

    Private Sub Sub_AjustaContador()
        Dim strNomeEq As String = ""
        Dim intIDEq As Integer = 0
        ' Only the id is used here; with the selected sensor-type index it picks the single
        ' Equip_Detail row that drives the locks below.
        Call Sub_GetIDandNomeEqui(intIDEq, strNomeEq)
        Dim strSQL As String = ""
        Dim rsInfo As DAO.Recordset
        Dim intCanal As Integer
        intCanal = fintCanal    'Start on 0
        ' The combo's SelectedIndex is used directly as the TipoSensor code, so the list order
        ' must match the codes in the table; with nothing selected, -1 is sent in the query.
        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIDEq & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rsInfo = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' With no matching row every control keeps its current value and enabled state.
        If rsInfo.EOF = False Then
            'BLOQUEAR Min/Max
            nUpDowIndMax.Value = 0
            nUpDowIndMax.DecimalPlaces = 0
            ' Assigning 0 requires 0 to lie within each control's current Minimum..Maximum,
            ' because NumericUpDown rejects a Value outside its range.
            nUpDowIndMin.Value = 0
            nUpDowIndMin.DecimalPlaces = 0
            ' If the index was not already 0, this raises cmbPontoDecimal_SelectedIndexChanged,
            ' which rebuilds every range for zero decimal places.
            cmbPontoDecimal.SelectedIndex = 0
            ' The offset control is only ever enabled here; when Alterar is false it keeps
            ' whatever enabled state it already had.
            If rsInfo.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
            End If
            ' This checks the stored TipoSensor field, not the combo index; only the code 17 turns
            ' off both alarm groups.
            If rsInfo.Fields("TipoSensor").Value = 17 Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If
        End If
        rsInfo.Close()
    End Sub

    ''' <summary>
    ''' Every typed character is overwritten, so the decimal-point combo changes only through list
    ''' selection.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Clamps the linearization grid after the scale changes: column 1 is checked against the new
    ''' min and max, and column 2 against a fixed range chosen by fintPDecimal. Example with
    ''' fintPDecimal 1, max 100.04 and min 0: max rounds to 100.0, an input of 150 becomes 0, and an
    ''' output of 3500 exceeds 3000 and becomes -3000.
    ''' </summary>
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)
        Dim blnBadAdjusted As Boolean = False
        ' Math.Round takes 0 to 15 digits, so fintPDecimal must be in that range when this runs.
        psngMax = Math.Round(psngMax, fintPDecimal)
        psngMin = Math.Round(psngMin, fintPDecimal)

        Dim intMaxLinha As Integer = dgViewLin.Rows.Count
        Dim intLin As Integer

        ' Rows run from 1 to Count and are indexed as intLin - 1; an empty grid skips the loop and
        ' shows no message.
        For intLin = 1 To intMaxLinha
            ' A cell holding Nothing reads as 0 through VB's implicit conversion.
            Dim sngLinIn As Single = dgViewLin.Rows(intLin - 1).Cells(1).Value
            Dim sngLinOut As Single = dgViewLin.Rows(intLin - 1).Cells(2).Value
            Dim sngIndMinLin As Single = nUpDowIndMin.Value
            Dim sngIndMaxLin As Single = nUpDowIndMax.Value

            If sngLinIn > psngMax Or sngLinIn < psngMin Then
                blnBadAdjusted = True
                ' A value out of range goes to the minimum, not to the nearer bound, so an input
                ' of 150 with bounds 0..100 becomes 0 rather than 100.
                sngLinIn = psngMin
            End If
            ' The flag is set before each write because the write raises CellValueChanged right
            ' away; dgViewLin_CellValueChanged1 reads the flag to hold back its out-of-range
            ' message.
            fblnCameFromAjustaMaxMinLin = True
            dgViewLin.Refresh()
            ' Writing the cell triggers the wired dgViewLin_CellValueChanged, which checks the
            ' value again against ±30000 and rounds it to the combo's decimal places.
            dgViewLin.Rows(intLin - 1).Cells(1).Value = sngLinIn

            Dim sngMinPer As Single
            Dim sngMaxPer As Single
            Dim strformatStr As String = ""
            ' The output range depends on the decimal places: 0 gives ±30000, 1 gives ±3000, 2
            ' gives ±300, 3 gives ±30. Any other value leaves both limits at 0, so any nonzero
            ' output is reset to 0.
            Select Case fintPDecimal
                Case 0
                    sngMinPer = -30000
                    sngMaxPer = 30000
                    strformatStr = ""
                Case 1
                    sngMinPer = -3000
                    sngMaxPer = 3000
                    strformatStr = ".0"
                Case 2
                    sngMinPer = -300
                    sngMaxPer = 300
                    strformatStr = ".00"
                Case 3
                    sngMinPer = -30
                    sngMaxPer = 30
                    strformatStr = ".000"
            End Select

            ' Outputs are reset to the range minimum as well: with 2 decimal places, 450 becomes
            ' -300 and -450 also becomes -300.
            If sngLinOut > sngMaxPer Or sngLinOut < sngMinPer Then
                blnBadAdjusted = True
                sngLinOut = sngMinPer
            End If
            fblnCameFromAjustaMaxMinLin = True
            dgViewLin.Refresh()
            dgViewLin.Rows(intLin - 1).Cells(2).Value = sngLinOut
        Next intLin

        ' The flag goes back to False only when some value was changed; when every row was already
        ' in range it stays True.
        If blnBadAdjusted Then
            fblnCameFromAjustaMaxMinLin = False
            MsgBox("Ocorreram ajuste nos valores de Linearização devido alteração nos valores da escala.", vbExclamation)
        End If
    End Sub

    ''' <summary>
    ''' Applies a new decimal-point choice: it scales the stored integer limits by 10, 100 or 1000,
    ''' then reconfigures every dependent NumericUpDown and flags a change if the choice differs
    ''' from the saved ENGDP value.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim myRecordset As DAO.Recordset
        Dim strSQL As String = ""
        Dim intIndMax As Integer = 0
        Dim intIndMin As Integer = 0
        Dim sngInc As Single = 0
        Dim intDecimalPlacesNUD As Integer = 0
        Dim intMultiplicador As Integer = 0
        Dim intIDTipoIO As Integer = 0
        Dim strFormatStr As String = ""
        Try
            ' The second output here is later used as the prefix of the config table name, not as
            ' a format string.
            Call Sub_GetIDandNomeEqui(intIDTipoIO, strFormatStr)
            ' Returning when the index matches fintPDecimal keeps a repeated event from rescaling
            ' twice. fintPDecimal is updated before the database read, so an exit on a null limit
            ' below still counts as applied.
            If fintPDecimal = cmbPontoDecimal.SelectedIndex Then
                Exit Sub
            Else
                fintPDecimal = cmbPontoDecimal.SelectedIndex
            End If
            Dim intTipoSensor As Integer = cmbTipoSensor.SelectedIndex                                               'LER INFO DO BD QUANTO A SER UM CONTADOR
            strSQL = "SELECT * FROM Equip_Detail WHERE Index = " & intIDTipoIO & " AND TipoSensor = " & intTipoSensor & ";"
            myRecordset = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' With no matching row both limits stay 0, so each control below ends up with a 0..0
            ' range.
            If myRecordset.EOF = False Then
                If IsDBNull(myRecordset.Fields("IndMax").Value) Then
                    myRecordset.Close()
                    Exit Sub
                Else
                    intIndMax = myRecordset.Fields("IndMax").Value
                End If
                If IsDBNull(myRecordset.Fields("IndMin").Value) Then
                    myRecordset.Close()
                    Exit Sub
                Else
                    intIndMin = myRecordset.Fields("IndMin").Value
                End If
            End If
            myRecordset.Close()

            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    intMultiplicador = 1
                    ' The / operator gives a floating result that is rounded to the nearest
                    ' integer when stored in Integer, ties going to even. An IndMax of 12345 with
                    ' two places gives 123.45, which is stored as 123, so the bounds stay whole
                    ' numbers.
                    intIndMax = intIndMax / intMultiplicador
                    intIndMin = intIndMin / intMultiplicador
                    sngInc = 1 / intMultiplicador
                    intDecimalPlacesNUD = 0
                Case 1
                    intMultiplicador = 10
                    intIndMax = intIndMax / intMultiplicador
                    intIndMin = intIndMin / intMultiplicador
                    sngInc = 1 / intMultiplicador
                    intDecimalPlacesNUD = 1
                Case 2
                    intMultiplicador = 100
                    intIndMax = intIndMax / intMultiplicador
                    intIndMin = intIndMin / intMultiplicador
                    sngInc = 1 / intMultiplicador
                    intDecimalPlacesNUD = 2
                Case 3
                    intMultiplicador = 1000
                    intIndMax = intIndMax / intMultiplicador
                    intIndMin = intIndMin / intMultiplicador
                    sngInc = 1 / intMultiplicador
                    intDecimalPlacesNUD = 3
            End Select

            ' The value is checked against the new limits before Maximum and Minimum change. Any
            ' value out of range goes to the new maximum: with limits -10..123, an offset of 500
            ' becomes 123.
            If Me.nUpDowOffSet.Value > intIndMax Or Me.nUpDowOffSet.Value < intIndMin Then
                Me.nUpDowOffSet.Value = intIndMax
            End If

            nUpDowOffSet.Maximum = intIndMax
            nUpDowOffSet.Minimum = intIndMin
            nUpDowOffSet.Increment = sngInc
            nUpDowOffSet.DecimalPlaces = intDecimalPlacesNUD

            If Me.nUpDowIndMax.Value > intIndMax Or Me.nUpDowIndMax.Value < intIndMin Then
                Me.nUpDowIndMax.Value = intIndMax
            End If

            nUpDowIndMax.Maximum = intIndMax
            nUpDowIndMax.Minimum = intIndMin
            nUpDowIndMax.Increment = sngInc
            nUpDowIndMax.DecimalPlaces = intDecimalPlacesNUD

            If Me.nUpDowIndMin.Value > intIndMax Or Me.nUpDowIndMin.Value < intIndMin Then
                Me.nUpDowIndMin.Value = intIndMax
            End If

            nUpDowIndMin.Maximum = intIndMax
            nUpDowIndMin.Minimum = intIndMin
            nUpDowIndMin.Increment = sngInc
            nUpDowIndMin.DecimalPlaces = intDecimalPlacesNUD

            If Me.nUpDwnLHigh.Value > intIndMax Or Me.nUpDwnLHigh.Value < intIndMin Then
                Me.nUpDwnLHigh.Value = intIndMax
            End If

            nUpDwnLHigh.Maximum = intIndMax
            nUpDwnLHigh.Minimum = intIndMin
            nUpDwnLHigh.Increment = sngInc
            nUpDwnLHigh.DecimalPlaces = intDecimalPlacesNUD

            If Me.nUpDwnLLow.Value > intIndMax Or Me.nUpDwnLLow.Value < intIndMin Then
                Me.nUpDwnLLow.Value = intIndMax
            End If

            nUpDwnLLow.Maximum = intIndMax
            nUpDwnLLow.Minimum = intIndMin
            nUpDwnLLow.Increment = sngInc
            nUpDwnLLow.DecimalPlaces = intDecimalPlacesNUD

            ' Ids 22 and 40 also rescale the two hysteresis and set-point controls, which are
            ' indexed 1 and 2. Each set point is then kept within the indication min and max
            ' controls and is reset to the indication minimum if it falls outside them.
            If intIDTipoIO = 22 Then                 'WUI-101
                Dim iCont As Integer = 0
                For iCont = 1 To 2
                    If Me.fUpDowHisterese(iCont).Value > intIndMax Or Me.fUpDowHisterese(iCont).Value < intIndMin Then
                        Me.fUpDowHisterese(iCont).Value = intIndMax
                    End If

                    fUpDowHisterese(iCont).Maximum = intIndMax
                    fUpDowHisterese(iCont).Minimum = intIndMin
                    fUpDowHisterese(iCont).Increment = sngInc
                    fUpDowHisterese(iCont).DecimalPlaces = intDecimalPlacesNUD

                    fUpDowSetPoint(iCont).Maximum = intIndMax
                    fUpDowSetPoint(iCont).Minimum = intIndMin
                    fUpDowSetPoint(iCont).Increment = sngInc
                    fUpDowSetPoint(iCont).DecimalPlaces = intDecimalPlacesNUD

                    If Me.fUpDowSetPoint(iCont).Value > nUpDowIndMax.Value Or Me.fUpDowSetPoint(iCont).Value < nUpDowIndMin.Value Then
                        Me.fUpDowSetPoint(iCont).Value = nUpDowIndMin.Value
                    End If
                Next
            ElseIf intIDTipoIO = 40 Then               'WUC-101
                ' Here the hysteresis and set-point ranges are fixed at 0..99999999 in place of
                ' the scaled indication limits, but they still take the new increment and decimal
                ' places.
                intIndMin = 0
                intIndMax = 99999999
                Dim iCont As Integer = 0
                For iCont = 1 To 2
                    If Me.fUpDowHisterese(iCont).Value > intIndMax Or Me.fUpDowHisterese(iCont).Value < intIndMin Then
                        Me.fUpDowHisterese(iCont).Value = intIndMax
                    End If

                    fUpDowHisterese(iCont).Maximum = intIndMax
                    fUpDowHisterese(iCont).Minimum = intIndMin
                    fUpDowHisterese(iCont).Increment = sngInc
                    fUpDowHisterese(iCont).DecimalPlaces = intDecimalPlacesNUD

                    fUpDowSetPoint(iCont).Maximum = intIndMax
                    fUpDowSetPoint(iCont).Minimum = intIndMin
                    fUpDowSetPoint(iCont).Increment = sngInc
                    fUpDowSetPoint(iCont).DecimalPlaces = intDecimalPlacesNUD

                    If Me.fUpDowSetPoint(iCont).Value > Me.nUpDowIndMax.Value Or Me.fUpDowSetPoint(iCont).Value < Me.nUpDowIndMin.Value Then
                        Me.fUpDowSetPoint(iCont).Value = Me.nUpDowIndMin.Value
                    End If
                Next

            End If
            ' The table name is the equipment name plus "_Config". The decimal-point index is
            ' compared with the value stored under the ENGDP mnemonic.
            strSQL = "SELECT * FROM [" & strFormatStr & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            If cmbPontoDecimal.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") Then
                ' A difference is reported only when the file status shows a file opened or saved.
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Catch ex As Exception
            ' Any failure ends here with a generic message. Controls already adjusted before the
            ' failure keep their new ranges and values.
            Debug.Print("cmbPontoDecimal_SelectedIndexChanged. " & Err.Description)
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when called or attached with AddHandler. The
    ''' Handles-bound nUpDowIndMax_ValueChanged_1 is empty.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
    End Sub

    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
        ' After the grid is rechecked, the first row's ColValor cell is set to the new indication
        ' minimum.
        If Me.dgViewLin.Rows.Count > 0 Then
            dgViewLin.Rows(0).Cells("ColValor").Value = nUpDowIndMin.Value
        End If
    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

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
    ''' intPos is Static, so it keeps its value between clicks. Each click selects column 2 of the
    ''' next row, starting at row 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Static intPos As Integer = 0
        dgViewLin.Rows(intPos).Cells(2).Selected = True

        intPos = intPos + 1

    End Sub

    ''' <summary>
    ''' Both TR combos store one RTTYP value from 0 to 3: the range index is value \ 2 and the
    ''' reference index is value Mod 2. For example, 2 maps to range 1 with reference 0, and 3 maps
    ''' to 1 and 1. A stored value outside 0..3 leaves both at 0.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged
        Dim intComboTRFaixa As Integer = 0
        Dim intComboTRReferencia As Integer = 0

        Dim intIDTipoIO As Integer = 0
        Dim strNomeTipoIO As String = ""
        Call Sub_GetIDandNomeEqui(intIDTipoIO, strNomeTipoIO)
        Dim strSQL As String = "SELECT * FROM [" & strNomeTipoIO & "_Config] WHERE Mnemonico = 'RTTYP' ;"
        Dim intFaixa As Integer = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        ' The reference combo is enabled on every range change. The high and low limit controls
        ' are usable only while reference index 1 is selected.
        cmbTRReferencia.Enabled = True
        If cmbTRReferencia.SelectedIndex = 1 Then
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If
        ' Only a change made while the combo has focus is compared with the stored value, so
        ' filling the combo from code does not mark the file as changed.
        If Me.cmbTRFaixa.Focused Then
            Select Case intFaixa
                Case 0
                    intComboTRFaixa = 0
                    intComboTRReferencia = 0
                Case 1
                    intComboTRFaixa = 0
                    intComboTRReferencia = 1
                Case 2
                    intComboTRFaixa = 1
                    intComboTRReferencia = 0
                Case 3
                    intComboTRFaixa = 1
                    intComboTRReferencia = 1
            End Select

            If Not cmbTRFaixa.SelectedIndex = intComboTRFaixa Or Not cmbTRReferencia.SelectedIndex = intComboTRReferencia Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmbTRFaixa_SelectedIndexChanged: it updates the high and low enablement and flags a
    ''' change only when the reference combo has focus and the pair differs from the stored RTTYP.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged
        Dim intComboTRFaixa As Integer = 0
        Dim intComboTRReferencia As Integer = 0
        If cmbTRReferencia.SelectedIndex = 1 Then
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If

        Dim intIDTipoIO As Integer = 0
        Dim strNomeTipoIO As String = ""
        Call Sub_GetIDandNomeEqui(intIDTipoIO, strNomeTipoIO)
        Dim strSQL As String = "SELECT * FROM [" & strNomeTipoIO & "_Config] WHERE Mnemonico = 'RTTYP' ;"
        Dim intFaixa As Integer = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If Me.cmbTRReferencia.Focused Then
            Select Case intFaixa
                Case 0
                    intComboTRFaixa = 0
                    intComboTRReferencia = 0
                Case 1
                    intComboTRFaixa = 0
                    intComboTRReferencia = 1
                Case 2
                    intComboTRFaixa = 1
                    intComboTRReferencia = 0
                Case 3
                    intComboTRFaixa = 1
                    intComboTRReferencia = 1
            End Select

            If Not cmbTRFaixa.SelectedIndex = intComboTRFaixa Or Not cmbTRReferencia.SelectedIndex = intComboTRReferencia Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh.ValueChanged
        Dim sngValue As Single = Convert.ToSingle(Me.nUpDwnLHigh.Value)
        ' The empty Then branch accepts values from -30000 to 30000. Anything outside shows the
        ' localized message at index 225 + gintLanguage and resets to 0, which raises this handler
        ' once more and passes the check.
        If sngValue <= 30000 And sngValue >= -30000 Then
        Else
            MsgBox(GetStrings(225 + gintLanguage), vbInformation)
            nUpDwnLHigh.Value = 0
        End If
    End Sub

    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLLow.ValueChanged
        Dim sngValue As Single = Convert.ToSingle(Me.nUpDwnLLow.Value)
        ' For the temperature sensor type the minimum is lowered to -200 on every value change,
        ' not only when the type is chosen.
        If Me.cmbTipoSensor.SelectedIndex = GIE_TipoSensor.TS_Temperatura Then
            Me.nUpDwnLLow.Minimum = -200
        End If
        If sngValue <= 30000 And sngValue >= -30000 Then
        Else
            ' Out-of-range values fall back to the indication minimum rather than to 0.
            MsgBox(GetStrings(226 + gintLanguage), vbInformation)
            Me.nUpDwnLLow.Value = nUpDowIndMin.Value
        End If
    End Sub

    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub frmWUI101_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint
    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged

    End Sub

    ''' <summary>
    ''' Has no Handles clause. It checks columns 2 and up against per-row limits held in cells 3 and
    ''' 4, and skips the message while fblnCameFromAjustaMaxMinLin is True.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            dgViewLin.Refresh()
            '-----------------------------------------------
            Dim iDecimalPlaces As Integer = Me.cmbPontoDecimal.SelectedIndex

            If Not IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", vbCritical)

                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            Dim sngVal As Single = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim sngMinLinP As Single = dgViewLin.Rows(e.RowIndex).Cells(3).Value
            Dim sngMaxLinP As Single = dgViewLin.Rows(e.RowIndex).Cells(4).Value

            If sngVal > sngMaxLinP Or sngVal < sngMinLinP Then
                If Not fblnCameFromAjustaMaxMinLin Then
                    MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", vbCritical)
                End If
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' cmbPontoDecimal's SelectedIndex gives the rounding digits, so it must be 0 or
                ' more; -1 is rejected by Math.Round.
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngVal, iDecimalPlaces)
            End If

        End If
    End Sub

    Private Sub dgViewLin_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDEntradaFreqMax.ValueChanged

    End Sub

    ''' <summary>
    ''' Accepts backspace, digits and the first character of the UI culture's currency decimal
    ''' separator. A minus sign and control keys such as Ctrl+V are refused, and more than one
    ''' separator can still be typed.
    ''' </summary>
    Private Sub txtTotSP_Al1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotSP_Al1.KeyPress
        Dim cds As String = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator

        ' Convert this character to its ASCII number.
        Dim dp As Int16 = Asc(cds)

        ' Convert the keypress to its ASCII number.
        Dim N As Int16 = Asc(e.KeyChar)

        If (Not N = 8) And Not (N = dp) Then ' Not backspace or decimal point.
            If Not ((N > 47 And N < 58)) Then  ' Not a number.

                ' Do not accept the character.
                e.KeyChar = ""

                ' Make a beep sound.
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same filter as txtTotSP_Al1_KeyPress, applied to the second alarm's set point.
    ''' </summary>
    Private Sub txtTotSP_Al2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotSP_Al2.KeyPress
        Dim cds As String = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator

        ' Convert this character to its ASCII number.
        Dim dp As Int16 = Asc(cds)

        ' Convert the keypress to its ASCII number.
        Dim N As Int16 = Asc(e.KeyChar)

        If (Not N = 8) And Not (N = dp) Then ' Not backspace or decimal point.
            If Not ((N > 47 And N < 58)) Then  ' Not a number.

                ' Do not accept the character.
                e.KeyChar = ""

                ' Make a beep sound.
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTotSP_Al2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkLigaTot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdLimparTot_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub dgViewLin_CellContentClick_2(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellContentClick

    End Sub

    ''' <summary>
    ''' The grid's live validator: any edit in column 1 or above must be numeric and within ±30000.
    ''' It is then rounded to the selected decimal places, so with 2 places 12.3456 is stored as
    ''' 12.35.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLin.Refresh()
            '-----------------------------------------------
            Dim iDecimalPlaces As Integer = Me.cmbPontoDecimal.SelectedIndex

            If Not IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", vbCritical)

                ' Writing 0 raises this handler again; 0 is numeric and in range, so the second
                ' pass ends without a message.
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            Dim sngVal As Single = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim sngMin As Single = 0
            Dim sngMax As Single = 0
            '-------------------------
            If e.ColumnIndex = 1 Then
                sngMin = -30000
                sngMax = 30000
            Else
                sngMin = -30000
                sngMax = 30000
            End If
            '----------------------------------
            If sngVal > sngMax Or sngVal < sngMin Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", vbCritical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            ElseIf Not Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Math.Round(sngVal, iDecimalPlaces)) Then
                ' Written only when it changes: Mono's grid raises CellValueChanged on every write, Windows' only on a change.
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngVal, iDecimalPlaces)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Swaps the linearization values in columns 1 and 2 of the current row with those of the row
    ''' above; column 0 stays in place. Nothing happens when no row is current or the first row is
    ''' current.
    ''' </summary>
    Private Sub cmd_MoveUPLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_MoveUPLine.Click
        Try
            ' Get line index
            Dim psngRow As Integer = Me.dgViewLin.CurrentCellAddress.Y
            Dim psngCol As Integer = Me.dgViewLin.CurrentCellAddress.X

            If psngRow > -1 Then dgViewLin.Rows(psngRow).Selected = True
            If psngRow = 0 Or psngRow = -1 Then
                Exit Sub
            End If
            Application.UseWaitCursor = True
            ' Auxdata grid
            Dim dgvAux As New DataGridView
            ' Start save
            For i As Integer = 0 To Me.dgViewLin.Rows.Count - 1
                ' Every row is copied first because the swap overwrites the current row's cells
                ' before their old values go into the other row. fdgvAuxLin must hold at least
                ' Rows.Count entries.
                fdgvAuxLin(i).sintLinIn = Me.dgViewLin.Rows(i).Cells(1).Value
                fdgvAuxLin(i).sintLinOut = Me.dgViewLin.Rows(i).Cells(2).Value
            Next i

            ' Change lines
            Me.dgViewLin.Rows(psngRow - 1).Cells(1).Value = fdgvAuxLin(psngRow).sintLinIn
            Me.dgViewLin.Rows(psngRow - 1).Cells(2).Value = fdgvAuxLin(psngRow).sintLinOut
            Me.dgViewLin.Rows(psngRow).Cells(1).Value = fdgvAuxLin(psngRow - 1).sintLinIn
            Me.dgViewLin.Rows(psngRow).Cells(2).Value = fdgvAuxLin(psngRow - 1).sintLinOut

            ' Moving the current cell to the upper row lets repeated clicks keep moving the same
            ' values upward.
            Me.dgViewLin.CurrentCell = Me.dgViewLin.Rows(psngRow - 1).Cells(0)

            dgViewLin.Rows(psngRow - 1).Selected = True
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the current row's values with those of the row below, and stops at row index 19 or
    ''' when no row is current.
    ''' </summary>
    Private Sub cmd_MoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_MoveDownLine.Click
        Try
            ' Get line index
            Dim psngRow As Integer = Me.dgViewLin.CurrentCellAddress.Y
            Dim psngCol As Integer = Me.dgViewLin.CurrentCellAddress.X

            If psngRow > -1 Then dgViewLin.Rows(psngRow).Selected = True

            If psngRow = 19 Or psngRow = -1 Then
                Exit Sub
            End If
            Application.UseWaitCursor = True
            ' Auxdata grid
            Dim dgvAux As New DataGridView
            ' Start save
            For i As Integer = 0 To Me.dgViewLin.Rows.Count - 1
                ' This is the same full copy as in the move-up handler, taken before any cell is
                ' overwritten.
                fdgvAuxLin(i).sintLinIn = Me.dgViewLin.Rows(i).Cells(1).Value
                fdgvAuxLin(i).sintLinOut = Me.dgViewLin.Rows(i).Cells(2).Value
            Next i

            ' Change lines
            Me.dgViewLin.Rows(psngRow + 1).Cells(1).Value = fdgvAuxLin(psngRow).sintLinIn
            Me.dgViewLin.Rows(psngRow + 1).Cells(2).Value = fdgvAuxLin(psngRow).sintLinOut
            Me.dgViewLin.Rows(psngRow).Cells(1).Value = fdgvAuxLin(psngRow + 1).sintLinIn
            Me.dgViewLin.Rows(psngRow).Cells(2).Value = fdgvAuxLin(psngRow + 1).sintLinOut

            ' Selection follows the moved values down, so further clicks keep pushing them toward
            ' the last row.
            Me.dgViewLin.CurrentCell = Me.dgViewLin.Rows(psngRow + 1).Cells(0)

            dgViewLin.Rows(psngRow + 1).Selected = True
            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub

End Class
