' Keeps the per-channel and per-alarm settings in the shared arrays gStrParamCanal and
' gStrParamAlarm in step with this form's combo boxes, numeric spinners and output grid.
' AtualizaControlesCanaisDM fills the controls from the copy-source channel and alarm
' (fintCanalCopiado, fintAlarmeCopiado), and AtualizaArrayDMSemAlarme writes the controls back
' into the channel and alarm chosen by the tabConfig and tabAlarm tabs. Signed values are stored
' as unsigned 16-bit words and converted in both directions. Change handlers write back only when
' a control's value differs from the array, then call frmMain.Sub_IndicarMudanca if a file is open
' or saved. Retransmission mode, relay mode, start channel and scan time are kept only in element
' 1 of gStrParamCanal.
Partial Friend Class frmConfigWUI211
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Fills every channel and alarm control from the copy-source entries, not from the selected
	''' tab's entries, so after a copy or paste the form shows the source configuration. It also
	''' highlights the current channel tab and puts the equipment name and tab caption in the window
	''' title.
	''' </summary>
	Public Sub AtualizaControlesCanaisDM()
		
		Dim intCanalCopiado As Short, intCdoAtual, intDoAtualLow, intDoAtualHigh As Integer
		Dim intAlarmeCopiado As Short
		Dim intIdEquip As Integer
		Dim strNomeEquip As String = ""
		
		'Variável que verifica em runtime se a configuração do canal selecionado
		'será copiada de outro canal já existente.
		intCanalCopiado = Me.fintCanalCopiado
		'Variável que verifica em runtime se a configuração do alarme selecionado
		'será copiada de outro alarme já existente.
		intAlarmeCopiado = Me.fintAlarmeCopiado
		
		Call Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)
		
		'destaca a aba do canal visualizado e mostra o canal no título
		tabConfig.Tabs.Item(tabConfig.SelectedItem.Index).Highlighted = True
		Me.Text = strNomeEquip & ": " & tabConfig.SelectedItem._ObjectDefault
		
		cmbPontoDecimal.SelectedIndex = gStrParamCanal(intCanalCopiado).PDecimal
		
		intCdoAtual = 0
		
		' Stored words above 65535 are clamped to 65535 before the sign test. A word with bit 15
		' set is shown as a negative number. For example, 65526 is shown as -(65536 - 65526) =
		' -10.
		If gStrParamCanal(intCanalCopiado).Offset > 65535 Then
			intCdoAtual = 65535
		Else
			intCdoAtual = CInt(gStrParamCanal(intCanalCopiado).Offset)
		End If
		' The spinner minimum must be lowered to -200 before Value is assigned. NumericUpDown
		' throws if Value is set below Minimum.
		If gStrParamCanal(intCanalCopiado).TipoSensor = 8 And intIdEquip > 1 Then
											'Se mudar a seleção de Nikel, permitir valores negativos
			nUpDowOffSet.Minimum = -200
		End If
		If (intCdoAtual And 32768) <> 0 Then
			nUpDowOffSet.Value = -1 * (65536 - gStrParamCanal(intCanalCopiado).Offset)
		Else
			nUpDowOffSet.Value = gStrParamCanal(intCanalCopiado).Offset
		End If
		
		intCdoAtual = 0
		
		If gStrParamCanal(intCanalCopiado).IndicMin > 65535 Then
			intCdoAtual = 65535
		Else
			intCdoAtual = CInt(gStrParamCanal(intCanalCopiado).IndicMin)
		End If
		If gStrParamCanal(intCanalCopiado).TipoSensor = 8 And intIdEquip > 1 Then
											'Se mudar a seleção de Nikel, permitir valores negativos
			nUpDowIndMin.Minimum = -200
		End If
		If (intCdoAtual And 32768) <> 0 Then
			nUpDowIndMin.Value = -1 * (65536 - gStrParamCanal(intCanalCopiado).IndicMin)
		Else
			nUpDowIndMin.Value = gStrParamCanal(intCanalCopiado).IndicMin
		End If
		
		intCdoAtual = 0
		
		If gStrParamCanal(intCanalCopiado).IndicMax > 65535 Then
			intCdoAtual = 65535
		Else
			intCdoAtual = CInt(gStrParamCanal(intCanalCopiado).IndicMax)
		End If
		If (intCdoAtual And 32768) <> 0 Then
			nUpDowIndMax.Value = -1 * (65536 - gStrParamCanal(intCanalCopiado).IndicMax)
		Else
			nUpDowIndMax.Value = gStrParamCanal(intCanalCopiado).IndicMax
		End If
		
		' Assigning SelectedIndex raises cmbTipoSensor's SelectedIndexChanged event. The flag is
		' True only while that assignment runs.
		fblnVemClickEvent = True
		cmbTipoSensor.SelectedIndex = gStrParamCanal(intCanalCopiado).TipoSensor
		fblnVemClickEvent = False
		
		' Tipo_Retrans_PV packs two choices: cmbTRFaixa is the high bit and cmbTRReferencia is the
		' low bit. For example, 2 gives Faixa 1 and Referencia 0. A value outside 0 to 3 leaves
		' both combos as they were.
		If gStrParamCanal(intCanalCopiado).Tipo_Retrans_PV = 0 Then
			cmbTRFaixa.SelectedIndex = 0
			cmbTRReferencia.SelectedIndex = 0
		ElseIf gStrParamCanal(intCanalCopiado).Tipo_Retrans_PV = 1 Then 
			cmbTRFaixa.SelectedIndex = 0
			cmbTRReferencia.SelectedIndex = 1
		ElseIf gStrParamCanal(intCanalCopiado).Tipo_Retrans_PV = 2 Then 
			cmbTRFaixa.SelectedIndex = 1
			cmbTRReferencia.SelectedIndex = 0
		ElseIf gStrParamCanal(intCanalCopiado).Tipo_Retrans_PV = 3 Then 
			cmbTRFaixa.SelectedIndex = 1
			cmbTRReferencia.SelectedIndex = 1
		End If
		
		intDoAtualHigh = 0
		If gStrParamCanal(intCanalCopiado).Tipo_Retrans_LHigh > 65535 Then
			intDoAtualHigh = 65535
		Else
			intDoAtualHigh = CInt(gStrParamCanal(intCanalCopiado).Tipo_Retrans_LHigh)
		End If
		If (intDoAtualHigh And &H8000) = &H8000 Then
			nUpDwnLHigh.Value = -1 * (65536 - gStrParamCanal(intCanalCopiado).Tipo_Retrans_LHigh)
		Else
			nUpDwnLHigh.Value = gStrParamCanal(intCanalCopiado).Tipo_Retrans_LHigh
		End If
		
		intDoAtualLow = 0
		If gStrParamCanal(intCanalCopiado).Tipo_Retrans_LLow > 65535 Then
			intDoAtualLow = 65535
		Else
			intDoAtualLow = CInt(gStrParamCanal(intCanalCopiado).Tipo_Retrans_LLow)
		End If
		If gStrParamCanal(intCanalCopiado).TipoSensor = 8 And intIdEquip > 1 Then
													'Se mudar a seleção de Nikel, permitir valores negativos
			nUpDwnLLow.Minimum = -200
		End If
		If (intDoAtualLow And &H8000) = &H8000 Then
			nUpDwnLLow.Value = -1 * (65536 - gStrParamCanal(intCanalCopiado).Tipo_Retrans_LLow)
		Else
			nUpDwnLLow.Value = gStrParamCanal(intCanalCopiado).Tipo_Retrans_LLow
		End If
		
		' These settings come from element 1 whatever channel is shown, so they are shared by all
		' channels.
		cmbRALAutoLocal.SelectedIndex = gStrParamCanal(1).Retrans_AutoOuLocal
		' Modo_Rele packs the two relays: cmdModoRele1 is the low bit and cmdModoRele2 is the high
		' bit. For example, 2 gives relay 1 = 0 and relay 2 = 1.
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
		
		' Canal_Inicial and Tempo_Varredura are stored 1-based, while the combos are 0-based. A
		' stored 1 selects the first item.
		cmbCanalInicial.SelectedIndex = gStrParamCanal(1).Canal_Inicial - 1
		cmbVarredura.SelectedIndex = gStrParamCanal(1).Tempo_Varredura - 1
		
		cmbAlarme.SelectedIndex = gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).CondAlarme
		' Espera is tested on bit 15 directly, with no clamp to 65535 first.
		If (gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).Espera And &H8000) <> 0 Then
			nUpDowTEspera.Value = -1 * (65536 - gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).Espera)
		Else
			nUpDowTEspera.Value = gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).Espera
		End If
		
		Dim intHisterese As Integer
		intHisterese = 0
		If gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).Histerese > 65535 Then
			intHisterese = 65535
		Else
			intHisterese = CInt(gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).Histerese)
		End If
		If (intHisterese And &H8000) <> 0 Then
			nUpDowHisterese.Value = -1 * (65536 - gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).Histerese)
		Else
			nUpDowHisterese.Value = gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).Histerese
		End If
		
		Dim intSetPoint As Integer
		intSetPoint = 0
		If gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).SetPoint > 65535 Then
			intSetPoint = 65535
		Else
			intSetPoint = CInt(gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).SetPoint)
		End If
		If (intSetPoint And &H8000) <> 0 Then
			nUpDowSetPoint.Value = -1 * (65536 - gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).SetPoint)
		Else
			nUpDowSetPoint.Value = gStrParamAlarm(intCanalCopiado, intAlarmeCopiado).SetPoint
		End If
		
	End Sub
	
	''' <summary>
	''' Inverse of AtualizaControlesCanaisDM. It writes the controls into the channel and alarm of
	''' the selected tabs, turning negative spinner values back into 16-bit words. Nothing is
	''' written while gblnIsChanged is True.
	''' </summary>
	Private Sub AtualizaArrayDMSemAlarme()
		
		Dim intCanal, intAlarme As Short
		If gblnIsChanged Then Exit Sub
									'Atualiza o indice do canal atual
		intCanal = tabConfig.SelectedItem.Index
									'Atualiza o indice do Alarme atual
		intAlarme = tabAlarm.SelectedItem.Index
		
		' An empty combo (-1) gets a default, which is stored and also selected. Selecting it
		' raises the combo's SelectedIndexChanged event again.
		If cmbTipoSensor.SelectedIndex = -1 Then
			gStrParamCanal(intCanal).TipoSensor = 15
			cmbTipoSensor.SelectedIndex = 15
		Else
			gStrParamCanal(intCanal).TipoSensor = cmbTipoSensor.SelectedIndex
		End If
		
		' Negative values are stored as 16-bit two's complement. For example, -10 becomes 65536 -
		' 10 = 65526, which AtualizaControlesCanaisDM shows as -10 again.
		If nUpDowOffSet.Value < 0 Then
			gStrParamCanal(intCanal).Offset = 65536 - (nUpDowOffSet.Value * -1)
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
			gStrParamCanal(intCanal).IndicMin = 65536 - (nUpDowIndMin.Value * -1)
		Else
			gStrParamCanal(intCanal).IndicMin = nUpDowIndMin.Value
		End If
		
		If nUpDowIndMax.Value < 0 Then
			gStrParamCanal(intCanal).IndicMax = 65536 - (nUpDowIndMax.Value * -1)
		Else
			gStrParamCanal(intCanal).IndicMax = nUpDowIndMax.Value
		End If
		
		' Encodes the two retransmission combos with the same bit layout that
		' AtualizaControlesCanaisDM decodes. If either combo is -1, Tipo_Retrans_PV keeps its old
		' value.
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
			gStrParamCanal(intCanal).Tipo_Retrans_LHigh = 65536 - (nUpDwnLHigh.Value * -1)
		Else
			gStrParamCanal(intCanal).Tipo_Retrans_LHigh = nUpDwnLHigh.Value
		End If
		
		' First pass: an unselected relay 1 is forced to 0. Otherwise both indexes are encoded as
		' relay1 + 2 × relay2.
		If cmdModoRele1.SelectedIndex = -1 Then
			gStrParamCanal(1).Modo_Rele = 0
			cmdModoRele1.SelectedIndex = 0
		ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 0 Then 
			gStrParamCanal(1).Modo_Rele = 0
		ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 1 Then 
			gStrParamCanal(1).Modo_Rele = 1
		ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 0 Then 
			gStrParamCanal(1).Modo_Rele = 2
		ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 1 Then 
			gStrParamCanal(1).Modo_Rele = 3
		End If
		
		' Second pass: an unselected relay 2 is forced to 0, and Modo_Rele becomes just relay 1's
		' index. For example, relay 1 = 1 gives 1. When both relays are selected, this pass writes
		' the same value as the first one.
		If cmdModoRele2.SelectedIndex = -1 Then
			gStrParamCanal(1).Modo_Rele = cmdModoRele1.SelectedIndex
			cmdModoRele2.SelectedIndex = 0
		ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 0 Then 
			gStrParamCanal(1).Modo_Rele = 0
		ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 1 Then 
			gStrParamCanal(1).Modo_Rele = 1
		ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 0 Then 
			gStrParamCanal(1).Modo_Rele = 2
		ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 1 Then 
			gStrParamCanal(1).Modo_Rele = 3
		End If
		
		If nUpDwnLLow.Value < 0 Then
			gStrParamCanal(intCanal).Tipo_Retrans_LLow = 65536 - (nUpDwnLLow.Value * -1)
		Else
			gStrParamCanal(intCanal).Tipo_Retrans_LLow = nUpDwnLLow.Value
		End If
		
		If cmbRALAutoLocal.SelectedIndex = -1 Then
			gStrParamCanal(1).Retrans_AutoOuLocal = 1
			cmbRALAutoLocal.SelectedIndex = 1
		Else
			gStrParamCanal(1).Retrans_AutoOuLocal = cmbRALAutoLocal.SelectedIndex
		End If
		
		' Combo index 0 is stored as 1. This keeps the 1-based storage that
		' AtualizaControlesCanaisDM subtracts 1 from.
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
		
		' Alarm fields go to the alarm of the selected tabAlarm tab within the selected channel.
		If cmbAlarme.SelectedIndex = -1 Then
			gStrParamAlarm(intCanal, intAlarme).CondAlarme = 3
			cmbAlarme.SelectedIndex = 3
		Else
			gStrParamAlarm(intCanal, intAlarme).CondAlarme = cmbAlarme.SelectedIndex
		End If
		
		If nUpDowTEspera.Value < 0 Then
			gStrParamAlarm(intCanal, intAlarme).Espera = 65536 - (nUpDowTEspera.Value * -1)
		Else
			gStrParamAlarm(intCanal, intAlarme).Espera = nUpDowTEspera.Value
		End If
		
		If nUpDowHisterese.Value < 0 Then
			gStrParamAlarm(intCanal, intAlarme).Histerese = 65536 - (nUpDowHisterese.Value * -1)
		Else
			gStrParamAlarm(intCanal, intAlarme).Histerese = nUpDowHisterese.Value
		End If
		
		If nUpDowSetPoint.Value < 0 Then
			gStrParamAlarm(intCanal, intAlarme).SetPoint = 65536 - (nUpDowSetPoint.Value * -1)
		Else
			gStrParamAlarm(intCanal, intAlarme).SetPoint = nUpDowSetPoint.Value
		End If
		
	End Sub
	
	''' <summary>
	''' Pastes the source channel into all channels, then refreshes the controls from the copy
	''' source.
	''' </summary>
	Private Sub ColarTodosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColarTodosToolStripMenuItem.Click
		ColarTodosCanaisDM()
		AtualizaControlesCanaisDM()
	End Sub
	
	''' <summary>
	''' Copies the source channel's fields and both of its alarms into every channel the equipment
	''' has: channels 1 to 10 for equipment IDs 1 and 6, and 1 to 16 for ID 5. Any other ID copies
	''' nothing. The source channel is inside the range and gets its own values back.
	''' </summary>
	Private Sub ColarTodosCanaisDM()
		
		Dim intCanalCopiado, intCanalCanaisAcopiar As Integer
		Dim intAlarmeCanaisAcopiar As Integer
		Dim intAlarmeCopiado As Short
		Dim intIdEquip As Integer
		Dim strNomeEquip As String
		
		intCanalCopiado = Me.fintCanalCopiado
		intAlarmeCopiado = Me.fintAlarmeCopiado
		
		intIdEquip = 0
		strNomeEquip = ""
		Call Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)
		
		Select Case intIdEquip
			Case 1, 6
				For intCanalCanaisAcopiar = 1 To 10
					gStrParamCanal(intCanalCanaisAcopiar).PDecimal = gStrParamCanal(intCanalCopiado).PDecimal
					gStrParamCanal(intCanalCanaisAcopiar).Offset = gStrParamCanal(intCanalCopiado).Offset
					gStrParamCanal(intCanalCanaisAcopiar).IndicMin = gStrParamCanal(intCanalCopiado).IndicMin
					gStrParamCanal(intCanalCanaisAcopiar).IndicMax = gStrParamCanal(intCanalCopiado).IndicMax
					gStrParamCanal(intCanalCanaisAcopiar).TipoSensor = gStrParamCanal(intCanalCopiado).TipoSensor
					gStrParamCanal(intCanalCanaisAcopiar).Tipo_Retrans_PV = gStrParamCanal(intCanalCopiado).Tipo_Retrans_PV
					gStrParamCanal(intCanalCanaisAcopiar).Tipo_Retrans_LHigh = gStrParamCanal(intCanalCopiado).Tipo_Retrans_LHigh
					gStrParamCanal(intCanalCanaisAcopiar).Tipo_Retrans_LLow = gStrParamCanal(intCanalCopiado).Tipo_Retrans_LLow
					
					' Alarm n of the source goes to alarm n of each target. For this loop
					' intAlarmeCopiado is not used.
					For intAlarmeCanaisAcopiar = 1 To 2
						gStrParamAlarm(intCanalCanaisAcopiar, intAlarmeCanaisAcopiar).CondAlarme = gStrParamAlarm(intCanalCopiado, intAlarmeCanaisAcopiar).CondAlarme
						gStrParamAlarm(intCanalCanaisAcopiar, intAlarmeCanaisAcopiar).Espera = gStrParamAlarm(intCanalCopiado, intAlarmeCanaisAcopiar).Espera
						gStrParamAlarm(intCanalCanaisAcopiar, intAlarmeCanaisAcopiar).Histerese = gStrParamAlarm(intCanalCopiado, intAlarmeCanaisAcopiar).Histerese
						gStrParamAlarm(intCanalCanaisAcopiar, intAlarmeCanaisAcopiar).SetPoint = gStrParamAlarm(intCanalCopiado, intAlarmeCanaisAcopiar).SetPoint
					Next intAlarmeCanaisAcopiar
				Next intCanalCanaisAcopiar
				
			Case 5
				For intCanalCanaisAcopiar = 1 To 16
					gStrParamCanal(intCanalCanaisAcopiar).PDecimal = gStrParamCanal(intCanalCopiado).PDecimal
					gStrParamCanal(intCanalCanaisAcopiar).Offset = gStrParamCanal(intCanalCopiado).Offset
					gStrParamCanal(intCanalCanaisAcopiar).IndicMin = gStrParamCanal(intCanalCopiado).IndicMin
					gStrParamCanal(intCanalCanaisAcopiar).IndicMax = gStrParamCanal(intCanalCopiado).IndicMax
					gStrParamCanal(intCanalCanaisAcopiar).TipoSensor = gStrParamCanal(intCanalCopiado).TipoSensor
					gStrParamCanal(intCanalCanaisAcopiar).Tipo_Retrans_PV = gStrParamCanal(intCanalCopiado).Tipo_Retrans_PV
					gStrParamCanal(intCanalCanaisAcopiar).Tipo_Retrans_LHigh = gStrParamCanal(intCanalCopiado).Tipo_Retrans_LHigh
					gStrParamCanal(intCanalCanaisAcopiar).Tipo_Retrans_LLow = gStrParamCanal(intCanalCopiado).Tipo_Retrans_LLow
					
					For intAlarmeCanaisAcopiar = 1 To 2
						gStrParamAlarm(intCanalCanaisAcopiar, intAlarmeCanaisAcopiar).CondAlarme = gStrParamAlarm(intCanalCopiado, intAlarmeCanaisAcopiar).CondAlarme
						gStrParamAlarm(intCanalCanaisAcopiar, intAlarmeCanaisAcopiar).Espera = gStrParamAlarm(intCanalCopiado, intAlarmeCanaisAcopiar).Espera
						gStrParamAlarm(intCanalCanaisAcopiar, intAlarmeCanaisAcopiar).Histerese = gStrParamAlarm(intCanalCopiado, intAlarmeCanaisAcopiar).Histerese
						gStrParamAlarm(intCanalCanaisAcopiar, intAlarmeCanaisAcopiar).SetPoint = gStrParamAlarm(intCanalCopiado, intAlarmeCanaisAcopiar).SetPoint
					Next intAlarmeCanaisAcopiar
				Next intCanalCanaisAcopiar
		End Select
		
	End Sub
	
	''' <summary>
	''' Replaces any typed character with a null char, so typing cannot change the selection. The
	''' same handler pattern is used for the other combos below.
	''' </summary>
	Private Sub cmbTRFaixa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTRFaixa.KeyPress
		e.KeyChar = vbNullChar
	End Sub
	
	
	Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged
		Dim intFaixa, intReferencia, intTabIndex As Integer
		
		intTabIndex = tabConfig.SelectedItem.Index
		
		' Only user changes count. Selections made in code, such as in AtualizaControlesCanaisDM
		' while the combo is not focused, are ignored.
		If cmbTRFaixa.Focused = False Then Exit Sub
		
		' Decodes the stored value into the expected combo indexes. If the stored value is outside
		' 0 to 3, both stay 0.
		If gStrParamCanal(intTabIndex).Tipo_Retrans_PV = 0 Then
			intFaixa = 0
			intReferencia = 0
		ElseIf gStrParamCanal(intTabIndex).Tipo_Retrans_PV = 1 Then 
			intFaixa = 0
			intReferencia = 1
		ElseIf gStrParamCanal(intTabIndex).Tipo_Retrans_PV = 2 Then 
			intFaixa = 1
			intReferencia = 0
		ElseIf gStrParamCanal(intTabIndex).Tipo_Retrans_PV = 3 Then 
			intFaixa = 1
			intReferencia = 1
		End If
		
		' If the combos already match the stored value, nothing is written and no change is
		' flagged.
		If cmbTRFaixa.SelectedIndex = intFaixa And cmbTRReferencia.SelectedIndex = intReferencia Then Exit Sub
		AtualizaArrayDMSemAlarme()
		' A change is flagged only when a file has been opened or saved.
		If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then Call frmMain.Sub_IndicarMudanca(True)
		
	End Sub
	
	
	Private Sub cmbAlarme_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme.KeyPress
		e.KeyChar = vbNullChar
	End Sub
	
	
	Private Sub cmbAlarme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme.SelectedIndexChanged
		Dim intCanal, intAlarme As Integer
		
		intCanal = tabConfig.SelectedItem.Index
		intAlarme = tabAlarm.SelectedItem.Index
		
		' Compares against the alarm of the selected tabs, the same entry AtualizaArrayDMSemAlarme
		' writes to.
		If gStrParamAlarm(intCanal, intAlarme).CondAlarme = cmbAlarme.SelectedIndex Then Exit Sub
		AtualizaArrayDMSemAlarme()
		If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then Call frmMain.Sub_IndicarMudanca(True)
	End Sub

	Private Sub cmbCanalInicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCanalInicial.KeyPress
		e.KeyChar = vbNullChar
	End Sub
	Private Sub cmbCanalInicial_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCanalInicial.SelectedIndexChanged
		' Adds 1 to the combo index before comparing, because Canal_Inicial is stored 1-based.
		If cmbCanalInicial.SelectedIndex = gStrParamCanal(1).Canal_Inicial - 1 Then Exit Sub
		AtualizaArrayDMSemAlarme()
		If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then Call frmMain.Sub_IndicarMudanca(True)
	End Sub

	Private Sub cmbVarredura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbVarredura.KeyPress
		e.KeyChar = vbNullChar
	End Sub
	Private Sub cmbVarredura_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVarredura.SelectedIndexChanged
		If cmbVarredura.SelectedIndex = gStrParamCanal(1).Tempo_Varredura - 1 Then Exit Sub
		AtualizaArrayDMSemAlarme()
		If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then Call frmMain.Sub_IndicarMudanca(True)
	End Sub

	''' <summary>
	''' Empty grid handlers like this one leave the parameter arrays untouched.
	''' </summary>
	Private Sub dgViewSaida_CellContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContextMenuStripChanged

	End Sub

	Private Sub dgViewSaida_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValidated

	End Sub

	Private Sub dgViewSaida_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgViewSaida.CellValidating

	End Sub

	''' <summary>
	''' Grid row r holds channel r + 1. Column 1 sets Alarme_1 and column 2 sets Alarme_2. Both
	''' columns of the row are re-read whichever cell changed.
	''' </summary>
	Private Sub dgViewSaida_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged
		Dim strAlarme As String
		Dim intAlarme As Integer
		' Skips events raised while the grid is still being created or has no rows.
		If dgViewSaida.Created = True AndAlso dgViewSaida.Rows.Count > 0 Then
			'Verifica se é coluna de alarme 1
			strAlarme = dgViewSaida.Rows(e.RowIndex).Cells(1).Value
			intAlarme = 0
			' The text is compared, ignoring case, with the localized strings at 90 and 91 plus
			' gintLanguage. The first maps to 1, the second to 2, and anything else, including
			' empty text, maps to 0.
			If StrComp(strAlarme, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
				intAlarme = 1
			ElseIf StrComp(strAlarme, GetStrings(91 + gintLanguage), vbTextCompare) = 0 Then
				intAlarme = 2
			Else
				intAlarme = 0
			End If
			' Writes and flags a change only when the value actually differs, so reloading the
			' grid with the same values does not mark the file as changed.
			If gStrParamCanal(e.RowIndex + 1).Alarme_1 <> intAlarme Then
				gStrParamCanal(e.RowIndex + 1).Alarme_1 = intAlarme
				If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then Call frmMain.Sub_IndicarMudanca(True)
			End If
			'Verifica se é coluna de alarme 2
			strAlarme = dgViewSaida.Rows(e.RowIndex).Cells(2).Value
			intAlarme = 0
			If StrComp(strAlarme, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
				intAlarme = 1
			ElseIf StrComp(strAlarme, GetStrings(91 + gintLanguage), vbTextCompare) = 0 Then
				intAlarme = 2
			Else
				intAlarme = 0
			End If
			If gStrParamCanal(e.RowIndex + 1).Alarme_2 <> intAlarme Then
				gStrParamCanal(e.RowIndex + 1).Alarme_2 = intAlarme
				If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then Call frmMain.Sub_IndicarMudanca(True)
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

	''' <summary>
	''' Selection changes in the grid do not affect the stored alarms. Only edits handled by
	''' CellValueChanged do.
	''' </summary>
	Private Sub dgViewSaida_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewSaida.SelectionChanged

	End Sub

End Class
