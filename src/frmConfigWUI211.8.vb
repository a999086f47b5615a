' Keeps the channel and alarm controls of a device configuration form in step with the global
' arrays gStrParamCanal and gStrParamAlarm. AtualizaControlesCanaisDM reads the arrays into the
' controls, decoding 16-bit words whose bit 15 marks a negative number. AtualizaArrayDMSemAlarme
' writes every control back for the selected tabConfig and tabAlarm tabs, re-encoding negatives as
' &H10000 minus their magnitude. Each change handler compares one control with the stored value,
' and only on a difference calls AtualizaArrayDMSemAlarme and flags the change through
' frmMain.Sub_IndicarMudanca when a file is open or saved. Relay mode, retransmission auto/local,
' starting channel and scan time live only in channel 1's entry, while the other fields are per
' channel.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports MathNet.Numerics
Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

#Region "Controles - Canas DM"
	''' <summary>
	''' Fills the channel, retransmission, relay and alarm controls from the arrays. The channel and
	''' alarm come from fintCanalCopiado and fintAlarmeCopiado, not from the selected tabs, so the
	''' form shows the copied channel after a paste.
	''' </summary>
	Public Sub AtualizaControlesCanaisDM()
		Dim intCanal As Short
		Dim intAlarme As Short
		Dim intIndexP As Integer
		Dim strIdEqui As String
		Dim intOffSet As Integer
		Dim intIndMin As Integer
		Dim intIndMax As Integer
		Dim lIHigh As Integer
		Dim lILow As Integer
        Dim lHst As Integer
		Dim lSetPt As Integer
		
		'Get current values variables - they will not change.
		intCanal = fintCanalCopiado
		intAlarme = fintAlarmeCopiado
		
		' intIndexP receives the equipment index; in this method it only decides whether sensor
		' type 8 may show values down to -200.
		Call Mod_Comm.Sub_GetIDandNomeEqui(intIndexP, strIdEqui)
		
		With tabConfig
			' Marks the selected tabConfig tab and puts the equipment id in the form title.
			.Tabs.Item(.SelectedItem.Index).HighLighted = True
			Me.Text = strIdEqui & ": " & .SelectedItem._ObjectDefault
		End With
		
        cmbPontoDecimal.SelectedIndex = gStrParamCanal(intCanal).PDecimal
		
		intOffSet = 0
        ' The clamp keeps the bit test below within 16 bits; the value shown is still computed
        ' from the stored field itself.
        If gStrParamCanal(intCanal).Offset > UShort.MaxValue Then
            intOffSet = UShort.MaxValue
        Else
            intOffSet = (CInt(gStrParamCanal(intCanal).Offset))
        End If

        ' NumericUpDown throws when Value is set below Minimum, so the floor is lowered to -200
        ' before a negative value can be assigned; nothing here raises it again for other sensors.
        If (gStrParamCanal(intCanal).TipoSensor = 8) And (intIndexP > 1) Then
            Me.nUpDowOffSet.Minimum = -200
        End If

        ' Bit 15 set means a two's-complement negative: a stored 65526 (&HFFF6) shows as -(65536 -
        ' 65526) = -10, while 500 shows as 500.
        If (intOffSet And (2 ^ 15)) Then
            nUpDowOffSet.Value = -(&H10000 - gStrParamCanal(intCanal).Offset)
        Else
            nUpDowOffSet.Value = CDec(gStrParamCanal(intCanal).Offset)
        End If
		
		intIndMin = 0
        If gStrParamCanal(intCanal).IndicMin > UShort.MaxValue Then
            intIndMin = UShort.MaxValue
        Else
            intIndMin = (CInt(gStrParamCanal(intCanal).IndicMin))
        End If

        If (gStrParamCanal(intCanal).TipoSensor = 8) And (intIndexP > 1) Then
            Me.nUpDowIndMin.Minimum = -200
        End If

        If (intIndMin And (2 ^ 15)) Then
            nUpDowIndMin.Value = -(&H10000 - gStrParamCanal(intCanal).IndicMin)
        Else
            nUpDowIndMin.Value = CDec(gStrParamCanal(intCanal).IndicMin)
        End If
		
		intIndMax = 0
        If gStrParamCanal(intCanal).IndicMax > UShort.MaxValue Then
            intIndMax = UShort.MaxValue
        Else
            intIndMax = (CInt(gStrParamCanal(intCanal).IndicMax))
        End If

        If (intIndMax And (2 ^ 15)) Then
            nUpDowIndMax.Value = -(&H10000 - gStrParamCanal(intCanal).IndicMax)
        Else
            nUpDowIndMax.Value = CDec(gStrParamCanal(intCanal).IndicMax)
        End If
		
        ' The flag is set only for the duration of this single assignment, so only this change
        ' made by code is marked.
        Me.fblnVemClickEvent = True 'Flag para que, ao trocar o Tipo de Sesnsor, o evento Click seja disparado 
        cmbTipoSensor.SelectedIndex = gStrParamCanal(intCanal).TipoSensor
        Me.fblnVemClickEvent = False
		
		' Tipo_Retrans_PV packs two choices as Faixa * 2 + Referencia, so 2 gives Faixa 1 and
		' Referencia 0; a value outside 0 to 3 leaves both combos as they were.
		If gStrParamCanal(intCanal).Tipo_Retrans_PV = 0 Then
			cmbTRFaixa.SelectedIndex = 0
			cmbTRReferencia.SelectedIndex = 0
		ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 1 Then 
			cmbTRFaixa.SelectedIndex = 0
			cmbTRReferencia.SelectedIndex = 1
		ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 2 Then 
			cmbTRFaixa.SelectedIndex = 1
			cmbTRReferencia.SelectedIndex = 0
		ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 3 Then 
			cmbTRFaixa.SelectedIndex = 1
			cmbTRReferencia.SelectedIndex = 1
		End If
		
		lIHigh = 0
        If gStrParamCanal(intCanal).Tipo_Retrans_LHigh > UShort.MaxValue Then
            lIHigh = UShort.MaxValue
        Else
            lIHigh = (CInt(gStrParamCanal(intCanal).Tipo_Retrans_LHigh))
        End If

        ' Same bit-15 decoding as above, written as an explicit comparison with 32768.
        If ((lIHigh And (2 ^ 15)) = (2 ^ 15)) Then
            nUpDwnLHigh.Value = -(&H10000 - gStrParamCanal(intCanal).Tipo_Retrans_LHigh)
        Else
            nUpDwnLHigh.Value = CDec(gStrParamCanal(intCanal).Tipo_Retrans_LHigh)
        End If
		
		lILow = 0
        If gStrParamCanal(intCanal).Tipo_Retrans_LLow > UShort.MaxValue Then
            lILow = UShort.MaxValue
        Else
            lILow = (CInt(gStrParamCanal(intCanal).Tipo_Retrans_LLow))
        End If

        If (gStrParamCanal(intCanal).TipoSensor = 8) And (intIndexP > 1) Then
            Me.nUpDwnLLow.Minimum = -200
        End If

        If ((lILow And (2 ^ 15)) = (2 ^ 15)) Then
            nUpDwnLLow.Value = -(&H10000 - gStrParamCanal(intCanal).Tipo_Retrans_LLow)
        Else
            nUpDwnLLow.Value = CDec(gStrParamCanal(intCanal).Tipo_Retrans_LLow)
        End If
		
        ' The four shared settings from here on are read from channel 1 whatever channel is shown,
        ' because they are stored only in that entry.
        cmbRALAutoLocal.SelectedIndex = gStrParamCanal(1).Retrans_AutoOuLocal
		
		' Modo_Rele holds relay 2 in bit 1 and relay 1 in bit 0: 1 means relay 1 at index 1 and
		' relay 2 at index 0.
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

        ' Canal_Inicial and Tempo_Varredura are 1-based while combo indices start at 0, so a
        ' stored 3 selects index 2.
        cmbCanalInicial.SelectedIndex = gStrParamCanal(1).Canal_Inicial - 1

        cmbVarredura.SelectedIndex = gStrParamCanal(1).Tempo_Varredura - 1
		
		'Controles de Alarme
        cmbAlarme.SelectedIndex = gStrParamAlarm(intCanal, intAlarme).CondAlarme
		
        ' Alarm words use the same negative encoding; the results pass through CStr and are
        ' converted back to Decimal on assignment.
        If (gStrParamAlarm(intCanal, intAlarme).Espera And (2 ^ 15)) Then
            nUpDowTEspera.Value = CStr(-1 * (&H10000 - gStrParamAlarm(intCanal, intAlarme).Espera))
        Else
            nUpDowTEspera.Value = CStr(gStrParamAlarm(intCanal, intAlarme).Espera)
        End If
		
		lHst = 0
        If gStrParamAlarm(intCanal, intAlarme).Histerese > UShort.MaxValue Then
            lHst = UShort.MaxValue
        Else
            lHst = (CInt(gStrParamAlarm(intCanal, intAlarme).Histerese))
        End If

        If (lHst And (2 ^ 15)) Then
            nUpDowHisterese.Value = CStr(-(&H10000 - gStrParamAlarm(intCanal, intAlarme).Histerese))
        Else
            nUpDowHisterese.Value = CStr(gStrParamAlarm(intCanal, intAlarme).Histerese)
        End If
		
		lSetPt = 0
        If gStrParamAlarm(intCanal, intAlarme).SetPoint > UShort.MaxValue Then
            lSetPt = UShort.MaxValue
        Else
            lSetPt = (CInt(gStrParamAlarm(intCanal, intAlarme).SetPoint))
        End If

        If (lSetPt And (2 ^ 15)) Then
            nUpDowSetPoint.Value = CStr(-(&H10000 - gStrParamAlarm(intCanal, intAlarme).SetPoint))
        Else
            nUpDowSetPoint.Value = CStr(gStrParamAlarm(intCanal, intAlarme).SetPoint)
        End If
		
	End Sub
	
	''' <summary>
	''' Writes every control back into the arrays for the channel and alarm of the selected tabs,
	''' the reverse of AtualizaControlesCanaisDM. Each change handler calls it, so one edit rewrites
	''' every field of that channel and alarm plus the shared settings in channel 1.
	''' </summary>
	Private Sub AtualizaArrayDMSemAlarme()
		Dim intCanal As Short
		Dim intAlarme As Short
		
		' While gblnIsChanged is set nothing is written, so control updates made in that state
		' cannot reach the arrays.
		If gblnIsChanged Then Exit Sub
		
		intCanal = tabConfig.SelectedItem.Index
		intAlarme = tabAlarm.SelectedItem.Index
		
		' A combo with no selection gets a default that is both stored and shown: sensor type 15
		' here, then decimal point 0, relay mode 0, retransmission 1, starting channel and scan
		' time 1, and alarm condition 3.
		If cmbTipoSensor.SelectedIndex = -1 Then
            gStrParamCanal(intCanal).TipoSensor = 15
            cmbTipoSensor.SelectedIndex = 15
        Else
            gStrParamCanal(intCanal).TipoSensor = cmbTipoSensor.SelectedIndex
		End If
        ' Negatives are stored as 16-bit two's complement: -10 becomes &H10000 - 10 = 65526, which
        ' AtualizaControlesCanaisDM decodes back to -10.
        If nUpDowOffSet.Value < 0 Then
            gStrParamCanal(intCanal).Offset = &H10000 - (nUpDowOffSet.Value * -1)
        Else
            gStrParamCanal(intCanal).Offset = nUpDowOffSet.Value
        End If
		
		If cmbPontoDecimal.SelectedIndex = -1 Then
            gStrParamCanal(intCanal).PDecimal = 0
            cmbPontoDecimal.SelectedIndex = 0
        Else
            gStrParamCanal(intCanal).PDecimal = cmbPontoDecimal.SelectedIndex
		End If
		
        If nUpDowIndMin.Value < 0 Then
            gStrParamCanal(intCanal).IndicMin = &H10000 - (nUpDowIndMin.Value * -1)
        Else
            gStrParamCanal(intCanal).IndicMin = nUpDowIndMin.Value
        End If
        If nUpDowIndMax.Value < 0 Then
            gStrParamCanal(intCanal).IndicMax = &H10000 - (nUpDowIndMax.Value * -1)
        Else
            gStrParamCanal(intCanal).IndicMax = nUpDowIndMax.Value
        End If
		
		' Tipo_Retrans_PV = Faixa * 2 + Referencia; if either combo has no selection, the stored
		' value is kept.
		If cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0 Then
			gStrParamCanal(intCanal).Tipo_Retrans_PV = 0
		ElseIf cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1 Then 
			gStrParamCanal(intCanal).Tipo_Retrans_PV = 1
		ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0 Then 
			gStrParamCanal(intCanal).Tipo_Retrans_PV = 2
		ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1 Then 
			gStrParamCanal(intCanal).Tipo_Retrans_PV = 3
		End If
		
        If nUpDwnLHigh.Value < 0 Then
            gStrParamCanal(intCanal).Tipo_Retrans_LHigh = &H10000 - (nUpDwnLHigh.Value * -1)
        Else
            gStrParamCanal(intCanal).Tipo_Retrans_LHigh = nUpDwnLHigh.Value
        End If

        'rele
        If cmdModoRele1.SelectedIndex = -1 Then
            gStrParamCanal(1).Modo_Rele = 0
            cmdModoRele1.SelectedIndex = 0
        Else
            If cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 0
            ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 1
            ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 2
            ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 3
            End If
        End If
        'rele2
        If cmdModoRele2.SelectedIndex = -1 Then
            gStrParamCanal(1).Modo_Rele = cmdModoRele1.SelectedIndex
            cmdModoRele2.SelectedIndex = 0
        Else
            If cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 0
            ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 1
            ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 2
            ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 3
            End If
        End If

        If nUpDwnLLow.Value < 0 Then
            gStrParamCanal(intCanal).Tipo_Retrans_LLow = &H10000 - (nUpDwnLLow.Value * -1)
        Else
            gStrParamCanal(intCanal).Tipo_Retrans_LLow = nUpDwnLLow.Value
        End If
		
        If cmbRALAutoLocal.SelectedIndex = -1 Then
            gStrParamCanal(1).Retrans_AutoOuLocal = 1
            cmbRALAutoLocal.SelectedIndex = 1
        Else
            gStrParamCanal(1).Retrans_AutoOuLocal = cmbRALAutoLocal.SelectedIndex
        End If
        
        ' Stored 1-based, so combo index 0 is saved as 1.
        If cmbCanalInicial.SelectedIndex = -1 Then
            gStrParamCanal(1).Canal_Inicial = 1
            cmbCanalInicial.SelectedIndex = 0
        Else
            gStrParamCanal(1).Canal_Inicial = cmbCanalInicial.SelectedIndex + 1
        End If
        
        If cmbVarredura.SelectedIndex = -1 Then
            gStrParamCanal(1).Tempo_Varredura = 1
            cmbVarredura.SelectedIndex = 0
        Else
            gStrParamCanal(1).Tempo_Varredura = cmbVarredura.SelectedIndex + 1
        End If

		
		'Alarme
        If cmbAlarme.SelectedIndex = -1 Then
            gStrParamAlarm(intCanal, intAlarme).CondAlarme = 3
            cmbAlarme.SelectedIndex = 3
        Else
            gStrParamAlarm(intCanal, intAlarme).CondAlarme = cmbAlarme.SelectedIndex
        End If
        ' Alarm delay, hysteresis and setpoint use the same negative encoding as the channel
        ' values.
        If nUpDowTEspera.Value < 0 Then
            gStrParamAlarm(intCanal, intAlarme).Espera = &H10000 - (nUpDowTEspera.Value * -1)
        Else
            gStrParamAlarm(intCanal, intAlarme).Espera = nUpDowTEspera.Value
        End If
        If nUpDowHisterese.Value < 0 Then
            gStrParamAlarm(intCanal, intAlarme).Histerese = &H10000 - (nUpDowHisterese.Value * -1)
        Else
            gStrParamAlarm(intCanal, intAlarme).Histerese = nUpDowHisterese.Value
        End If
        If nUpDowSetPoint.Value < 0 Then
            gStrParamAlarm(intCanal, intAlarme).SetPoint = &H10000 - (nUpDowSetPoint.Value * -1)
        Else
            gStrParamAlarm(intCanal, intAlarme).SetPoint = nUpDowSetPoint.Value
        End If

    End Sub
    ''' <summary>
    ''' Pastes the copied channel to every channel, then reloads the controls from that same copied
    ''' channel so the form shows what was pasted.
    ''' </summary>
    Private Sub ColarTodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColarTodosToolStripMenuItem.Click
        ColarTodosCanaisDM()
        AtualizaControlesCanaisDM()
    End Sub
	
	''' <summary>
	''' Copies the per-channel fields and both alarms of channel fintCanalCopiado onto each channel
	''' of the device. The shared settings in channel 1 and the fields Alarme_1 and Alarme_2 are not
	''' copied, and the source channel is overwritten with its own values.
	''' </summary>
	Private Sub ColarTodosCanaisDM()
		Dim intIndex As Integer
		Dim intIndexA As Integer
		Dim intCanal As Short
		Dim intAlarme As Short
		Dim intIndexP As Integer
		Dim strIdEqui As String
		
		'Get current values variables - they will not change.
		intCanal = fintCanalCopiado
		intAlarme = fintAlarmeCopiado
		
		Call Mod_Comm.Sub_GetIDandNomeEqui(intIndexP, strIdEqui)
		
		' Index 1 or 6 covers channels 1 to 10 and index 5 covers channels 1 to 16; any other
		' index copies nothing.
		Select Case intIndexP
			Case 1, 6
				For intIndex = 1 To 10
					
					gStrParamCanal(intIndex).PDecimal = gStrParamCanal(fintCanalCopiado).PDecimal
					gStrParamCanal(intIndex).Offset = gStrParamCanal(fintCanalCopiado).Offset
					gStrParamCanal(intIndex).IndicMin = gStrParamCanal(fintCanalCopiado).IndicMin
					gStrParamCanal(intIndex).IndicMax = gStrParamCanal(fintCanalCopiado).IndicMax
					gStrParamCanal(intIndex).TipoSensor = gStrParamCanal(fintCanalCopiado).TipoSensor
					gStrParamCanal(intIndex).Tipo_Retrans_PV = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_PV
					gStrParamCanal(intIndex).Tipo_Retrans_LHigh = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_LHigh
					gStrParamCanal(intIndex).Tipo_Retrans_LLow = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_LLow
					' Alarms 1 and 2 are both taken from the same source channel.
					For intIndexA = 1 To 2
						gStrParamAlarm(intIndex, intIndexA).CondAlarme = gStrParamAlarm(fintCanalCopiado, intIndexA).CondAlarme
						gStrParamAlarm(intIndex, intIndexA).Espera = gStrParamAlarm(fintCanalCopiado, intIndexA).Espera
						gStrParamAlarm(intIndex, intIndexA).Histerese = gStrParamAlarm(fintCanalCopiado, intIndexA).Histerese
						gStrParamAlarm(intIndex, intIndexA).SetPoint = gStrParamAlarm(fintCanalCopiado, intIndexA).SetPoint
					Next 
				Next 
				
			Case 5
				For intIndex = 1 To 16

          gStrParamCanal(intIndex).PDecimal = gStrParamCanal(fintCanalCopiado).PDecimal
          gStrParamCanal(intIndex).Offset = gStrParamCanal(fintCanalCopiado).Offset
          gStrParamCanal(intIndex).IndicMin = gStrParamCanal(fintCanalCopiado).IndicMin
          gStrParamCanal(intIndex).IndicMax = gStrParamCanal(fintCanalCopiado).IndicMax
          gStrParamCanal(intIndex).TipoSensor = gStrParamCanal(fintCanalCopiado).TipoSensor
          gStrParamCanal(intIndex).Tipo_Retrans_PV = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_PV
          gStrParamCanal(intIndex).Tipo_Retrans_LHigh = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_LHigh
          gStrParamCanal(intIndex).Tipo_Retrans_LLow = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_LLow
          For intIndexA = 1 To 2
            gStrParamAlarm(intIndex, intIndexA).CondAlarme = gStrParamAlarm(fintCanalCopiado, intIndexA).CondAlarme
            gStrParamAlarm(intIndex, intIndexA).Espera = gStrParamAlarm(fintCanalCopiado, intIndexA).Espera
            gStrParamAlarm(intIndex, intIndexA).Histerese = gStrParamAlarm(fintCanalCopiado, intIndexA).Histerese
            gStrParamAlarm(intIndex, intIndexA).SetPoint = gStrParamAlarm(fintCanalCopiado, intIndexA).SetPoint
					Next 
				Next 
		End Select
	End Sub
	
	''' <summary>
	''' Replacing the typed character with Chr(0) blocks text entry, so the value changes only by
	''' selection; arrow keys do not raise KeyPress and still move the selection.
	''' </summary>
	Private Sub cmbTRFaixa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTRFaixa.KeyPress
		e.KeyChar = Chr(0)
	End Sub
	
	''' <summary>
	''' Saves a retransmission range change only when the user made it. The Focused test skips
	''' changes set by code, and the stored Tipo_Retrans_PV is decoded into the indices it implies
	''' and compared with both combos.
	''' </summary>
	Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged
		Dim intCanal As Integer
		Dim cmbTRFaixaIdx As Integer
		Dim cmbTRRefIdx As Integer
		
		intCanal = tabConfig.SelectedItem.Index
		
		If cmbTRFaixa.Focused Then
			' If the stored value is outside 0 to 3, both expected indices stay at 0.
			If gStrParamCanal(intCanal).Tipo_Retrans_PV = 0 Then
				cmbTRFaixaIdx = 0
				cmbTRRefIdx = 0
			ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 1 Then 
				cmbTRFaixaIdx = 0
				cmbTRRefIdx = 1
			ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 2 Then 
				cmbTRFaixaIdx = 1
				cmbTRRefIdx = 0
			ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 3 Then 
				cmbTRFaixaIdx = 1
				cmbTRRefIdx = 1
			End If
			
			If cmbTRFaixa.SelectedIndex <> cmbTRFaixaIdx Or cmbTRReferencia.SelectedIndex <> cmbTRRefIdx Then
				AtualizaArrayDMSemAlarme()
				
				' The array is updated in any case, but the change is flagged only when a file is
				' opened or saved.
				If Mod_Comm.gobjFileStatus.FileOpened = True Or Mod_Comm.gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
				
			End If
		End If
	End Sub
	
	''' <summary>
	''' Blocks typed characters, as in cmbTRFaixa_KeyPress.
	''' </summary>
	Private Sub cmbAlarme_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme.KeyPress
		e.KeyChar = Chr(0)
	End Sub
	''' <summary>
	''' Saves the alarm condition of the selected channel and alarm only when the selection differs
	''' from what is stored, so setting the stored value again writes nothing.
	''' </summary>
	Private Sub cmbAlarme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme.SelectedIndexChanged
		Dim intCanal As Integer
		Dim intAlarme As Integer
		
		intCanal = tabConfig.SelectedItem.Index
		intAlarme = tabAlarm.SelectedItem.Index
		
		If gStrParamAlarm(intCanal, intAlarme).CondAlarme <> cmbAlarme.SelectedIndex Then
			AtualizaArrayDMSemAlarme()
			
			If Mod_Comm.gobjFileStatus.FileOpened = True Or Mod_Comm.gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
			
		End If
	End Sub
	
	Private Sub cmbCanalInicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCanalInicial.KeyPress
		e.KeyChar = Chr(0)
	End Sub
	Private Sub cmbCanalInicial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCanalInicial.SelectedIndexChanged
		
        ' The stored value is 1-based: Canal_Inicial 3 matches index 2 and triggers no write.
        If cmbCanalInicial.SelectedIndex <> gStrParamCanal(1).Canal_Inicial - 1 Then
            AtualizaArrayDMSemAlarme()
            
            If Mod_Comm.gobjFileStatus.FileOpened = True Or Mod_Comm.gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
            
        End If
	End Sub
	
    Private Sub cmbVarredura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbVarredura.KeyPress
        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Tempo_Varredura is compared 1-based, like Canal_Inicial, and is written back only on a
    ''' difference.
    ''' </summary>
    Private Sub cmbVarredura_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarredura.SelectedIndexChanged

        If cmbVarredura.SelectedIndex <> gStrParamCanal(1).Tempo_Varredura - 1 Then
            AtualizaArrayDMSemAlarme()

            If Mod_Comm.gobjFileStatus.FileOpened = True Or Mod_Comm.gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)

        End If

    End Sub

	Private Sub dgViewSaida_CellContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContextMenuStripChanged
	End Sub
	
	Private Sub dgViewSaida_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValidated
	End Sub
	
	Private Sub dgViewSaida_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgViewSaida.CellValidating
	End Sub
	
	''' <summary>
	''' Each grid row is a channel, with row 0 as channel 1, and columns 1 and 2 hold the text for
	''' alarms 1 and 2. That text becomes 1 or 2 when it matches string 90 or 91 offset by
	''' gintLanguage, and 0 otherwise.
	''' </summary>
	Private Sub dgViewSaida_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged
		Dim Valor As String
		Dim intRet As Integer
		
		' Skips events raised before the grid is created or while it has no rows.
		If dgViewSaida.Created Then
			If dgViewSaida.Rows.Count > 0 Then
				
				'Verifica menor ou maior
				Valor = dgViewSaida.Rows(e.RowIndex).Cells(1).Value
				intRet = 0
				If VB.StrComp(Valor, GetStrings(90 + gintLanguage)) = 0 Then
					intRet = 1 'MENOR
				ElseIf VB.StrComp(Valor, GetStrings(91 + gintLanguage)) = 0 Then
					intRet = 2 'MAIOR
				Else
					intRet = 0
				End If
				' Each alarm is saved and flagged separately, and only when its code actually
				' changes.
				If gStrParamCanal(e.RowIndex + 1).Alarme_1 <> intRet Then
					gStrParamCanal(e.RowIndex + 1).Alarme_1 = intRet
					If Mod_Comm.gobjFileStatus.FileOpened = True Or Mod_Comm.gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
				End If
				
				Valor = dgViewSaida.Rows(e.RowIndex).Cells(2).Value
				intRet = 0
				If VB.StrComp(Valor, GetStrings(90 + gintLanguage)) = 0 Then
					intRet = 1 'MENOR
				ElseIf VB.StrComp(Valor, GetStrings(91 + gintLanguage)) = 0 Then
					intRet = 2 'MAIOR
				Else
					intRet = 0
				End If
				If gStrParamCanal(e.RowIndex + 1).Alarme_2 <> intRet Then
					gStrParamCanal(e.RowIndex + 1).Alarme_2 = intRet
					If Mod_Comm.gobjFileStatus.FileOpened = True Or Mod_Comm.gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
				End If
			End If
		End If
	End Sub
	
	Private Sub dgViewSaida_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgViewSaida.CellValuePushed
	End Sub
	
	Private Sub dgViewSaida_ColumnContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgViewSaida.ColumnContextMenuStripChanged
	End Sub
	
	Private Sub dgViewSaida_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgViewSaida.ColumnHeaderMouseDoubleClick
	End Sub
	
	Private Sub dgViewSaida_RowContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgViewSaida.RowContextMenuStripChanged
	End Sub
	
	Private Sub dgViewSaida_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewSaida.SelectionChanged
	End Sub
	
	''' <summary>
	''' Decodes the stored hysteresis the same way AtualizaControlesCanaisDM displays it and writes
	''' back only on a difference: a stored 65526 reads as -10, so a control already showing -10
	''' triggers nothing.
	''' </summary>
	Private Sub nUpDowHisterese_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowHisterese.ValueChanged
		Dim Canal As Integer
		Dim Alarme As Integer
        Dim lHysteresis As Integer


        Canal = tabConfig.SelectedItem.Index
        Alarme = tabAlarm.SelectedItem.Index

        lHysteresis = 0
        ' Same 16-bit clamp as in AtualizaControlesCanaisDM; it affects only the sign test.
        If gStrParamAlarm(Canal, Alarme).Histerese > UShort.MaxValue Then
            lHysteresis = UShort.MaxValue
        Else
            lHysteresis = (CInt(gStrParamAlarm(Canal, Alarme).Histerese))
        End If

        If (lHysteresis And (2 ^ 15)) Then
            If nUpDowHisterese.Value <> CStr(-(&H10000 - gStrParamAlarm(Canal, Alarme).Histerese)) Then
                AtualizaArrayDMSemAlarme()

                If Mod_Comm.gobjFileStatus.FileOpened = True Or Mod_Comm.gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
            End If
        Else
			If nUpDowHisterese.Value <> CStr(gStrParamAlarm(Canal, Alarme).Histerese) Then
				AtualizaArrayDMSemAlarme()
				If Mod_Comm.gobjFileStatus.FileOpened = True Or Mod_Comm.gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
			End If
		End If
		
	End Sub
#End Region
End Class
