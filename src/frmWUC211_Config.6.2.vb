' Sets up the scale controls for one channel: the maximum and minimum indicator spinners, the
' decimal-point combo, the offset, alarm limit, hysteresis and setpoint spinners, and the
' linearization grid dgViewLin. Sensor rows come from the Equip_Detail table through gdbConst,
' keyed by the equipment index from Sub_GetIDandNomeEqui and the sensor combo's selected index.
' Values stored in the equipment's _Config table in Trab.mdb decide when a change is reported to
' frmMain.Sub_IndicarMudanca. Choosing a decimal point rescales every spinner's range, and
' fintPDecimal caches the last applied index so that picking the same index again does nothing.
' Sub_AjustaMaxMinLin keeps grid values inside the indicator range, and it sets
' fblnCameFromAjustaMaxMinLin before each cell write. Option Compare Text makes string comparisons
' in this file case-insensitive.
Option Compare Text

Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

#Region "Indica Máximos e Mínimos no UPC"
    ''' <summary>
    ''' Reads the Equip_Detail row for the current equipment and sensor type, picks a decimal point
    ''' from the sensor type, and sizes both indicator spinners to match. For rows that cannot be
    ''' edited it fills the indicators from stored values or from the device. It then enables or
    ''' locks controls according to the Alterar field. If no row matches, it shows a localized error
    ''' instead.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim intEquip As Integer = 0
        Dim strNomeEqui As String = ""
        Dim lintCanal As Integer = 0

        lintCanal = fintCanal

        Sub_GetIDandNomeEqui(intEquip, strNomeEqui)

        ' The filter uses the sensor combo's SelectedIndex directly as the TipoSensor code, so the
        ' combo's item order must match the codes in the table.
        Dim lstrSQL As String = "SELECT * FROM [Equip_Detail] WHERE Index = " & intEquip & " AND TipoSensor = " & Me.cmbTipoSensor.SelectedIndex _
                & ""

        Dim lrecAuxEquip As DAO.Recordset

        lrecAuxEquip = gdbConst.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If lrecAuxEquip.EOF = False Then

            'Alteramos então o ponto decimal das caixas de leitura de máximo e mínimo
            If lrecAuxEquip.Fields("TipoSensor").Value = 8 Then
                ' Sensor type 8 forces one decimal place, and types 0 to 7, 14 and 16 force none.
                ' Type 17 and every other type keep whatever decimal index is already selected.
                cmbPontoDecimal.SelectedIndex = 1
            Else
                If (lrecAuxEquip.Fields("TipoSensor").Value >= 0 And _
                   lrecAuxEquip.Fields("TipoSensor").Value <= 7) Then
                    cmbPontoDecimal.SelectedIndex = 0
                ElseIf lrecAuxEquip.Fields("TipoSensor").Value = 14 Then
                    cmbPontoDecimal.SelectedIndex = 0
                ElseIf lrecAuxEquip.Fields("TipoSensor").Value = 16 Then
                    cmbPontoDecimal.SelectedIndex = 0
                ElseIf lrecAuxEquip.Fields("TipoSensor").Value = 17 Then
                End If
            End If

            Dim lintIndexPonto, lintMultPtDecimal As Integer

            ' Each extra decimal place divides the spinner span by ten, so the raw span stays
            ' ±30000. With index 2 the span is ±300 and the multiplier is 100, so a raw 25000
            ' shows as 250.00. An index outside 0 to 3, such as -1 when nothing is selected,
            ' leaves the ranges unchanged with multiplier 1 and no decimals.
            Select Case cmbPontoDecimal.SelectedIndex


                Case 0

                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000
                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000

                    lintIndexPonto = 0
                    lintMultPtDecimal = 1
                Case 1
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000
                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000

                    lintIndexPonto = 1
                    lintMultPtDecimal = 10
                Case 2
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300
                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300

                    lintIndexPonto = 2
                    lintMultPtDecimal = 100

                Case 3
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30
                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30

                    lintIndexPonto = 3
                    lintMultPtDecimal = 1000

                Case Else

                    lintMultPtDecimal = 1

            End Select
            Dim sngValor As Single = 0
            'Resolução do bug: Descrição(WIR214) - Ao usar o sensor "Chave Acima e Abaixo" o limite máximo do UpDown de Ind Max deve ser 9999
            If lrecAuxEquip.Fields("TipoSensor").Value = 8 Then
                ' Type 8 shows one decimal place but keeps multiplier 1, so its stored values are
                ' displayed without being scaled down.
                lintMultPtDecimal = 1
            End If
            ' Indicator values are loaded only for rows with Alterar False. For editable rows the
            ' spinners keep their current values.
            If lrecAuxEquip.Fields("Alterar").Value = False Then

                If Not IsDBNull(lrecAuxEquip.Fields("ValorMaximo").Value) Then

                    ' Stored values are raw integers, and dividing by the multiplier gives display
                    ' units. For example, ValorMaximo 12345 with multiplier 10 gives 1234.5.
                    sngValor = lrecAuxEquip.Fields("ValorMaximo").Value / lintMultPtDecimal

                    'Têm casos que o lintValor ficaria 30001, 30002..., necessario ajustar para pontoDecimal
                    If sngValor > CSng(nUpDowIndMax.Maximum) Then
                        ' A value above the spinner's Maximum is clamped to it, because the
                        ' NumericUpDown Value setter rejects out-of-range values.
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = CType(sngValor, Decimal)
                    End If
                Else
                    ' With no stored maximum, the device value is treated as a 16-bit
                    ' two's-complement number. When bit 15 is set, subtracting from 65536 gives
                    ' the negative value, so 65526 becomes -10. This path does not divide by the
                    ' multiplier.
                    If (sObjBussinesWUC211.GetIndMax(fintCanal) And &H8000) = &H8000 Then
                        nUpDowIndMax.Value = CType(-1 * (65536 - sObjBussinesWUC211.GetIndMax(fintCanal)), Decimal)
                    Else
                        nUpDowIndMax.Value = CType(sObjBussinesWUC211.GetIndMax(fintCanal), Decimal)
                    End If
                End If

                ' DecimalPlaces only changes how the value is formatted. The value itself was
                ' already scaled above.
                nUpDowIndMax.DecimalPlaces = lintIndexPonto

                If Not IsDBNull(lrecAuxEquip.Fields("ValorMinimo").Value) Then

                    sngValor = lrecAuxEquip.Fields("ValorMinimo").Value / lintMultPtDecimal

                    ' This mirrors the maximum: a stored minimum below the spinner's Minimum is
                    ' clamped up to it.
                    If sngValor < CSng(nUpDowIndMin.Minimum) Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = CType(sngValor, Decimal)
                    End If
                Else
                    ' The same 16-bit sign conversion is applied to the device's minimum, again
                    ' without scaling.
                    If (sObjBussinesWUC211.GetIndMin(fintCanal) And &H8000) = &H8000 Then
                        nUpDowIndMin.Value = CType(-1 * (65536 - sObjBussinesWUC211.GetIndMin(fintCanal)), Decimal)
                    Else
                        nUpDowIndMin.Value = CType(sObjBussinesWUC211.GetIndMin(fintCanal), Decimal)
                    End If
                End If

                nUpDowIndMin.DecimalPlaces = lintIndexPonto

            End If

            ' When Alterar is True, all four controls are editable. Otherwise the indicators and
            ' decimal point are locked, and the offset is locked only for sensor types 14 and 15.
            If lrecAuxEquip.Fields("Alterar").Value = True Then

                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else

                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

                If lrecAuxEquip.Fields("TipoSensor").Value = 14 Or lrecAuxEquip.Fields("TipoSensor").Value = 15 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If

            End If

            ' The first alarm group is disabled for sensor types 15 and 17, whatever Alterar
            ' holds.
            If lrecAuxEquip.Fields("TipoSensor").Value = 15 Or lrecAuxEquip.Fields("TipoSensor").Value = 17 Then
                gbAlarme1.Enabled = False
            Else
                gbAlarme1.Enabled = True
            End If


        Else
            ' The message text is chosen by adding the language offset gintLanguage to base index
            ' 224.
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If

        ' The recordset is closed on both the found and the not-found paths.
        lrecAuxEquip.Close()

    End Sub
