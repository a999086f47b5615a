' Loads one channel's stored parameters and one alarm's settings from the shared arrays
' gStrParamCanal and gStrParamAlarm into this form's controls whenever a channel tab is clicked,
' decoding 16-bit two's-complement words into signed spinner values. Choosing a sensor type looks
' up the matching Equip_Detail row in gdbConst to set the decimal point, default indication limits
' and which fields may be edited. The flag fblnVemClickEvent is raised while the click handler
' assigns combos, so the sensor-type change handler can tell a programmatic load from a user
' choice and skip reloading defaults. Key presses in the sensor-type and decimal-point combos are
' swallowed, so only list selection changes them.
Option Compare Text

Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

#Region "Variáveis a Nível de Form"
#End Region

    ''' <summary>
    ''' Fires when a channel tab is selected. The channel index picks the gStrParamCanal entry and,
    ''' together with the alarm tab index, the gStrParamAlarm entry, whose values then fill the
    ''' controls. Any error jumps to Err_Events, which shows the message and abandons the remaining
    ''' assignments.
    ''' </summary>
    Private Sub tabConfig_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabConfig.ClickEvent

        'Mostra configuração dos canais
        Dim lintIndTabConfig As Short = 0
        Dim lintIndTabAlarm As Short = 0

        On Error GoTo Err_Events

        lintIndTabConfig = tabConfig.SelectedItem.Index
        lintIndTabAlarm = tabAlarm.SelectedItem.Index

        ' AtualizaArrayDMSemAlarme runs only when fintCanalAnterior is 0 and the call did not come
        ' through Activate. fintCanalAnterior is then reset to 0, so the next click takes this
        ' path again if nothing else changes it.
        If fintCanalAnterior = 0 And fblnVemDoActivate = False Then

            Call AtualizaArrayDMSemAlarme()

        End If

        fintCanalAnterior = 0

        Dim lintIDEqui As Integer = 0
        Dim lstrNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
        tabConfig.Tabs.Item(lintIndTabConfig).HighLighted = True
        Me.Text = gstrEquip & ": " & tabConfig.SelectedItem._ObjectDefault
        ' The flag is up while the combo is assigned, so any SelectedIndexChanged work that checks
        ' fblnVemClickEvent treats it as a load, not a user edit.
        fblnVemClickEvent = True
        cmbPontoDecimal.SelectedIndex = gStrParamCanal(lintIndTabConfig).PDecimal
        fblnVemClickEvent = False

        Dim lintAux As Integer = 0

        ' Offset is a 16-bit word. Values above 65535 are capped for the sign test only, and bit
        ' 15 (32768) marks a negative number. Example: 65526 has bit 15 set and shows as -(65536 -
        ' 65526) = -10, while 100 shows as 100. The subtraction uses the uncapped field, not
        ' lintAux.
        If gStrParamCanal(lintIndTabConfig).Offset > 65535 Then

            lintAux = 65535

        Else

            lintAux = gStrParamCanal(lintIndTabConfig).Offset

        End If

        ' NumericUpDown throws when Value is set outside Minimum..Maximum. For sensor type 8 on
        ' equipment IDs above 1, the floor is therefore lowered to -200 before the negative value
        ' is assigned; other cases keep the existing minimum.
        If gStrParamCanal(lintIndTabConfig).TipoSensor = 8 And lintIDEqui > 1 Then

            nUpDowOffSet.Minimum = -200

        End If

        If (lintAux And 32768) <> 0 Then

            nUpDowOffSet.Value = -1 * (65536 - gStrParamCanal(lintIndTabConfig).Offset)

        Else

            nUpDowOffSet.Value = gStrParamCanal(lintIndTabConfig).Offset

        End If

        lintAux = 0

        If gStrParamCanal(lintIndTabConfig).IndicMin > 65535 Then

            lintAux = 65535

        Else

            lintAux = gStrParamCanal(lintIndTabConfig).IndicMin

        End If

        If gStrParamCanal(lintIndTabConfig).TipoSensor = 8 And lintIDEqui > 1 Then

            nUpDowIndMin.Minimum = -200

        End If

        If (lintAux And 32768) <> 0 Then

            nUpDowIndMin.Value = -1 * (65536 - gStrParamCanal(lintIndTabConfig).IndicMin)

        Else

            nUpDowIndMin.Value = gStrParamCanal(lintIndTabConfig).IndicMin

        End If

        lintAux = 0

        If gStrParamCanal(lintIndTabConfig).IndicMax > 65535 Then

            lintAux = 65535

        Else

            lintAux = gStrParamCanal(lintIndTabConfig).IndicMax

        End If

        ' IndicMax gets no -200 floor here, so a negative maximum must already fit nUpDowIndMax's
        ' range or the error handler fires.
        If (lintAux And 32768) <> 0 Then

            nUpDowIndMax.Value = -1 * (65536 - gStrParamCanal(lintIndTabConfig).IndicMax)

        Else

            nUpDowIndMax.Value = gStrParamCanal(lintIndTabConfig).IndicMax

        End If

        ' Setting the sensor type raises cmbTipoSensor_SelectedIndexChanged. With the flag up,
        ' that handler skips Sub_StartTipoSensor. Because the combo now equals the stored type, it
        ' also does not call AtualizaArrayDMSemAlarme or mark the file changed.
        fblnVemClickEvent = True
        cmbTipoSensor.SelectedIndex = gStrParamCanal(lintIndTabConfig).TipoSensor
        fblnVemClickEvent = False

        ' Tipo_Retrans_PV packs two choices: bit 1 selects the cmbTRFaixa entry and bit 0 the
        ' cmbTRReferencia entry, so 2 gives Faixa 1 and Referencia 0. Values outside 0..3 leave
        ' both combos as they were.
        If gStrParamCanal(lintIndTabConfig).Tipo_Retrans_PV = 0 Then
            cmbTRFaixa.SelectedIndex = 0
            cmbTRReferencia.SelectedIndex = 0
        ElseIf gStrParamCanal(lintIndTabConfig).Tipo_Retrans_PV = 1 Then
            cmbTRFaixa.SelectedIndex = 0
            cmbTRReferencia.SelectedIndex = 1
        ElseIf gStrParamCanal(lintIndTabConfig).Tipo_Retrans_PV = 2 Then
            cmbTRFaixa.SelectedIndex = 1
            cmbTRReferencia.SelectedIndex = 0
        ElseIf gStrParamCanal(lintIndTabConfig).Tipo_Retrans_PV = 3 Then
            cmbTRFaixa.SelectedIndex = 1
            cmbTRReferencia.SelectedIndex = 1
        End If

        lintAux = 0

        If gStrParamCanal(lintIndTabConfig).Tipo_Retrans_LHigh > 65535 Then

            lintAux = 65535

        Else

            lintAux = gStrParamCanal(lintIndTabConfig).Tipo_Retrans_LHigh

        End If

        ' Same two's-complement decoding as above; testing bit 15 with equality gives the same
        ' result as the nonzero test.
        If (lintAux And 32768) = 32768 Then

            nUpDwnLHigh.Value = -1 * (65536 - gStrParamCanal(lintIndTabConfig).Tipo_Retrans_LHigh)

        Else

            nUpDwnLHigh.Value = gStrParamCanal(lintIndTabConfig).Tipo_Retrans_LHigh

        End If

        lintAux = 0

        If gStrParamCanal(lintIndTabConfig).Tipo_Retrans_LLow > 65535 Then

            lintAux = 65535

        Else

            lintAux = gStrParamCanal(lintIndTabConfig).Tipo_Retrans_LLow

        End If

        If gStrParamCanal(lintIndTabConfig).TipoSensor = 8 And lintIDEqui > 1 Then

            nUpDwnLLow.Minimum = -200

        End If

        If (lintAux And 32768) = 32768 Then

            nUpDwnLLow.Value = -1 * (65536 - gStrParamCanal(lintIndTabConfig).Tipo_Retrans_LLow)

        Else

            nUpDwnLLow.Value = gStrParamCanal(lintIndTabConfig).Tipo_Retrans_LLow

        End If

        ' These settings are always read from entry 1 of gStrParamCanal whatever tab is selected,
        ' so every channel tab shows the same values.
        cmbRALAutoLocal.SelectedIndex = gStrParamCanal(1).Retrans_AutoOuLocal

        ' Modo_Rele packs both relays: bit 0 sets relay 1's mode and bit 1 sets relay 2's. For
        ' example, 1 selects entry 1 for relay 1 and entry 0 for relay 2.
        If gStrParamCanal(1).Modo_Rele = 0 Then
            cmdModoRele1.SelectedIndex = 0
            cmdModoRele2.SelectedIndex = 0
        ElseIf gStrParamCanal(1).Modo_Rele = 1 Then
            cmdModoRele1.SelectedIndex = 1
            cmdModoRele2.SelectedIndex = 0
        ElseIf gStrParamCanal(1).Modo_Rele = 2 Then
            cmdModoRele1.SelectedIndex = 0
            cmdModoRele2.SelectedIndex = 1
        ElseIf gStrParamCanal(1).Modo_Rele = 3 Then
            cmdModoRele1.SelectedIndex = 1
            cmdModoRele2.SelectedIndex = 1
        End If

        ' Canal_Inicial and Tempo_Varredura are stored 1-based while combo indexes start at 0, so
        ' a stored 3 selects the third item. A stored 0 gives -1, which clears the selection.
        cmbCanalInicial.SelectedIndex = gStrParamCanal(1).Canal_Inicial - 1
        cmbVarredura.SelectedIndex = gStrParamCanal(1).Tempo_Varredura - 1

        ' Alarm values come from the two-dimensional gStrParamAlarm entry for this channel and the
        ' alarm tab read on entry. Espera is sign-decoded without the 65535 cap used for the other
        ' fields.
        cmbAlarme.SelectedIndex = gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).CondAlarme
        If (gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).Espera And 32768) <> 0 Then

            nUpDowTEspera.Value = -1 * (65536 - gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).Espera)

        Else

            nUpDowTEspera.Value = gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).Espera

        End If

        lintAux = 0

        If gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).Histerese > 65535 Then

            lintAux = 65535

        Else

            lintAux = gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).Histerese

        End If

        If (lintAux And 32768) <> 0 Then

            nUpDowHisterese.Value = -1 * (65536 - gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).Histerese)

        Else

            nUpDowHisterese.Value = gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).Histerese

        End If

        lintAux = 0

        If gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).SetPoint > 65535 Then

            lintAux = 65535

        Else

            lintAux = gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).SetPoint

        End If

        If (lintAux And 32768) <> 0 Then

            nUpDowSetPoint.Value = -1 * (65536 - gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).SetPoint)

        Else

            nUpDowSetPoint.Value = gStrParamAlarm(lintIndTabConfig, lintIndTabAlarm).SetPoint

        End If

        ' gblnUpload marks a pending refresh of the output grid. The rows are cleared and rebuilt
        ' once, then the flag is reset so later tab clicks leave the grid alone.
        If gblnUpload = True Then

            dgViewSaida.Rows.Clear()
            Sub_AtualizaGridAlarme()
            gblnUpload = False

        End If

        Exit Sub

