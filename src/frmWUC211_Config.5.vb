' Configures one channel's scale on the form: indication limits, decimal point, offset, alarm,
' set-point and linearization controls, all driven by the Equip_Detail row that matches the
' equipment ID from Sub_GetIDandNomeEqui and the selected sensor type index.
' Sub_HabilitaIndMinEIndMax and Sub_AjustaContador load that row and lock or unlock controls by
' its Alterar flag. When the decimal point changes, cmbPontoDecimal_SelectedIndexChanged rescales
' every dependent control, and Sub_AjustaMaxMinLin forces the linearization grid back into the
' scale. fintPDecimal holds the last applied decimal index. fblnCameFromAjustaMaxMinLin tells the
' grid's value-changed routine to skip its warning for writes made by the clamp routine.
' Differences from the values stored in the equipment's _Config table in Trab.mdb are reported
' through frmMain.Sub_IndicarMudanca, but only while a file is open or saved.
Option Compare Text

Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the Equip_Detail row, picks the decimal point from the sensor type and sizes the
    ''' max/min indication controls to match. It fills their values from the stored
    ''' ValorMaximo/ValorMinimo or, when those are null, from the device values for channel
    ''' fintCanal, then enables controls by Alterar and sensor type.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()

        Dim lngIDEqui As Integer
        Dim strNomeEqui As String
        Dim sSQL As String
        Dim rs As DAO.Recordset

        Dim j As Integer

        ' j is the channel index passed to GetIndMax and GetIndMin below.
        j = fintCanal

        Call Sub_GetIDandNomeEqui(lngIDEqui, strNomeEqui)

        ' The sensor type combo's index is used directly as the TipoSensor value, so the combo's
        ' item order must match the numbers stored in the table.
        sSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & lngIDEqui & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        rs = gdbConst.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then

            ' Only types 0–8, 14 and 16 force a decimal point: type 8 gets index 1, the rest index
            ' 0. Type 17 and any other type keep the current selection.
            If rs.Fields("TipoSensor").Value = 8 Then
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf rs.Fields("TipoSensor").Value >= 0 And rs.Fields("TipoSensor").Value <= 7 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 14 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 16 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 17 Then
            End If

            Dim nMaxDeci As Integer = 0
            Dim nMAxdecimal As Integer = 0
            ' Each decimal index narrows the range tenfold and sets nMaxDeci as the divisor for
            ' stored raw values. For example, index 2 gives ±300 with two decimals and divisor
            ' 100, so a stored 12345 is shown as 123.45.
            Select Case cmbPontoDecimal.SelectedIndex

                Case 0
                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000

                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000
                    nMAxdecimal = 0

                    nMaxDeci = 1
                Case 1
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000

                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000
                    nMAxdecimal = 1

                    nMaxDeci = 10
                Case 2
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300

                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300
                    nMAxdecimal = 2

                    nMaxDeci = 100
                Case 3
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30

                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30
                    nMAxdecimal = 3

                    nMaxDeci = 1000
                ' With no selection (-1) or an index above 3, ranges and decimal places stay as
                ' they were and raw values are used undivided.
                Case Else
                    nMaxDeci = 1
            End Select

            Dim sngRes As Single = 0

            ' Type 8 keeps decimal index 1 but its stored values are used unscaled.
            If rs.Fields("TipoSensor").Value = 8 Then
                nMaxDeci = 1
            End If

            ' Values are loaded only when Alterar is False; when it is True the current values
            ' stay and the controls are just unlocked below.
            If rs.Fields("Alterar").Value = False Then

                If Not IsDBNull(rs.Fields("ValorMaximo").Value) Then
                    ' For the maximum, only a value above the control's Maximum is pulled down to
                    ' it.
                    sngRes = rs.Fields("ValorMaximo").Value / nMaxDeci
                    If sngRes > nUpDowIndMax.Maximum Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = sngRes
                    End If
                Else

                    ' With no stored maximum, the device value is read as a signed 16-bit word. If
                    ' bit 15 (32768) is set, the value is 65536 minus it, negated, so 65535
                    ' becomes -1 and 65036 becomes -500; otherwise it is used as is.
                    If (sObjBussinesWUC211.GetIndMax(j) And 32768) = 32768 Then
                        nUpDowIndMax.Value = -1 * (65536 - sObjBussinesWUC211.GetIndMax(j))
                    Else
                        nUpDowIndMax.Value = sObjBussinesWUC211.GetIndMax(j)
                    End If

                End If

                ' The number of shown digits follows the decimal index chosen above, e.g. 0 for
                ' index 0.
                nUpDowIndMax.DecimalPlaces = nMAxdecimal

                If Not IsDBNull(rs.Fields("ValorMinimo").Value) Then
                    sngRes = rs.Fields("ValorMinimo").Value / nMaxDeci
                    ' For the minimum, only a value below the control's Minimum is raised to it.
                    If sngRes < nUpDowIndMin.Minimum Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = sngRes
                    End If
                Else
                    ' Same 16-bit sign conversion as for the maximum.
                    If (sObjBussinesWUC211.GetIndMin(j) And 32768) = 32768 Then
                        nUpDowIndMin.Value = -1 * (65536 - sObjBussinesWUC211.GetIndMin(j))
                    Else
                        nUpDowIndMin.Value = sObjBussinesWUC211.GetIndMin(j)
                    End If
                End If

                nUpDowIndMin.DecimalPlaces = nMAxdecimal

            End If
            ' Alterar True unlocks range, decimal point and offset. When False, these are locked,
            ' but the offset stays editable except for types 14 and 15.
            If rs.Fields("Alterar").Value = True Then

                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                If rs.Fields("TipoSensor").Value = 14 Or rs.Fields("TipoSensor").Value = 15 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If

            ' The alarm 1 group is disabled for types 15 and 17 whatever Alterar is.
            If rs.Fields("TipoSensor").Value = 15 Or rs.Fields("TipoSensor").Value = 17 Then
                gbAlarme1.Enabled = False

            Else
                gbAlarme1.Enabled = True
            End If

        Else
            ' No matching row: an error text chosen by gintLanguage is shown and no control is
            ' changed.
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)

        End If

        ' Reached on both paths, so the recordset is closed whether or not a row was found.
        rs.Close()

    End Sub

    ''' <summary>
    ''' Uses the same Equip_Detail lookup, but resets both indication values to 0 with no decimals
    ''' and decimal index 0, then applies the Alterar lock. Unlike Sub_HabilitaIndMinEIndMax, it
    ''' leaves the offset control alone when Alterar is False, disables alarm 1 only for type 17,
    ''' and shows no message when the row is missing.
    ''' </summary>
    Private Sub Sub_AjustaContador()

        Dim strNomeEqui As String
        Dim lngIDEqui As Integer
        Dim sSQL As String
        Dim rs As DAO.Recordset

        Call Sub_GetIDandNomeEqui(lngIDEqui, strNomeEqui)

        sSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & lngIDEqui & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        rs = gdbConst.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then

            nUpDowIndMax.Value = 0
            nUpDowIndMax.DecimalPlaces = 0
            nUpDowIndMin.Value = 0
            nUpDowIndMin.DecimalPlaces = 0
            ' Changing the index here can raise cmbPontoDecimal_SelectedIndexChanged, which
            ' rescales bounds when fintPDecimal is not already 0.
            cmbPontoDecimal.SelectedIndex = 0

            If rs.Fields("Alterar").Value = True Then

                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
            End If

            If rs.Fields("TipoSensor").Value = 17 Then
                gbAlarme1.Enabled = False

            Else
                gbAlarme1.Enabled = True
            End If

        End If

        rs.Close()

    End Sub


    ''' <summary>
    ''' Blanks each typed character, so the decimal point is chosen from the list rather than typed.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = String.Empty
    End Sub


    ''' <summary>
    ''' Goes through every linearization row and forces column 1 into [psngMin, psngMax] and column
    ''' 2 into the range set by fintPDecimal. An out-of-range value is replaced by the lower bound,
    ''' not the nearest edge: with max 100 and min 0, a column 1 value of 150 becomes 0.
    ''' </summary>
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)
        Dim lngValor1 As Single
        Dim lngValor2 As Single
        Dim lngMaxLin As Single = 0
        Dim lngMinLin As Single = 0
        Dim lngIndice As Integer
        Dim blnCorrige As Boolean
        Dim lngContador As Integer

        blnCorrige = False
        'Distância
        psngMax = Math.Round(psngMax, fintPDecimal)
        ' Both bounds are rounded to the current decimal count first, so with fintPDecimal 1,
        ' 99.96 becomes 100.0 before the comparison.
        psngMin = Math.Round(psngMin, fintPDecimal)

        ' With an empty grid the loop does nothing and no message appears.
        lngContador = dgViewLin.Rows.Count

        ' The counter is 1-based, so each row is addressed as lngIndice - 1.
        For lngIndice = 1 To lngContador

            lngValor1 = dgViewLin.Rows.Item(lngIndice - 1).Cells(1).Value
            lngValor2 = dgViewLin.Rows.Item(lngIndice - 1).Cells(2).Value


            If lngValor1 > psngMax Or lngValor1 < psngMin Then
                blnCorrige = True
                lngValor1 = psngMin
            End If
            'Associa a mudança.
            fblnCameFromAjustaMaxMinLin = True
            ' The flag is raised before each cell write so the grid's value-changed routine skips
            ' its out-of-range message for writes made here.
            dgViewLin.Refresh()
            dgViewLin.Rows.Item(lngIndice - 1).Cells(1).Value = lngValor1

            ' Uses the same ±30000/3000/300/30 scale as the indication controls. If fintPDecimal
            ' is outside 0–3, both limits stay 0 and any nonzero column 2 value is replaced by 0.
            Select Case fintPDecimal
                Case 0
                    lngMinLin = -30000
                    lngMaxLin = 30000
                Case 1
                    lngMinLin = -3000
                    lngMaxLin = 3000
                Case 2
                    lngMinLin = -300
                    lngMaxLin = 300
                Case 3
                    lngMinLin = -30
                    lngMaxLin = 30
            End Select

            ' For example, with fintPDecimal 2 a column 2 value of 450 becomes -300.
            If lngValor2 > lngMaxLin Or lngValor2 < lngMinLin Then
                blnCorrige = True
                lngValor2 = lngMinLin
            End If

            fblnCameFromAjustaMaxMinLin = True
            dgViewLin.Refresh()
            dgViewLin.Rows.Item(lngIndice - 1).Cells(2).Value = lngValor2

        Next

        ' The flag is cleared only here, when at least one value was corrected, just before
        ' warning the user once for the whole grid.
        If blnCorrige Then
            fblnCameFromAjustaMaxMinLin = False
            MsgBox("Ocorreram ajuste nos valores de Linearização devido alteração nos valores da escala.", _
                   MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Reapplies a new decimal point to every control tied to the channel scale. It reads raw
    ''' IndMax/IndMin from Equip_Detail, divides them by 10 to the power of the index, and sets each
    ''' control's Maximum, Minimum, Increment and DecimalPlaces. It then marks the document changed
    ''' when the index differs from the ENGDP value in Trab.mdb.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged

        Dim lngIndice As Integer
        Dim rs As DAO.Recordset
        Dim strSQL As String
        Dim iIndMax As Integer
        Dim iIndMin As Integer
        Dim iFatorDivisao As Single
        Dim iDecimais As Integer
        Dim iDivisor As Integer
        Dim lngIDEqui As Integer
        Dim strNomeEqui As String
        Try

            Call Sub_GetIDandNomeEqui(lngIDEqui, strNomeEqui)

            ' When the index is already the applied one, nothing is redone, so setting the same
            ' index from code does not rescale twice.
            If fintPDecimal = cmbPontoDecimal.SelectedIndex Then Exit Sub

            ' Stored before the query, so fintPDecimal holds the new index even if a null bound
            ' ends the routine below.
            fintPDecimal = cmbPontoDecimal.SelectedIndex

            Dim lTipSens As Integer = cmbTipoSensor.SelectedIndex()

            strSQL = "SELECT * FROM Equip_Detail WHERE Index = " & lngIDEqui & " AND TipoSensor = " & lTipSens & ";"

            rs = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' With no matching row, iIndMax and iIndMin stay 0, so every control below gets the
            ' range 0 to 0.
            If Not rs.EOF Then
                ' A null IndMax or IndMin closes the recordset and abandons the rescale, leaving
                ' all controls as they were.
                If IsDBNull(rs.Fields("IndMax").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    iIndMax = rs.Fields("IndMax").Value
                End If

                If IsDBNull(rs.Fields("IndMin").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    iIndMin = rs.Fields("IndMin").Value
                End If
            End If

            rs.Close()

            ' The bounds are Integer, so each quotient is rounded back to a whole number: raw
            ' 30000 at index 2 gives 300, raw 12345 at index 3 gives 12. With no selection, no
            ' case runs and the raw bounds are applied with step 0 and no decimals.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    iDivisor = 1
                    iIndMax = iIndMax / iDivisor
                    iIndMin = iIndMin / iDivisor
                    iFatorDivisao = 1 / iDivisor
                    iDecimais = 0
                Case 1
                    iDivisor = 10
                    iIndMax = iIndMax / iDivisor
                    iIndMin = iIndMin / iDivisor
                    iFatorDivisao = 1 / iDivisor
                    iDecimais = 1
                Case 2
                    iDivisor = 100
                    iIndMax = iIndMax / iDivisor
                    iIndMin = iIndMin / iDivisor
                    iFatorDivisao = 1 / iDivisor
                    iDecimais = 2
                Case 3
                    iDivisor = 1000
                    iIndMax = iIndMax / iDivisor
                    iIndMin = iIndMin / iDivisor
                    iFatorDivisao = 1 / iDivisor
                    iDecimais = 3
            End Select

            ' For each control, a value outside the new bounds is moved to the new maximum, then
            ' its range, step and decimals are replaced. The same pattern repeats for every
            ' control below.
            If nUpDowOffSet.Value > iIndMax Or nUpDowOffSet.Value < iIndMin Then
                nUpDowOffSet.Value = iIndMax
            End If

            nUpDowOffSet.Maximum = iIndMax
            nUpDowOffSet.Minimum = iIndMin
            nUpDowOffSet.Increment = iFatorDivisao
            nUpDowOffSet.DecimalPlaces = iDecimais

            If nUpDowIndMax.Value > iIndMax Or nUpDowIndMax.Value < iIndMin Then
                nUpDowIndMax.Value = iIndMax
            End If

            nUpDowIndMax.Maximum = iIndMax
            nUpDowIndMax.Minimum = iIndMin
            nUpDowIndMax.Increment = iFatorDivisao
            nUpDowIndMax.DecimalPlaces = iDecimais

            If nUpDowIndMin.Value > iIndMax Or nUpDowIndMin.Value < iIndMin Then
                nUpDowIndMin.Value = iIndMax
            End If

            nUpDowIndMin.Maximum = iIndMax
            nUpDowIndMin.Minimum = iIndMin
            nUpDowIndMin.Increment = iFatorDivisao
            nUpDowIndMin.DecimalPlaces = iDecimais

            ' Para os canais de Controles com Set Point
            If nUpDwnLHigh1.Value > iIndMax Or nUpDwnLHigh1.Value < iIndMin Then
                nUpDwnLHigh1.Value = iIndMax
            End If

            nUpDwnLHigh1.Maximum = iIndMax
            nUpDwnLHigh1.Minimum = iIndMin
            nUpDwnLHigh1.Increment = iFatorDivisao
            nUpDwnLHigh1.DecimalPlaces = iDecimais
            ' Alarmes
            If nUpDwnLLow1.Value > iIndMax Or nUpDwnLLow1.Value < iIndMin Then
                nUpDwnLLow1.Value = iIndMax
            End If

            nUpDwnLLow1.Maximum = iIndMax
            nUpDwnLLow1.Minimum = iIndMin
            nUpDwnLLow1.Increment = iFatorDivisao
            nUpDwnLLow1.DecimalPlaces = iDecimais

            If nUpDwnLHigh2.Value > iIndMax Or nUpDwnLHigh2.Value < iIndMin Then
                nUpDwnLHigh2.Value = iIndMax
            End If

            nUpDwnLHigh2.Maximum = iIndMax
            nUpDwnLHigh2.Minimum = iIndMin
            nUpDwnLHigh2.Increment = iFatorDivisao
            nUpDwnLHigh2.DecimalPlaces = iDecimais

            If nUpDwnLLow2.Value > iIndMax Or nUpDwnLLow2.Value < iIndMin Then
                nUpDwnLLow2.Value = iIndMax
            End If

            nUpDwnLLow2.Maximum = iIndMax
            nUpDwnLLow2.Minimum = iIndMin
            nUpDwnLLow2.Increment = iFatorDivisao
            nUpDwnLLow2.DecimalPlaces = iDecimais

            ' The loop covers only element 1 of the fUpDowHisterese and fUpDowSetPoint arrays.
            For lngIndice = 1 To 1
                If fUpDowHisterese(lngIndice).Value > iIndMax Or fUpDowHisterese(lngIndice).Value < iIndMin Then
                    fUpDowHisterese(lngIndice).Value = iIndMax
                End If
                fUpDowHisterese(lngIndice).Maximum = iIndMax
                fUpDowHisterese(lngIndice).Minimum = iIndMin
                fUpDowHisterese(lngIndice).Increment = iFatorDivisao
                fUpDowHisterese(lngIndice).DecimalPlaces = iDecimais


                ' The set point gets its new range first. Its value is then checked against the
                ' current max/min indication values, not the scale bounds, and reset to the
                ' minimum indication.
                fUpDowSetPoint(lngIndice).Maximum = iIndMax
                fUpDowSetPoint(lngIndice).Minimum = iIndMin
                fUpDowSetPoint(lngIndice).Increment = iFatorDivisao
                fUpDowSetPoint(lngIndice).DecimalPlaces = iDecimais
                If fUpDowSetPoint(lngIndice).Value > nUpDowIndMax.Value Or _
                    fUpDowSetPoint(lngIndice).Value < nUpDowIndMin.Value Then
                    fUpDowSetPoint(lngIndice).Value = nUpDowIndMin.Value
                End If
            Next lngIndice
            ' The stored ENGDP is read from the equipment's _Config table. A different index marks
            ' the main form as changed, but only when a file is open or has been saved.
            If Not cmbPontoDecimal.SelectedIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;", "Mnemonico") Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

        Catch ex As Exception
            ' Any exception is only written to debug output; the user sees nothing.
            Debug.Print("cmbPontoDecimal_SelectedIndexChanged. " & Err.Description)
        End Try
    End Sub

    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes both current indication values so the linearization grid is checked against the
        ' new scale.
        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
    End Sub

    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Also copies the minimum into the first row's ColValor cell, keeping the first
        ' linearization point at the bottom of the scale.
        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
        If dgViewLin.Rows.Count > 0 Then
            dgViewLin.Rows.Item(0).Cells("ColValor").Value = nUpDowIndMin.Value
        End If
    End Sub

#Region "Demais Controles"

    Private Sub cmbAlarme1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = String.Empty

    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#Region " Linearização "


    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' i is Static, so it keeps its value between clicks: each click selects column 2 of the
        ' next row, starting at row 0.
        Static i As Integer
        dgViewLin.Rows.Item(i).Cells(2).Selected = True
        i = i + 1


    End Sub



#End Region

#End Region

#Region "Controles Com Set-Point"


    ''' <summary>
    ''' Reads RTTYP1 and maps its values 0–3 to the expected (range, reference) indexes: 0→(0,0),
    ''' 1→(0,1), 2→(1,0), 3→(1,1). If either combo differs, the file is marked changed. This happens
    ''' only while this combo has focus, so changes made from code elsewhere are not reported.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged
        Dim lngIndice1 As Integer
        Dim lngIndice2 As Integer

        Dim lngIDEqui As Integer
        Dim strNomeEqui As String

        Call Sub_GetIDandNomeEqui(lngIDEqui, strNomeEqui)


        Dim sSQL As String = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
        Dim sngTRCanal As Integer
        sngTRCanal = MDBFunSng_GetValueFromConfig(GSTRAPPPATHDB & "Trab.mdb", sSQL, "Mnemonico")

        'Se tipo referencia = Manual,habilita campos para os valores máximo e mínino
        cmbTRReferencia1.Enabled = True
        ' Reference index 1 enables the high and low limit inputs; any other index disables them.
        If cmbTRReferencia1.SelectedIndex = 1 Then
            nUpDwnLHigh1.Enabled = True
            nUpDwnLLow1.Enabled = True
        Else
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
        End If

        If cmbTRFaixa1.Focused Then

            ' An RTTYP1 value outside 0–3 leaves both expected indexes at 0.
            If sngTRCanal = 0 Then
                lngIndice1 = 0
                lngIndice2 = 0
            ElseIf sngTRCanal = 1 Then
                lngIndice1 = 0
                lngIndice2 = 1
            ElseIf sngTRCanal = 2 Then
                lngIndice1 = 1
                lngIndice2 = 0
            ElseIf sngTRCanal = 3 Then
                lngIndice1 = 1
                lngIndice2 = 1
            End If
            If cmbTRFaixa1.SelectedIndex <> lngIndice1 Or cmbTRReferencia1.SelectedIndex <> lngIndice2 Then

                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the range handler for the reference combo. The limit inputs are enabled or disabled
    ''' before the focus check, so this also applies when the index is set from code.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia1.SelectedIndexChanged
        Dim lngIndice1 As Integer
        Dim lngIndice2 As Integer

        'Se tipo referencia = Manual,habilita campos para os valores máximo e mínino
        If cmbTRReferencia1.SelectedIndex = 1 Then
            nUpDwnLHigh1.Enabled = True
            nUpDwnLLow1.Enabled = True
        Else
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
        End If

        Dim lngIDEqui As Integer
        Dim strNomeEqui As String

        Call Sub_GetIDandNomeEqui(lngIDEqui, strNomeEqui)
        Dim sSQL As String = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
        Dim sngTRCanal As Integer
        sngTRCanal = MDBFunSng_GetValueFromConfig(GSTRAPPPATHDB & "Trab.mdb", sSQL, "Mnemonico")


        If cmbTRReferencia1.Focused Then

            If sngTRCanal = 0 Then
                lngIndice1 = 0
                lngIndice2 = 0
            ElseIf sngTRCanal = 1 Then
                lngIndice1 = 0
                lngIndice2 = 1
            ElseIf sngTRCanal = 2 Then
                lngIndice1 = 1
                lngIndice2 = 0
            ElseIf sngTRCanal = 3 Then
                lngIndice1 = 1
                lngIndice2 = 1
            End If
            If cmbTRFaixa1.SelectedIndex <> lngIndice1 Or cmbTRReferencia1.SelectedIndex <> lngIndice2 Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Values within ±30000 are accepted silently; beyond that a message is shown and the value
    ''' resets to 0, e.g. 30001 becomes 0.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh1.ValueChanged
        Dim sngValor As Single
        sngValor = CSng(nUpDwnLHigh1.Value)
        If sngValor <= 30000 And sngValor >= -30000 Then Exit Sub
        MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
        nUpDwnLHigh1.Value = 0
    End Sub

    ''' <summary>
    ''' For sensor type index 8, the minimum is lowered to -200 on every value change. An
    ''' out-of-range value resets to the current minimum indication rather than 0.
    ''' </summary>
    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLLow1.ValueChanged
        Dim sngValor As Single
        sngValor = CSng(nUpDwnLLow1.Value)
        'Modelo que aceita -200°C
        If cmbTipoSensor.SelectedIndex = 8 Then
            nUpDwnLLow1.Minimum = -200
        End If

        If sngValor <= 30000 And sngValor >= -30000 Then Exit Sub
        MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
        nUpDwnLLow1.Value = nUpDowIndMin.Value
    End Sub


    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

#End Region

    Private Sub frmWUC211_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Sendo executada essa funçãoo quando desfoca, ocorre um erro com os controles contidos no formulário, porém basta mudar de abas que os valores serão atualizados.
    End Sub

    Private Sub panelConfigCanal_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(sender As System.Object, e As System.EventArgs) Handles nUpDowIndMin.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(sender As System.Object, e As System.EventArgs) Handles nUpDowIndMax.ValueChanged

    End Sub

    ''' <summary>
    ''' Checks edits in the linearization grid against each row's own limits: minimum in column 3,
    ''' maximum in column 4.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Header row (-1) and columns 0 and 1 are not checked here.
        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            dgViewLin.Refresh()
            Dim intPDecimal As Integer = cmbPontoDecimal.SelectedIndex
            ' Non-numeric input is replaced by 0 and the cell reselected, so the user sees which
            ' cell was rejected.
            If Not IsNumeric(dgViewLin.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLin.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If
            Dim sngValor As Single = dgViewLin.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim sngMin As Single = dgViewLin.Rows.Item(e.RowIndex).Cells(3).Value
            Dim sngMax As Single = dgViewLin.Rows.Item(e.RowIndex).Cells(4).Value
            If sngValor > sngMax Or sngValor < sngMin Then
                ' The message is skipped while Sub_AjustaMaxMinLin is writing, but the value is
                ' still set to 0.
                If Not fblnCameFromAjustaMaxMinLin Then
                    MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows.Item(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                End If
                dgViewLin.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' In-range values are rounded to the decimal index, e.g. index 2 turns 1.23456
                ' into 1.23.
                dgViewLin.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngValor, intPDecimal)
            End If
        End If
    End Sub
End Class