#End Region

#Region "Indica Máximos e Mínimos no UPC"
    ''' <summary>
    ''' Resets both indicators to zero with no decimals and selects decimal index 0. It then applies
    ''' the Alterar-based enabling used by Sub_HabilitaIndMinEIndMax, with two differences: the
    ''' offset is never locked here, and only sensor type 17 disables the alarm group. When no row
    ''' matches, the recordset is simply closed.
    ''' </summary>
    Private Sub Sub_AjustaContador()
        Dim strNomeEqui As String = ""
        Dim intEquip As Integer


        Sub_GetIDandNomeEqui(intEquip, strNomeEqui)
        Dim lintCanal As Integer = 0

        lintCanal = fintCanal

        Dim lstrSQL As String = "SELECT * FROM [Equip_Detail] WHERE Index = " & intEquip & " AND TipoSensor = " & Me.cmbTipoSensor.SelectedIndex _
                & ""

        Dim lrecAuxEquip As DAO.Recordset

        lrecAuxEquip = gdbConst.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If lrecAuxEquip.EOF = False Then


            'Alteramos então o ponto decimal das caixas de leitura de máximo e mínimo
            nUpDowIndMax.Value = 0
            nUpDowIndMax.DecimalPlaces = 0
            nUpDowIndMin.Value = 0
            nUpDowIndMin.DecimalPlaces = 0
            ' If this changes the selection, cmbPontoDecimal_SelectedIndexChanged runs. That
            ' handler rescales all spinners unless fintPDecimal is already 0.
            cmbPontoDecimal.SelectedIndex = 0

            If lrecAuxEquip.Fields("Alterar").Value = True Then

                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else

                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

            End If

            If lrecAuxEquip.Fields("TipoSensor").Value = 17 Then
                gbAlarme1.Enabled = False
            Else
                gbAlarme1.Enabled = True
            End If
        End If

        lrecAuxEquip.Close()

    End Sub