Err_Events:

        ' Clearing the flag here stops an error raised between a set and its reset from leaving
        ' fblnVemClickEvent True. A stuck True would make later user sensor changes skip
        ' Sub_StartTipoSensor.
        fblnVemClickEvent = False
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    Private Sub picConfig_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picConfig.Paint


    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick


    End Sub

    Private Sub frmConfigWUI211_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub

    Private Sub frmConfigWUI211_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub frmConfigWUI211_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub

    ''' <summary>
    ''' Only character keys raise KeyPress, so replacing the character with Chr(0) blocks typed text
    ''' while arrow keys can still move through the list.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress

        'Não deixa digitar de dentro do Slot
        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Sub_HabilitaIndMinEIndMax runs on every change, loads included. So during a tab click, a
    ''' type 8 channel has its stored PDecimal forced to 1 and types 0–7 to 0, after the click
    ''' handler has already set cmbPontoDecimal.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged

        Call Sub_HabilitaIndMinEIndMax()

        Dim lintIDEqui As Integer = 0
        Dim lstrNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        Dim lintIndTabConfig As Integer = tabConfig.SelectedItem.Index

        ' Only a user choice loads the Equip_Detail defaults. The retransmission limits are read
        ' after that load so they can be checked against the new indication range.
        If fblnVemClickEvent = False Then

            Call Sub_StartTipoSensor()

            Dim lintMAXAux As Integer = 0
            lintMAXAux = CInt(nUpDwnLHigh.Value)

            Dim lintMINAux As Integer = 0
            lintMINAux = CInt(nUpDwnLLow.Value)

            ' This floor test uses the type stored in gStrParamCanal, not the combo's new
            ' selection.
            If gStrParamCanal(lintIndTabConfig).TipoSensor = 8 And lintIDEqui > 1 Then

                nUpDwnLHigh.Minimum = -200
                nUpDwnLLow.Minimum = -200

            End If

            ' The retransmission range must lie inside the indication range; otherwise both ends
            ' are reset. Example: indication 0..1000 with LHigh 1200 and LLow 0 triggers the
            ' warning and sets LHigh to 1000 and LLow to 0.
            If lintMAXAux <= nUpDowIndMax.Value And lintMINAux >= nUpDowIndMin.Value Then

            Else

                MsgBox(GetStrings(223 + gintLanguage), MsgBoxStyle.Exclamation)
                nUpDwnLHigh.Value = nUpDowIndMax.Value
                nUpDwnLLow.Value = nUpDowIndMin.Value

            End If

        End If

        ' A selection that differs from the stored type calls AtualizaArrayDMSemAlarme. For a file
        ' that is open or already saved, it also reports the change to frmMain.
        If cmbTipoSensor.SelectedIndex <> gStrParamCanal(lintIndTabConfig).TipoSensor Then

            AtualizaArrayDMSemAlarme()

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then

                frmMain.Sub_IndicarMudanca(True)

            End If
        End If


    End Sub

    ''' <summary>
    ''' Looks up the Equip_Detail row for the current equipment and the selected sensor type, then
    ''' sets the decimal point, sensorSignal, the indication limits and which fields can be edited.
    ''' With no matching row it only shows an error and leaves the controls unchanged.
    ''' </summary>
    Private Sub Sub_StartTipoSensor()

        Dim lIntIDEquip As Integer = 0
        Dim lStrNomeEquip As String = ""
        Dim lstrSQL As String = ""
        Dim rsCalibra As DAO.Recordset
        Dim lIntIndTabConfig As Integer = tabConfig.SelectedItem.Index

        Call Sub_GetIDandNomeEqui(lIntIDEquip, lStrNomeEquip)

        ' The combo's SelectedIndex serves directly as the TipoSensor code, so combo items must
        ' stay in type-code order.
        lstrSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & lIntIDEquip & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        rsCalibra = gdbConst.OpenRecordset _
       (lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsCalibra.EOF = False Then

            ' sensorSignal becomes 1 only for type 16. Every other type, type 8 too, sets it to 0.
            If rsCalibra!TipoSensor = 8 Then

                gStrParamCanal(lIntIndTabConfig).PDecimal = 1

                cmbPontoDecimal.SelectedIndex = 1

                sensorSignal = 0

                ' The -200 floors are set before the limits are loaded below, so a negative
                ' ValorMinimo from the row can be assigned.
                If lIntIDEquip > 1 Then

                    nUpDowIndMin.Minimum = -200
                    nUpDwnLLow.Minimum = -200
                    nUpDowOffSet.Minimum = -200

                End If

            ElseIf rsCalibra!TipoSensor >= 0 And rsCalibra!TipoSensor <= 7 Then
                gStrParamCanal(lIntIndTabConfig).PDecimal = 0

                cmbPontoDecimal.SelectedIndex = 0


                sensorSignal = 0

            ElseIf rsCalibra!TipoSensor = 14 Then 'Saída 3, 4 ,5 e 6
                gStrParamCanal(lIntIndTabConfig).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0

                ' Type 14 zeroes the stored limits, so when the row's ValorMinimo or ValorMaximo
                ' is null, the fallback below shows 0.
                gStrParamCanal(lIntIndTabConfig).IndicMax = 0
                gStrParamCanal(lIntIndTabConfig).IndicMin = 0
                sensorSignal = 0

            ElseIf rsCalibra!TipoSensor = 16 Then 'Horímetro
                gStrParamCanal(lIntIndTabConfig).PDecimal = 0

                cmbPontoDecimal.SelectedIndex = 0

                sensorSignal = 1

            Else

                gStrParamCanal(lIntIndTabConfig).PDecimal = 0

                cmbPontoDecimal.SelectedIndex = 0

                sensorSignal = 0

            End If

            ' A non-null ValorMinimo is used as is and is not clamped, so it must fit
            ' nUpDowIndMin's range. A null falls back to the channel's stored IndicMin,
            ' sign-decoded as in the click handler.
            If IsDBNull(rsCalibra!ValorMinimo) = False Then
                nUpDowIndMin.Value = rsCalibra!ValorMinimo
            Else

                If (CLng(gStrParamCanal(lIntIndTabConfig).IndicMin) And 32768) = 32768 Then

                    nUpDowIndMin.Value = -1 * (65536 - gStrParamCanal(lIntIndTabConfig).IndicMin)

                Else

                    nUpDowIndMin.Value = gStrParamCanal(lIntIndTabConfig).IndicMin

                End If

            End If

            If IsDBNull(rsCalibra!ValorMaximo) = False Then

                ' ValorMaximo is capped at the spinner's Maximum; for example, a row value of
                ' 99999 with Maximum 9999 shows 9999.
                If rsCalibra!ValorMaximo > nUpDowIndMax.Maximum Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = rsCalibra!ValorMaximo
                End If

            Else

                If (CLng(gStrParamCanal(lIntIndTabConfig).IndicMax) And 32768) = 32768 Then

                    nUpDowIndMax.Value = -1 * (65536 - gStrParamCanal(lIntIndTabConfig).IndicMax)

                Else

                    nUpDowIndMax.Value = gStrParamCanal(lIntIndTabConfig).IndicMax

                End If
            End If

            ' Alterar decides editability. When it is false, the limits and decimal point are
            ' locked, and the offset stays editable for every type except 14.
            If rsCalibra!Alterar = True Then

                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else

                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

                If rsCalibra!TipoSensor = 14 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If

        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If

        ' Close runs on both the found and not-found paths.
        rsCalibra.Close()

    End Sub

    ''' <summary>
    ''' Runs the same Equip_Detail lookup as Sub_StartTipoSensor but applies only the decimal point
    ''' and the Alterar enablement, leaving the limits and sensorSignal alone. Unlike
    ''' Sub_StartTipoSensor, it keeps the stored PDecimal for types outside 0 to 8.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()

        Dim lIntIDEquip As Integer = 0
        Dim lStrNomeEquip As String = ""
        Dim lstrSQL As String = ""
        Dim rsCalibra As DAO.Recordset
        Dim lIntIndTabConfig As Integer = tabConfig.SelectedItem.Index

        Call Sub_GetIDandNomeEqui(lIntIDEquip, lStrNomeEquip)

        lstrSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & lIntIDEquip & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        rsCalibra = gdbConst.OpenRecordset _
       (lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsCalibra.EOF = False Then

            If rsCalibra!TipoSensor = 8 Then

                gStrParamCanal(lIntIndTabConfig).PDecimal = 1
                cmbPontoDecimal.SelectedIndex = 1

            ElseIf rsCalibra!TipoSensor >= 0 And rsCalibra!TipoSensor <= 7 Then

                gStrParamCanal(lIntIndTabConfig).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0

            End If

            If rsCalibra!Alterar = True Then

                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else

                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

                If rsCalibra!TipoSensor = 14 Then

                    nUpDowOffSet.Enabled = False

                Else

                    nUpDowOffSet.Enabled = True

                End If
            End If

        Else

            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)

        End If

        rsCalibra.Close()

    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        'Não deixa digitar de dentro do Slot
        e.KeyChar = Chr(0)
    End Sub

End Class
