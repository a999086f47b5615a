' Shows and edits the per-group and per-alarm settings held in the global arrays gStrParamCanal
' and gStrParamAlarm. Selecting a tab copies the chosen group's values into the controls, turning
' 16-bit two's-complement words into signed numbers. Changing the sensor type looks that type up
' in the Equip_Detail table to set the decimal point, default indicator limits and which limit
' controls may be edited. The flag fblnVemClickEvent is raised while the tab handler writes the
' combos, so the sensor-type handler then only refreshes enable state and skips reloading limits
' and flagging a change.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmConfigWUI211
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the controls for the group of the selected tab (intGrupo) and the alarm of the
    ''' selected alarm tab (intAlarme). Any runtime error, including a NumericUpDown rejecting a
    ''' value outside its Minimum/Maximum, jumps to ErrHand, so controls after the failing one keep
    ''' their previous values.
    ''' </summary>
    Private Sub tabConfig_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabConfig.ClickEvent
        Dim intGrupo As Short
		Dim intAlarme As Short
		Dim intCanal As Integer
		Dim intValor As Integer
        Dim intContP As Integer
		Dim strNomeEqui As String
		
		On Error GoTo ErrHand
		
		intGrupo = tabConfig.SelectedItem.Index
		intAlarme = tabAlarm.SelectedItem.Index
		
        ' Skipped when fintCanalAnterior is non-zero or the click follows the form's Activate;
        ' fintCanalAnterior is then reset so only this click consumes it.
        If fintCanalAnterior = 0 And fblnVemDoActivate = False Then
			AtualizaArrayDMSemAlarme()
		End If
		fintCanalAnterior = 0
		
		' intCanal is filled here and decides below whether the -200 minimums apply.
		Call Sub_GetIDandNomeEqui(intCanal, strNomeEqui)
		tabConfig.Tabs.Item(intGrupo).HighLighted = True
        Me.Text = gstrEquip & ": " & tabConfig.SelectedItem._ObjectDefault
		
		' Raised around the write so handlers of the combo can tell the change came from loading,
		' not from the user.
		fblnVemClickEvent = True
		cmbPontoDecimal.SelectedIndex = gStrParamCanal(intGrupo).PDecimal
        fblnVemClickEvent = False

        intValor = 0
        ' Stored words are 16-bit; the test copy is capped at 65535 before bit 15 (32768) is
        ' checked, while the signed value is built from the stored field itself.
        If gStrParamCanal(intGrupo).Offset > 65535 Then
            intValor = 65535
        Else
            intValor = gStrParamCanal(intGrupo).Offset
        End If

        'Adjust the minimum negative offset value in 2 Wires when the element is Cap.
        If gStrParamCanal(intGrupo).TipoSensor = 8 And intCanal > 1 Then
            ' Must come before the assignment below: NumericUpDown.Value throws when the new value
            ' is under Minimum, so sensor type 8 on channels above 1 needs room down to -200.
            nUpDowOffSet.Minimum = -200
        End If

        ' Bit 15 set marks a negative two's-complement word: 65336 gives -(65536 - 65336) = -200,
        ' while 1000 is shown as 1000.
        If ((intValor And 32768) <> 0) Then
            nUpDowOffSet.Value = (-1 * (65536 - gStrParamCanal(intGrupo).Offset))
        Else
            nUpDowOffSet.Value = gStrParamCanal(intGrupo).Offset
        End If

        intContP = 0
        If gStrParamCanal(intGrupo).IndicMin > 65535 Then
            intContP = 65535
        Else
            intContP = gStrParamCanal(intGrupo).IndicMin
        End If

        'Adjust the minimum negative scale value to the -200.
        If gStrParamCanal(intGrupo).TipoSensor = 8 And intCanal > 1 Then
            nUpDowIndMin.Minimum = -200
        End If

        If (intContP And 32768) <> 0 Then
            nUpDowIndMin.Value = (-1 * (65536 - gStrParamCanal(intGrupo).IndicMin))
        Else
            nUpDowIndMin.Value = gStrParamCanal(intGrupo).IndicMin
        End If

        intContP = 0
        If gStrParamCanal(intGrupo).IndicMax > 65535 Then
            intContP = 65535
        Else
            intContP = gStrParamCanal(intGrupo).IndicMax
        End If

        If (intContP And 32768) <> 0 Then
            nUpDowIndMax.Value = (-1 * (65536 - gStrParamCanal(intGrupo).IndicMax))
        Else
            nUpDowIndMax.Value = (gStrParamCanal(intGrupo).IndicMax)
        End If

        fblnVemClickEvent = True
        ' Flag set so cmbTipoSensor_SelectedIndexChanged only refreshes enable state and the
        ' decimal point, and neither reloads limits from the table nor marks the file changed.
        cmbTipoSensor.SelectedIndex = gStrParamCanal(intGrupo).TipoSensor
		fblnVemClickEvent = False
		
		' The value packs two choices: bit 1 selects cmbTRFaixa and bit 0 cmbTRReferencia, so 2
		' gives range 1 and reference 0; values outside 0 to 3 leave both combos as they were.
		If gStrParamCanal(intGrupo).Tipo_Retrans_PV = 0 Then
            cmbTRFaixa.SelectedIndex = 0
            cmbTRReferencia.SelectedIndex = 0
		ElseIf gStrParamCanal(intGrupo).Tipo_Retrans_PV = 1 Then 
            cmbTRFaixa.SelectedIndex = 0
            cmbTRReferencia.SelectedIndex = 1
		ElseIf gStrParamCanal(intGrupo).Tipo_Retrans_PV = 2 Then 
            cmbTRFaixa.SelectedIndex = 1
            cmbTRReferencia.SelectedIndex = 0
		ElseIf gStrParamCanal(intGrupo).Tipo_Retrans_PV = 3 Then 
            cmbTRFaixa.SelectedIndex = 1
            cmbTRReferencia.SelectedIndex = 1
		End If
		
        intContP = 0
        If gStrParamCanal(intGrupo).Tipo_Retrans_LHigh > 65535 Then
            intContP = 65535
        Else
            intContP = gStrParamCanal(intGrupo).Tipo_Retrans_LHigh
        End If

        ' Same sign decode, written as an equality test on bit 15.
        If (intContP And 32768) = 32768 Then
            nUpDwnLHigh.Value = (-1 * (65536 - gStrParamCanal(intGrupo).Tipo_Retrans_LHigh))
		Else 
            nUpDwnLHigh.Value = gStrParamCanal(intGrupo).Tipo_Retrans_LHigh
		End If
		
        intContP = 0
        If gStrParamCanal(intGrupo).Tipo_Retrans_LLow > 65535 Then
            intContP = 65535
        Else
            intContP = gStrParamCanal(intGrupo).Tipo_Retrans_LLow
        End If

        'Adjust the minimum value to -200
        If gStrParamCanal(intGrupo).TipoSensor = 8 And intCanal > 1 Then
            nUpDwnLLow.Minimum = -200
        End If

        If (intContP And 32768) = 32768 Then
            nUpDwnLLow.Value = (-1 * (65536 - gStrParamCanal(intGrupo).Tipo_Retrans_LLow))
		Else 
            nUpDwnLLow.Value = gStrParamCanal(intGrupo).Tipo_Retrans_LLow
		End If
		
		' These settings are read from entry 1 whatever tab is selected, so they show the same
		' value on every tab.
		cmbRALAutoLocal.SelectedIndex = gStrParamCanal(1).Retrans_AutoOuLocal
		
		' Packed like Tipo_Retrans_PV: bit 0 drives cmdModoRele1 and bit 1 cmdModoRele2, so 3
		' selects index 1 in both.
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
		
		' Stored values start at 1 and combo indexes at 0: Canal_Inicial 3 selects index 2, and a
		' stored 0 gives -1, which clears the selection.
		cmbCanalInicial.SelectedIndex = gStrParamCanal(1).Canal_Inicial - 1
		cmbVarredura.SelectedIndex = gStrParamCanal(1).Tempo_Varredura - 1
		
		cmbAlarme.SelectedIndex = gStrParamAlarm(intGrupo, intAlarme).CondAlarme
		
        ' Unlike the other words, Espera is tested without the 65535 cap.
        If (gStrParamAlarm(intGrupo, intAlarme).Espera And 32768) <> 0 Then
            nUpDowTEspera.Value = (-1 * (65536 - gStrParamAlarm(intGrupo, intAlarme).Espera))
		Else 
            nUpDowTEspera.Value = gStrParamAlarm(intGrupo, intAlarme).Espera
		End If
		
        intContP = 0
        If gStrParamAlarm(intGrupo, intAlarme).Histerese > 65535 Then
            intContP = 65535
        Else
            intContP = gStrParamAlarm(intGrupo, intAlarme).Histerese
        End If

        If (intContP And 32768) <> 0 Then
            nUpDowHisterese.Value = (-1 * (65536 - gStrParamAlarm(intGrupo, intAlarme).Histerese))
		Else 
            nUpDowHisterese.Value = gStrParamAlarm(intGrupo, intAlarme).Histerese
		End If
		
        intContP = 0
        If gStrParamAlarm(intGrupo, intAlarme).SetPoint > 65535 Then
            intContP = 65535
        Else
            intContP = gStrParamAlarm(intGrupo, intAlarme).SetPoint
        End If

        If (intContP And 32768) <> 0 Then
            nUpDowSetPoint.Value = (-1 * (65536 - gStrParamAlarm(intGrupo, intAlarme).SetPoint))
		Else 
            nUpDowSetPoint.Value = gStrParamAlarm(intGrupo, intAlarme).SetPoint
		End If

		' Only after an upload is the output grid cleared and the alarm grids reloaded; gblnUpload
		' is then reset so later tab clicks skip that work.
		If Not gblnUpload Then
			Exit Sub
		End If

        'Limpando o controle de origem.
        dgViewSaida.Rows.Clear()
		
		'Carrega os alarmes nos grids.
		Call Sub_AtualizaGridAlarme()
		
		'Redefinindo a variável que indica que é Upload.
		gblnUpload = False
		
		Exit Sub
		