#End Region

    ''' <summary>
    ''' Arrow keys do not raise KeyPress, so the selection can still change from the keyboard that
    ''' way or from the list.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        ' Desabilita interatividade com o teclado (digitação)
        e.KeyChar = vbNullChar
    End Sub

    ''' <summary>
    ''' Checks each row of dgViewLin. Column 1 must lie within psngMin to psngMax, and column 2 must
    ''' lie within the display span for fintPDecimal. A value outside its range is replaced by the
    ''' range's lower bound, and a single warning follows the loop if any row changed.
    ''' </summary>
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)

        Dim lblnFazAvisoLinearizacaoMudou As Boolean = False
        ' Both bounds are rounded to the current decimal count before comparing, so 12.346 with
        ' fintPDecimal 2 becomes 12.35.
        psngMax = Math.Round(psngMax, fintPDecimal)
        psngMin = Math.Round(psngMin, fintPDecimal)

        'Verifica se os valores máximos pela tabela são maiores que os novos
        Dim lintIndLin, lintContIndLin As Integer
        Dim lsngValorInd, lsngValorIndDisplay, lsngNovoIndMinPto, lsngNovoIndMaxPto As Single

        lintIndLin = dgViewLin.Rows.Count

        For lintContIndLin = 1 To lintIndLin

            lsngValorInd = dgViewLin.Rows(lintContIndLin - 1).Cells(1).Value
            lsngValorIndDisplay = dgViewLin.Rows(lintContIndLin - 1).Cells(2).Value
            lsngNovoIndMinPto = nUpDowIndMin.Value
            lsngNovoIndMaxPto = nUpDowIndMax.Value

            ' An out-of-range value is replaced by the minimum, not clamped to the nearest bound.
            ' With a range of 0 to 100, a value of 150 becomes 0.
            If lsngValorInd > psngMax Or lsngValorInd < psngMin Then
                lblnFazAvisoLinearizacaoMudou = True
                lsngValorInd = psngMin
            End If

            'Atualiza a valor na tabela
            fblnCameFromAjustaMaxMinLin = True 'Flag utilizado a fim de que o SELECTED ao alterar o valor na tabela no CELL_VALUE_CHANGE NÂO seja ativado
            ' The flag is raised before every cell write so the grid's value-changed handling can
            ' tell the write came from here. In this file it is set back to False only just before
            ' the warning is shown.
            Me.dgViewLin.Refresh()
            dgViewLin.Rows(lintContIndLin - 1).Cells(1).Value = lsngValorInd

            Dim lsngIndMinDispla, lsngIndMaxDispla As Single


            ' The display span follows the same tenfold steps as the indicators. An fintPDecimal
            ' outside 0 to 3 leaves both bounds at 0, so every non-zero display value would be
            ' reset to 0.
            Select Case fintPDecimal
                Case 0
                    lsngIndMinDispla = -30000
                    lsngIndMaxDispla = +30000

                Case 1
                    lsngIndMinDispla = -3000
                    lsngIndMaxDispla = +3000

                Case 2
                    lsngIndMinDispla = -300
                    lsngIndMaxDispla = +300

                Case 3
                    lsngIndMinDispla = -30
                    lsngIndMaxDispla = +30
            End Select

            ' For example, with fintPDecimal 1 a column-2 value of 3500 is outside ±3000 and
            ' becomes -3000.
            If lsngValorIndDisplay > lsngIndMaxDispla Or lsngValorIndDisplay < lsngIndMinDispla Then
                lblnFazAvisoLinearizacaoMudou = True
                lsngValorIndDisplay = lsngIndMinDispla
            End If

            'Atualiza a valor na tabela
            fblnCameFromAjustaMaxMinLin = True 'Flag utilizado a fim de que o SELECTED ao alterar o valor na tabela no CELL_VALUE_CHANGE NÂO seja ativado
            Me.dgViewLin.Refresh()
            dgViewLin.Rows(lintContIndLin - 1).Cells(2).Value = lsngValorIndDisplay

        Next

        ' One message covers every adjusted row, however many there were.
        If lblnFazAvisoLinearizacaoMudou Then
            fblnCameFromAjustaMaxMinLin = False
            MsgBox("Ocorreram ajuste nos valores de Linearização devido alteração nos valores da escala.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Runs when the decimal point changes. It reads the raw IndMax and IndMin limits for the
    ''' sensor and divides them by 10 raised to the selected index. The scaled limits become the
    ''' range, increment and decimals of the offset, indicator, alarm limit, hysteresis and setpoint
    ''' spinners. Finally it compares the index with the stored ENGDP value to decide whether to
    ''' report a change.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged

        Dim lintCont As Integer = 0
        Dim lrecAuxEquip As DAO.Recordset
        Dim lstrSQL As String = ""
        Dim lintIndMax As Integer = 0
        Dim lintIndMin As Integer = 0
        Dim lsngValor As Single = 0
        Dim lintIndexPonto As Integer = 0
        Dim lintMultPtDecimal As Integer = 0
        Dim lintCodSensor As Integer = 0
        Dim lstrNomeEquipamento As String = ""
        Dim lintCodEquip As Integer = 0

        Try
            Sub_GetIDandNomeEqui(lintCodEquip, lstrNomeEquipamento)

            ' fintPDecimal is updated before the database read. If the read exits early, selecting
            ' the same index again will not retry the rescaling.
            If fintPDecimal = Me.cmbPontoDecimal.SelectedIndex Then
                Exit Sub
            Else
                fintPDecimal = Me.cmbPontoDecimal.SelectedIndex

            End If

            lintCodSensor = Me.cmbTipoSensor.SelectedIndex

            lstrSQL = "SELECT * FROM Equip_Detail WHERE Index = " & lintCodEquip & " AND TipoSensor = " _
                    & lintCodSensor & ";"

            lrecAuxEquip = gdbConst.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim lsngIncrement As Single = 0.0
            Dim lintDecPlaces As Integer = 0

            Dim lintMultPontoDec As Integer = 0

            ' When no row matches, both limits stay 0, so every spinner below gets the range 0 to
            ' 0.
            If lrecAuxEquip.EOF = False Then

                ' A null IndMax or IndMin stops the handler before any spinner is touched.
                If IsDBNull(lrecAuxEquip.Fields("IndMax").Value) Then
                    lrecAuxEquip.Close()
                    Exit Sub
                Else
                    lintIndMax = lrecAuxEquip.Fields("IndMax").Value
                End If

                'QUANDO BURRICES INSERIR VALORES INDEVIDOS NO BANCO, ATENTAR QUE PODE HAVER UM CICLO INFINITO COMO NO EXEMPLO A-BAIXO
                'As condições sem seleziona sensor, sem pontuação decimal e Chave abaixo ou acima já estavam tratadas como são linearizações fixas,
                'porém com o banco invalido podiamos ter um Sensor 0 com Max 0 Min 0 e nunca entrava no loop com o teste de Exit Sub como a-baixo

                If IsDBNull(lrecAuxEquip.Fields("IndMin").Value) Then
                    lrecAuxEquip.Close()
                    Exit Sub
                Else
                    lintIndMin = lrecAuxEquip.Fields("IndMin").Value
                End If
            End If

            lrecAuxEquip.Close()

            ' An index outside 0 to 3 matches no case, so the limits stay raw with increment 0 and
            ' no decimals.
            Select Case cmbPontoDecimal.SelectedIndex

                'Alteramos os valores limites de  data grid de máximo e mínimo da linearização baseado na resolução da pontuação decimal
                Case 0


                    lintMultPtDecimal = 1
                    ' Dividing with "/" gives a Double, which VB rounds when storing it in an
                    ' Integer. IndMax 30000 at index 3 gives 30, and IndMin -1999 gives -2.
                    lintIndMax = lintIndMax / lintMultPtDecimal
                    lintIndMin = lintIndMin / lintMultPtDecimal

                    ' The increment is one unit of the last decimal place, for example 0.01 at
                    ' index 2.
                    lsngIncrement = 1 / lintMultPtDecimal
                    lintIndexPonto = 0
                    lintDecPlaces = 0

                Case 1

                    lintMultPtDecimal = 10
                    lintIndMax = lintIndMax / lintMultPtDecimal
                    lintIndMin = lintIndMin / lintMultPtDecimal

                    lsngIncrement = 1 / lintMultPtDecimal
                    lintIndexPonto = 1
                    lintDecPlaces = 1


                Case 2

                    lintMultPtDecimal = 100
                    lintIndMax = lintIndMax / lintMultPtDecimal
                    lintIndMin = lintIndMin / lintMultPtDecimal

                    lsngIncrement = 1 / lintMultPtDecimal
                    lintIndexPonto = 2
                    lintDecPlaces = 2


                Case 3

                    lintMultPtDecimal = 1000
                    lintIndMax = lintIndMax / lintMultPtDecimal
                    lintIndMin = lintIndMin / lintMultPtDecimal

                    lsngIncrement = 1 / lintMultPtDecimal
                    lintIndexPonto = 3
                    lintDecPlaces = 3

            End Select

            ' An out-of-range offset is reset to the new maximum, not the nearest bound. With a
            ' range of -30 to 30, an offset of -50 becomes 30.
            If Me.nUpDowOffSet.Value > lintIndMax Or Me.nUpDowOffSet.Value < lintIndMin Then
                Me.nUpDowOffSet.Value = lintIndMax
            End If

            Me.nUpDowOffSet.Maximum = lintIndMax
            Me.nUpDowOffSet.Minimum = lintIndMin
            Me.nUpDowOffSet.Increment = lsngIncrement
            Me.nUpDowOffSet.DecimalPlaces = lintDecPlaces

            'Alteramos os valores limites do updown de Máximo e Mínimo
            If nUpDowIndMax.Value > lintIndMax Or nUpDowIndMax.Value < lintIndMin Then
                nUpDowIndMax.Value = lintIndMax
            End If

            nUpDowIndMax.Maximum = lintIndMax
            nUpDowIndMax.Minimum = lintIndMin
            nUpDowIndMax.Increment = lsngIncrement
            nUpDowIndMax.DecimalPlaces = lintDecPlaces


            ' The minimum indicator also resets to the new maximum, not to the minimum, when it
            ' falls outside the range.
            If nUpDowIndMin.Value > lintIndMax Or nUpDowIndMin.Value < lintIndMin Then
                nUpDowIndMin.Value = lintIndMax
            End If

            nUpDowIndMin.Maximum = lintIndMax
            nUpDowIndMin.Minimum = lintIndMin
            nUpDowIndMin.Increment = lsngIncrement
            nUpDowIndMin.DecimalPlaces = lintDecPlaces

            ' The high and low limit spinners of both alarm limit sets follow the same rule: reset
            ' to the maximum, then take the new range.
            If nUpDwnLHigh1.Value > lintIndMax Or nUpDwnLHigh1.Value < lintIndMin Then
                nUpDwnLHigh1.Value = lintIndMax
            End If

            nUpDwnLHigh1.Maximum = lintIndMax
            nUpDwnLHigh1.Minimum = lintIndMin
            nUpDwnLHigh1.Increment = lsngIncrement
            nUpDwnLHigh1.DecimalPlaces = lintDecPlaces

            If nUpDwnLLow1.Value > lintIndMax Or nUpDwnLLow1.Value < lintIndMin Then
                nUpDwnLLow1.Value = lintIndMax
            End If

            nUpDwnLLow1.Maximum = lintIndMax
            nUpDwnLLow1.Minimum = lintIndMin
            nUpDwnLLow1.Increment = lsngIncrement
            nUpDwnLLow1.DecimalPlaces = lintDecPlaces

            If nUpDwnLHigh2.Value > lintIndMax Or nUpDwnLHigh2.Value < lintIndMin Then
                nUpDwnLHigh2.Value = lintIndMax
            End If

            nUpDwnLHigh2.Maximum = lintIndMax
            nUpDwnLHigh2.Minimum = lintIndMin
            nUpDwnLHigh2.Increment = lsngIncrement
            nUpDwnLHigh2.DecimalPlaces = lintDecPlaces

            If nUpDwnLLow2.Value > lintIndMax Or nUpDwnLLow2.Value < lintIndMin Then
                nUpDwnLLow2.Value = lintIndMax
            End If

            nUpDwnLLow2.Maximum = lintIndMax
            nUpDwnLLow2.Minimum = lintIndMin
            nUpDwnLLow2.Increment = lsngIncrement
            nUpDwnLLow2.DecimalPlaces = lintDecPlaces

            'Alteramos os valores limites dos Updowns de histerese
            For lintCont = 1 To 1
                ' The loop runs only for index 1 of the fUpDowHisterese and fUpDowSetPoint arrays.
                If fUpDowHisterese(lintCont).Value > lintIndMax Or fUpDowHisterese(lintCont).Value < lintIndMin Then
                    fUpDowHisterese(lintCont).Value = lintIndMax
                End If
                fUpDowHisterese(lintCont).Maximum = lintIndMax
                fUpDowHisterese(lintCont).Minimum = lintIndMin
                fUpDowHisterese(lintCont).Increment = lsngIncrement
                fUpDowHisterese(lintCont).DecimalPlaces = lintDecPlaces

                'Alteramos os valores limites dos Updowns de SetPoint
                fUpDowSetPoint(lintCont).Maximum = lintIndMax
                fUpDowSetPoint(lintCont).Minimum = lintIndMin
                fUpDowSetPoint(lintCont).Increment = lsngIncrement
                fUpDowSetPoint(lintCont).DecimalPlaces = lintDecPlaces

                ' The setpoint is checked against the indicator spinners' current values rather
                ' than the raw limits, and it falls back to the indicator minimum. That minimum
                ' already lies inside the new limits, so the assignment fits the range set just
                ' above.
                If fUpDowSetPoint(lintCont).Value > nUpDowIndMax.Value Or _
                    fUpDowSetPoint(lintCont).Value < nUpDowIndMin.Value Then
                    fUpDowSetPoint(lintCont).Value = nUpDowIndMin.Value
                End If

            Next

            ' The main form is told of unsaved changes only when a file is open or saved and the
            ' new index differs from the stored decimal point (ENGDP).
            If Me.cmbPontoDecimal.SelectedIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [" & lstrNomeEquipamento & "_Config] WHERE Mnemonico = 'ENGDP' ;", "Mnemonico") Then
            Else
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Passes both current indicator values, so the grid is always checked against the full window.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
    End Sub

    ''' <summary>
    ''' After the range check, the first grid row's ColValor cell follows the minimum indicator. The
    ''' Rows.Count test skips an empty grid.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
        'Atualizamos o valor do Indicador Mínimo que antes era editável pela tabela

        If dgViewLin.Rows.Count > 0 Then
            dgViewLin.Rows(0).Cells("ColValor").Value = nUpDowIndMin.Value
        End If
    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        ' Desabilita interatividade com o teclado (digitação)
        e.KeyChar = vbNullChar
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Desabilita interatividade com o teclado (digitação)
        e.KeyChar = vbNullChar
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    '--------------- Modificações uso Indicador máximos e mínimos para N4-E -------------

    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)


    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)


    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    ''' <summary>
    ''' The Static counter persists across clicks and starts at row 0, so each click selects column
    ''' 2 of the next row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Static lintPos As Integer = 0

        dgViewLin.Rows(lintPos).Cells(2).Selected = True
        lintPos = lintPos + 1
    End Sub

    ''' <summary>
    ''' Compares the stored RTTYP1 position with the range and reference combos and reports a change
    ''' when they differ. The position packs both choices as 2 × range + reference, so position 3
    ''' means range 1 with reference 1. This handler also re-enables the reference combo, and
    ''' enables the first limit spinners only for reference index 1.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged

        Dim lintPos As Integer = 0
        Dim lintFaixa As Integer = 0
        Dim lintReferencia As Integer = 0
        Dim lintEquip As Integer = 0
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(lintEquip, strNomeEqui)

        Dim lstrSQL As String = "SELECT * FROM [" & strNomeEqui & "_Config] " & _
                "WHERE Mnemonico = 'RTTYP1' ;"

        ' The value stored under the RTTYP1 mnemonic in the equipment's _Config table gives the
        ' saved range and reference position.
        lintPos = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
        Me.cmbTRReferencia1.Enabled = True

        If cmbTRReferencia1.SelectedIndex = 1 Then
            nUpDwnLHigh1.Enabled = True
            nUpDwnLLow1.Enabled = True
        Else
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
        End If


        ' Checking Focused restricts change reporting to moments when this combo has the focus.
        ' Selections made while another control has focus are not reported.
        If cmbTRFaixa1.Focused Then
            ' A position outside 0 to 3 leaves both expected values at 0.
            If lintPos = 0 Then
                lintFaixa = 0
                lintReferencia = 0
            ElseIf lintPos = 1 Then
                lintFaixa = 0
                lintReferencia = 1
            ElseIf lintPos = 2 Then
                lintFaixa = 1
                lintReferencia = 0
            ElseIf lintPos = 3 Then
                lintFaixa = 1
                lintReferencia = 1
            End If

            ' A change is reported only while a file is open or saved.
            If Me.cmbTRFaixa1.SelectedIndex <> lintFaixa Or Me.cmbTRReferencia1.SelectedIndex <> lintReferencia Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the range handler, but updates the limit spinners before reading the database and
    ''' does not change the reference combo's enabled state.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia1.SelectedIndexChanged

        If cmbTRReferencia1.SelectedIndex = 1 Then
            nUpDwnLHigh1.Enabled = True
            nUpDwnLLow1.Enabled = True
        Else
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
        End If

        Dim lintPos As Integer = 0
        Dim lintFaixa As Integer = 0
        Dim lintReferencia As Integer = 0
        Dim lintEquip As Integer = 0
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(lintEquip, strNomeEqui)

        Dim lstrSQL As String = "SELECT * FROM [" & strNomeEqui & "_Config] " & _
                "WHERE Mnemonico = 'RTTYP1' ;"

        ' The same RTTYP1 position is decoded here, so both handlers compare against one stored
        ' value.
        lintPos = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

        If cmbTRReferencia1.Focused Then
            If lintPos = 0 Then
                lintFaixa = 0
                lintReferencia = 0
            ElseIf lintPos = 1 Then
                lintFaixa = 0
                lintReferencia = 1
            ElseIf lintPos = 2 Then
                lintFaixa = 1
                lintReferencia = 0
            ElseIf lintPos = 3 Then
                lintFaixa = 1
                lintReferencia = 1
            End If

            If Me.cmbTRFaixa1.SelectedIndex <> lintFaixa Or Me.cmbTRReferencia1.SelectedIndex <> lintReferencia Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh1.ValueChanged

        ' Values outside ±30000 trigger localized message 225 and reset the high limit to 0.
        Dim sngVal As Single = CType(nUpDwnLHigh1.Value, Single)
        If sngVal > 30000 Or sngVal < -30000 Then
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            nUpDwnLHigh1.Value = 0
        End If
    End Sub

    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLLow1.ValueChanged

        Dim sngVal As Single = CType(nUpDwnLLow1.Value, Single)

        'Por um detalhe, o UPC APC Não comunica com valores abaxo do zero para UI alterarmos o minimo da caixa nUPDwnLLow1.MINIMUM para o valor -30000 e ao 
        'inicializar o retorno do UPC para -200

        If Me.cmbTipoSensor.SelectedIndex = 8 Then
            ' Raising Minimum to -200 makes NumericUpDown lift any lower value up to -200, which
            ' raises this event again.
            nUpDwnLLow1.Minimum = -200
        End If

        If sngVal > 30000 Or sngVal < -30000 Then
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            ' Unlike the high limit, an out-of-range low limit falls back to the minimum
            ' indicator's value.
            nUpDwnLLow1.Value = nUpDowIndMin.Value
        End If


    End Sub

    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub frmWUC211_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus


    End Sub


    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged

    End Sub
End Class