ErrHand: 
		' Lowers the flag in case the error struck between a True/False pair, which would
		' otherwise leave later sensor-type changes treated as loads.
		fblnVemClickEvent = False
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		
    End Sub

    Private Sub picConfig_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picConfig.Paint

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick

    End Sub

    Private Sub frmConfigWUI211_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub frmConfigWUI211_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub

    Private Sub frmConfigWUI211_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub

    ''' <summary>
    ''' Replaces every typed character with Chr(0) so keystrokes do not put text in the sensor box;
    ''' the choice comes from the list.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Enable state is refreshed on every change; limits are reloaded and checked only when the
    ''' user made the change, and the change is recorded only when the selection differs from the
    ''' stored TipoSensor.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        Call Sub_HabilitaIndMinEIndMax()
        Dim intCanal As Integer
        Dim strNomeEqui As String
        Dim intGrupo As Integer
        Call Sub_GetIDandNomeEqui(intCanal, strNomeEqui)


        intGrupo = Me.tabConfig.SelectedItem.Index

        If Not Me.fblnVemClickEvent = True Then
            Sub_StartTipoSensor()

            ' Retransmission limits are read after Sub_StartTipoSensor has loaded the new
            ' indicator range, so they are compared against that range.
            Dim acP As Integer = nUpDwnLHigh.Value
            Dim amP As Integer = 0
            amP = nUpDwnLLow.Value

            'Adjust the minimum value to -200
            If gStrParamCanal(intGrupo).TipoSensor = 8 And intCanal > 1 Then
                nUpDwnLHigh.Minimum = -200
                nUpDwnLLow.Minimum = -200
            End If


            ' Both retransmission limits must lie inside the indicator range; otherwise a warning
            ' is shown and both are reset to the range ends, e.g. LHigh 1200 against IndMax 1000
            ' becomes 1000.
            If acP <= nUpDowIndMax.Value And amP >= nUpDowIndMin.Value Then
            Else
                MsgBox(GetStrings(223 + gintLanguage), MsgBoxStyle.Exclamation)
                nUpDwnLHigh.Value = nUpDowIndMax.Value
                nUpDwnLLow.Value = nUpDowIndMin.Value
            End If
        End If

        If Not (cmbTipoSensor.SelectedIndex = gStrParamCanal(intGrupo).TipoSensor) Then
            Call AtualizaArrayDMSemAlarme()
            ' The main form's change indicator is set only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Looks up the Equip_Detail row for the channel ID and the selected sensor type, and from it
    ''' sets the decimal point, sensorSignal, the indicator limits and which controls are enabled;
    ''' with no matching row it shows an error and changes nothing.
    ''' </summary>
    Private Sub Sub_StartTipoSensor()

        Dim intCanal As Integer
        Dim strNomeEqui As String
        Dim strSQL As String
        Dim objRec As DAO.Recordset
        Dim intGrupo As Integer
        intGrupo = Me.tabConfig.SelectedItem.Index

        Call Sub_GetIDandNomeEqui(intCanal, strNomeEqui)

        ' The combo index is used directly as the TipoSensor key, so the list order must match the
        ' table's numbering.
        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & intCanal & " AND TipoSensor = " & Me.cmbTipoSensor.SelectedIndex & ""
        objRec = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not objRec.EOF Then
            ' Type 8 uses one decimal place; types 0 to 7, 14 and all others none. sensorSignal is
            ' 1 only for type 16.
            If objRec.Fields("TipoSensor").Value = 8 Then
                gStrParamCanal(intGrupo).PDecimal = 1
                cmbPontoDecimal.SelectedIndex = 1
                sensorSignal = 0
                'Adjust the minimum value to -200
                If intCanal > 1 Then
                    nUpDowIndMin.Minimum = -200
                    nUpDwnLLow.Minimum = -200
                    nUpDowOffSet.Minimum = -200
                End If
            ElseIf (objRec.Fields("TipoSensor").Value >= 0 And objRec.Fields("TipoSensor").Value <= 7) Then
                gStrParamCanal(intGrupo).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                sensorSignal = 0
            ElseIf (objRec.Fields("TipoSensor").Value = 14) Then
                gStrParamCanal(intGrupo).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                ' Type 14 zeroes the stored limits, so when the row has no ValorMinimo or
                ' ValorMaximo the controls below show 0.
                gStrParamCanal(intGrupo).IndicMax = 0
                gStrParamCanal(intGrupo).IndicMin = 0
                sensorSignal = 0
            ElseIf (objRec.Fields("TipoSensor").Value = 16) Then
                gStrParamCanal(intGrupo).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                sensorSignal = 1
            Else
                gStrParamCanal(intGrupo).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                sensorSignal = 0
            End If

            ' A value in the row takes precedence; a null falls back to the stored word, decoded
            ' from two's complement.
            If Not IsDBNull(objRec.Fields("ValorMinimo").Value) Then
                nUpDowIndMin.Value = objRec.Fields("ValorMinimo").Value
            Else
                If (gStrParamCanal(intGrupo).IndicMin And 32768) = 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - gStrParamCanal(intGrupo).IndicMin)
                Else
                    nUpDowIndMin.Value = gStrParamCanal(intGrupo).IndicMin
                End If
            End If

            If Not IsDBNull(objRec.Fields("ValorMaximo").Value) Then
                ' The row's maximum is capped at the control's Maximum so the assignment does not
                ' throw; the minimum is assigned as it stands.
                If objRec.Fields("ValorMaximo").Value > nUpDowIndMax.Maximum Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = objRec.Fields("ValorMaximo").Value
                End If
            Else
                If (gStrParamCanal(intGrupo).IndicMax And 32768) = 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - gStrParamCanal(intGrupo).IndicMax)
                Else
                    nUpDowIndMax.Value = gStrParamCanal(intGrupo).IndicMax
                End If
            End If


            ' When Alterar is false the limit and decimal controls are locked to the table values;
            ' the offset stays editable except for type 14.
            If objRec.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                If objRec.Fields("TipoSensor").Value = 14 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)

        End If

        ' Reached on both the found and not-found paths.
        objRec.Close()

    End Sub

    ''' <summary>
    ''' Runs the same lookup as Sub_StartTipoSensor but only sets the decimal point for types 8 and
    ''' 0 to 7 and the enabled state; limit values are left untouched, which lets it run while the
    ''' tab handler is loading.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()

        Dim intCanal As Integer
        Dim strNomeEqui As String
        Dim strSQL As String
        Dim objRec As DAO.Recordset
        Dim intGrupo As Integer
        intGrupo = Me.tabConfig.SelectedItem.Index

        Call Sub_GetIDandNomeEqui(intCanal, strNomeEqui)

        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & intCanal & " AND TipoSensor = " & Me.cmbTipoSensor.SelectedIndex & ""
        objRec = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not objRec.EOF Then
            If objRec.Fields("TipoSensor").Value = 8 Then
                gStrParamCanal(intGrupo).PDecimal = 1
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf (objRec.Fields("TipoSensor").Value >= 0 And objRec.Fields("TipoSensor").Value <= 7) Then
                gStrParamCanal(intGrupo).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
            End If

            'Enable the objects according to the Alterar (Can Change) field
            'on the database. Only the Set Point object is never disabled.
            If objRec.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                If objRec.Fields("TipoSensor").Value = 14 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)

        End If

        objRec.Close()

    End Sub

    ''' <summary>
    ''' Same keystroke suppression as the sensor box.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = Chr(0)
    End Sub

End Class
