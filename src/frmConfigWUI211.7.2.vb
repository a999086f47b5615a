' Event handlers for a channel configuration form that adjust the numeric inputs and combo boxes
' of the channel selected in tabConfig, then compare each edit with the matching field of the
' shared gStrParamCanal array. The array is indexed by the tab's selected index. When a control
' differs from the stored value, the handler calls AtualizaArrayDMSemAlarme. If gobjFileStatus
' shows a file opened or saved, it also asks frmMain to flag unsaved changes. Raw stored values
' are 16-bit words, so most handlers rebuild the signed value before comparing. A right-click menu
' records the channel copied in fintCanalCopiado and fintAlarmeCopiado, which later paste clicks
' use.
Partial Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the range, step and precision of the seven numeric inputs so that they show the
    ''' number of decimal places chosen in the combo (index 0 to 3). Every input is zeroed, so
    ''' earlier values are dropped rather than rescaled. An index outside 0 to 3 leaves the inputs
    ''' unchanged but still goes on to the comparison with PDecimal.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim intCanaldaTela As Short
        Dim intAlarmeTela As Short
        Dim intNumEqui As Integer
        Dim strNomeEqui As String = ""
        ' Fills intNumEqui by reference. Together with the channel's TipoSensor, it decides
        ' whether the lower bound of -200 replaces the usual one in case 1.
        Call Sub_GetIDandNomeEqui(intNumEqui, strNomeEqui)
        intCanaldaTela = tabConfig.SelectedItem.Index
        intAlarmeTela = tabAlarm.SelectedItem.Index

        ' Each Value assignment that changes a number raises that control's ValueChanged handler
        ' further down, so those handlers may already run their own change checks while this
        ' Select is in progress.
        Select Case cmbPontoDecimal.SelectedIndex
            Case 0
                ' Value is set to 0 before the bounds change, and 0 lies inside every range used
                ' here, so the control never holds a value outside its new limits.
                nUpDowOffSet.Value = 0
                ' Integer mode: the range is -999 to 9999 with a step of 1.
                nUpDowOffSet.Maximum = 9999
                nUpDowOffSet.Minimum = -999
                nUpDowOffSet.Increment = 1
                nUpDowOffSet.DecimalPlaces = 0

                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = 9999
                nUpDowIndMax.Minimum = -999
                nUpDowIndMax.Increment = 1
                nUpDowIndMax.DecimalPlaces = 0

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = 9999
                nUpDowIndMin.Minimum = -999
                nUpDowIndMin.Minimum = -999
                nUpDowIndMin.Increment = 1
                nUpDowIndMin.DecimalPlaces = 0

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = 9999
                nUpDwnLHigh.Minimum = -999
                nUpDwnLHigh.Increment = 1
                nUpDwnLHigh.DecimalPlaces = 0

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = 9999
                nUpDwnLLow.Minimum = -999
                nUpDwnLLow.Increment = 1
                nUpDwnLLow.DecimalPlaces = 0

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = 9999
                nUpDowHisterese.Minimum = -999
                nUpDowHisterese.Increment = 1
                nUpDowHisterese.DecimalPlaces = 0

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = 9999
                nUpDowSetPoint.Minimum = -999
                nUpDowSetPoint.Increment = 1
                nUpDowSetPoint.DecimalPlaces = 0
            ' One decimal place. New Decimal(lo, mid, hi, negative, scale) divides the integer by
            ' 10^scale, so 9999 with scale 1 gives a maximum of 999.9, 999 with the sign set gives
            ' a minimum of -99.9, and 1 gives a step of 0.1.
            Case 1
                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = New [Decimal](9999, 0, 0, False, 1)
                ' For TipoSensor 8 when intNumEqui is above 1, the offset, indicator minimum and
                ' low-limit inputs get a minimum of -200 instead of -99.9. This override exists
                ' only in the one-decimal case.
                If gStrParamCanal(intCanaldaTela).TipoSensor = 8 And intNumEqui > 1 Then
                    nUpDowOffSet.Minimum = New [Decimal](-200)
                Else
                    nUpDowOffSet.Minimum = New [Decimal](999, 0, 0, True, 1)
                End If
                nUpDowOffSet.Increment = New [Decimal](1, 0, 0, False, 1)
                nUpDowOffSet.DecimalPlaces = 1

                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = New [Decimal](9999, 0, 0, False, 1)
                nUpDowIndMax.Minimum = New [Decimal](999, 0, 0, True, 1)
                nUpDowIndMax.Increment = New [Decimal](1, 0, 0, False, 1)
                nUpDowIndMax.DecimalPlaces = 1

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = New [Decimal](9999, 0, 0, False, 1)
                If gStrParamCanal(intCanaldaTela).TipoSensor = 8 And intNumEqui > 1 Then
                    nUpDowIndMin.Minimum = New [Decimal](-200)
                Else
                    nUpDowIndMin.Minimum = New [Decimal](999, 0, 0, True, 1)
                End If

                nUpDowIndMin.Increment = New [Decimal](1, 0, 0, False, 1)
                nUpDowIndMin.DecimalPlaces = 1

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = New [Decimal](9999, 0, 0, False, 1)
                nUpDwnLHigh.Minimum = New [Decimal](999, 0, 0, True, 1)
                nUpDwnLHigh.Increment = New [Decimal](1, 0, 0, False, 1)
                nUpDwnLHigh.DecimalPlaces = 1

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = New [Decimal](9999, 0, 0, False, 1)
                If gStrParamCanal(intCanaldaTela).TipoSensor = 8 And intNumEqui > 1 Then
                    nUpDwnLLow.Minimum = New [Decimal](-200)
                Else
                    nUpDwnLLow.Minimum = New [Decimal](999, 0, 0, True, 1)
                End If

                nUpDwnLLow.Increment = New [Decimal](1, 0, 0, False, 1)
                nUpDwnLLow.DecimalPlaces = 1

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = New [Decimal](9999, 0, 0, False, 1)
                nUpDowHisterese.Minimum = New [Decimal](999, 0, 0, True, 1)
                nUpDowHisterese.Increment = New [Decimal](1, 0, 0, False, 1)
                nUpDowHisterese.DecimalPlaces = 1

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = New [Decimal](9999, 0, 0, False, 1)
                nUpDowSetPoint.Minimum = New [Decimal](999, 0, 0, True, 1)
                nUpDowSetPoint.Increment = New [Decimal](1, 0, 0, False, 1)
                nUpDowSetPoint.DecimalPlaces = 1
            ' Two decimal places: the range is -9.99 to 99.99 with a step of 0.01.
            Case 2
                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = New [Decimal](9999, 0, 0, False, 2)
                nUpDowOffSet.Minimum = New [Decimal](999, 0, 0, True, 2)
                nUpDowOffSet.Increment = New [Decimal](1, 0, 0, False, 2)
                nUpDowOffSet.DecimalPlaces = 2

                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = New [Decimal](9999, 0, 0, False, 2)
                nUpDowIndMax.Minimum = New [Decimal](999, 0, 0, True, 2)
                nUpDowIndMax.Increment = New [Decimal](1, 0, 0, False, 2)
                nUpDowIndMax.DecimalPlaces = 2

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = New [Decimal](9999, 0, 0, False, 2)
                nUpDowIndMin.Minimum = New [Decimal](999, 0, 0, True, 2)
                nUpDowIndMin.Increment = New [Decimal](1, 0, 0, False, 2)
                nUpDowIndMin.DecimalPlaces = 2

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = New [Decimal](9999, 0, 0, False, 2)
                nUpDwnLHigh.Minimum = New [Decimal](999, 0, 0, True, 2)
                nUpDwnLHigh.Increment = New [Decimal](1, 0, 0, False, 2)
                nUpDwnLHigh.DecimalPlaces = 2

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = New [Decimal](9999, 0, 0, False, 2)
                nUpDwnLLow.Minimum = New [Decimal](999, 0, 0, True, 2)
                nUpDwnLLow.Increment = New [Decimal](1, 0, 0, False, 2)
                nUpDwnLLow.DecimalPlaces = 2

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = New [Decimal](9999, 0, 0, False, 2)
                nUpDowHisterese.Minimum = New [Decimal](999, 0, 0, True, 2)
                nUpDowHisterese.Increment = New [Decimal](1, 0, 0, False, 2)
                nUpDowHisterese.DecimalPlaces = 2

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = New [Decimal](9999, 0, 0, False, 2)
                nUpDowSetPoint.Minimum = New [Decimal](999, 0, 0, True, 2)
                nUpDowSetPoint.Increment = New [Decimal](1, 0, 0, False, 2)
                nUpDowSetPoint.DecimalPlaces = 2

            ' Three decimal places: the range is -0.999 to 9.999 with a step of 0.001.
            Case 3
                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = New [Decimal](9999, 0, 0, False, 3)
                nUpDowOffSet.Minimum = New [Decimal](999, 0, 0, True, 3)
                nUpDowOffSet.Increment = New [Decimal](1, 0, 0, False, 3)
                nUpDowOffSet.DecimalPlaces = 3

                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = New [Decimal](9999, 0, 0, False, 3)
                nUpDowIndMax.Minimum = New [Decimal](999, 0, 0, True, 3)
                nUpDowIndMax.Increment = New [Decimal](1, 0, 0, False, 3)
                nUpDowIndMax.DecimalPlaces = 3

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = New [Decimal](9999, 0, 0, False, 3)
                nUpDowIndMin.Minimum = New [Decimal](999, 0, 0, True, 3)
                nUpDowIndMin.Increment = New [Decimal](1, 0, 0, False, 3)
                nUpDowIndMin.DecimalPlaces = 3

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = New [Decimal](9999, 0, 0, False, 3)
                nUpDwnLHigh.Minimum = New [Decimal](999, 0, 0, True, 3)
                nUpDwnLHigh.Increment = New [Decimal](1, 0, 0, False, 3)
                nUpDwnLHigh.DecimalPlaces = 3

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = New [Decimal](9999, 0, 0, False, 3)
                nUpDwnLLow.Minimum = New [Decimal](999, 0, 0, True, 3)
                nUpDwnLLow.Increment = New [Decimal](1, 0, 0, False, 3)
                nUpDwnLLow.DecimalPlaces = 3

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = New [Decimal](9999, 0, 0, False, 3)
                nUpDowHisterese.Minimum = New [Decimal](999, 0, 0, True, 3)
                nUpDowHisterese.Increment = New [Decimal](1, 0, 0, False, 3)
                nUpDowHisterese.DecimalPlaces = 3

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = New [Decimal](9999, 0, 0, False, 3)
                nUpDowSetPoint.Minimum = New [Decimal](999, 0, 0, True, 3)
                nUpDowSetPoint.Increment = New [Decimal](1, 0, 0, False, 3)
                nUpDowSetPoint.DecimalPlaces = 3

        End Select
        ' Only a selection that differs from the channel's stored PDecimal refreshes the array and
        ' flags a change, so picking the stored precision again does neither.
        If cmbPontoDecimal.SelectedIndex <> gStrParamCanal(intCanaldaTela).PDecimal Then
            Call AtualizaArrayDMSemAlarme()
            ' The change indicator is raised only when a file is open or has been saved. Otherwise
            ' the refresh still happens but nothing is flagged.
            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                'Efetuando controle das alteraçoes
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Replacing the typed character with ChrW(0) discards every keystroke, so the value can change
    ''' only by picking from the list.
    ''' </summary>
    Private Sub cmbTRReferencia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTRReferencia.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

    ''' <summary>
    ''' Enables the setpoint limit inputs only when index 1 is selected. Then, for user changes
    ''' only, it compares the selection with the pair decoded from Tipo_Retrans_PV.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged
        'SE CAIXA COMBO TRANSMISSOR DO SETPOINT HABILITADO, A SEGUINTE
        'ROTINA OBRIGA O USUARIO A INSERIR O VALOR MINIMO E MÁXIMO DO SETPOINT
        If cmbTRReferencia.SelectedIndex = 1 Then
            ' This enabling runs before the focus check below, so it also follows selections made
            ' in code.
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If

        '.Tipo_Retrans_PV:
        '   0: Valor Minimo Indicaçao - Valor Minimo Faixa TR.
        '   1: Valor Minimo Indicação - Valor Maximo Faixa TR.
        '   2: Valor Maximo Indicação - Valor Minimo Faixa TR.
        '   3: Valor Maximo Indicação - Valor Maximo Faixa TR.

        'POSSIVEIS COMBINACOES PARA ESTA OPCAO:
        'GDT           COMBO TRANSMISSOR
        '0: MIN-MIN    0: INDIC MIN  -  FAIXA MIN
        '1: MIN-MAX    0: INDIC MIN  -  FAIXA MAX
        '2: MAX-MIN    1: INDIC MAX  -  FAIXA MIN
        '3: MAX-MAX    1: INDIC MAX  -  FAIXA MAX

        Dim intIndMinMax As Integer
        Dim intTRMinMax As Integer
        Dim intCanal As Integer
        intIndMinMax = 0
        intTRMinMax = 0
        ' The tab's selected index is used directly as the index into gStrParamCanal.
        intCanal = tabConfig.SelectedItem.Index


        ' VERIFICA SE O EVENTO SELECTEDINDEXCHANGED FOI DISPARADO 
        ' PELO USUARIO
        If Not cmbTRReferencia.Focused Then Exit Sub
        'OS SIGNALS INDICAM QUAL SERA O REGISTRADOR QUE SERA ALTERADO
        'NA ROTINA DE ATUALIZACAO DA MEMORIA
        '.Tipo_Retrans_PV (banco do Windconfig) ou PV_FAIXA (banco do WIP)

        'ESTAS CONDICOES INDICAM QUE SAO ESTADOS PRE-ALTERADOS
        If gStrParamCanal(intCanal).Tipo_Retrans_PV = 0 Then
            ' Decodes Tipo_Retrans_PV into an indicator bit and a TR bit. For example, a stored 2
            ' gives intIndMinMax = 1 and intTRMinMax = 0. Any value outside 0 to 3 leaves both at
            ' 0.
            intIndMinMax = 0 : intTRMinMax = 0
        ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 1 Then
            intIndMinMax = 0 : intTRMinMax = 1
        ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 2 Then
            intIndMinMax = 1 : intTRMinMax = 0
        ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 3 Then
            intIndMinMax = 1 : intTRMinMax = 1
        End If

        ' IF PARA USAR ESTADOS PRE-ALTERADOS BASEADOS NO WINDCONFIG
        ' PARA USAR ESTADOS PRE-ALTERADOS BASEADOS NO WIP, MUDAR 
        ' CONDICOES PARA PV_FAIXA
        If cmbTRFaixa.SelectedIndex <> intIndMinMax Or cmbTRReferencia.SelectedIndex <> intTRMinMax Then
            gStrParamCanal(intCanal).Tipo_Retrans_PV = 0
            Call AtualizaArrayDMSemAlarme()
            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                'Efetuando controle das alteraçoes
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If


    End Sub


    ''' <summary>
    ''' Key filter with no Handles clause. It lets through backspace (code 8) and the digits 0 to 9
    ''' (codes 48 to 57). Every other key is nulled and a beep sounds.
    ''' </summary>
    Private Sub txtTRHigh_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)


        Dim c As Short

        c = Asc(e.KeyChar)

        If c = 8 Then Exit Sub
        If c > 47 And c < 58 Then Exit Sub

        e.KeyChar = Chr(0)
        Beep()

    End Sub


    Private Sub txtTRHigh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Same filter as the high field, but it also accepts the minus sign (code 45), so negative low
    ''' values can be typed.
    ''' </summary>
    Private Sub txtTRLow_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim c As Short

        c = Asc(e.KeyChar)

        If c = 8 Then Exit Sub
        If c > 47 And c < 58 Then Exit Sub
        If c = 45 Then Exit Sub

        e.KeyChar = Chr(0)
        Beep()
    End Sub
    Private Sub txtTRLow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Checks whether the indicator maximum differs from the channel's stored IndicMax. Nothing is
    ''' checked while fblnVemClickEvent is set.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        Dim intCanal As Integer
        intCanal = tabConfig.SelectedItem.Index

        Dim intIndicMax As Integer
        intIndicMax = 0

        If Not fblnVemClickEvent Then
            ' Clamping to 65535 keeps CInt within a 16-bit word before the sign bit is tested.
            If gStrParamCanal(intCanal).IndicMax > 65535 Then
                intIndicMax = 65535
            Else
                intIndicMax = CInt(gStrParamCanal(intCanal).IndicMax)
            End If
            ' Bit 32768 marks a negative number held as a 16-bit two's complement word. For
            ' example, a stored 65436 gives -(65536 - 65436) = -100, which is the value the
            ' control must show to count as unchanged.
            If (intIndicMax And 32768) <> 0 Then 'se negativo transformar para negativo

                If nUpDowIndMax.Value <> -1 * (65536 - gStrParamCanal(intCanal).IndicMax) Then
                    Call AtualizaArrayDMSemAlarme()
                    If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                        'Efetuando controle das alteraçoes
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                ' With the sign bit clear, the stored number is compared as is, so a stored 500
                ' matches a control value of 500.
                If nUpDowIndMax.Value <> gStrParamCanal(intCanal).IndicMax Then
                    Call AtualizaArrayDMSemAlarme()
                    If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                        'Efetuando controle das alteraçoes
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check as for the maximum, applied to IndicMin, with the extra bound handling for
    ''' TipoSensor 8.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        Dim intCanal As Integer
        intCanal = tabConfig.SelectedItem.Index

        Dim lVar2 As Integer

        lVar2 = 0

        Dim intNumEqui As Integer
        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intNumEqui, strNomeEqui)

        If Not fblnVemClickEvent Then
            If gStrParamCanal(intCanal).IndicMin > 65535 Then
                lVar2 = 65535
            Else
                lVar2 = CInt(gStrParamCanal(intCanal).IndicMin)
            End If

            ' This lowers the minimum to -200 for TipoSensor 8 on equipment numbers above 1 on
            ' every change, so the wider range returns even after the decimal combo has reset it.
            If gStrParamCanal(intCanal).TipoSensor = 8 And intNumEqui > 1 Then
                nUpDowIndMin.Minimum = New [Decimal](-200)
            End If

            If (lVar2 And 32768) <> 0 Then 'se negativo transformar para negativo
                ' Same two's complement decoding as for the maximum: a stored 65336 must match a
                ' control value of -200.
                If nUpDowIndMin.Value <> -1 * (65536 - gStrParamCanal(intCanal).IndicMin) Then
                    Call AtualizaArrayDMSemAlarme()
                    If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                        'Efetuando controle das alteraçoes
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                If nUpDowIndMin.Value <> gStrParamCanal(intCanal).IndicMin Then
                    Call AtualizaArrayDMSemAlarme()
                    If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                        'Efetuando controle das alteraçoes
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the setpoint high limit between the indicator minimum and maximum, then checks it
    ''' against the stored Tipo_Retrans_LHigh.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh.ValueChanged

        Dim Variavel As Single
        ' The value is captured before any reset below, so the range test uses what the user
        ' entered.
        Variavel = nUpDwnLHigh.Value
        Dim intCanal As Integer
        Dim VarIndMin, VarIndMax As Single
        Dim lintTipo_Retrans_LHigh As Integer
        VarIndMin = nUpDowIndMin.Value
        VarIndMax = nUpDowIndMax.Value
        Err.Clear()

        Try


            ' This exit sits inside Try, so the suppression flag also skips the range message.
            If fblnVemClickEvent = True Then Exit Sub
            'TESTA SE VALOR ENTRE AS INDICAÇÕES DO TRANSMISSOR
            If Variavel > VarIndMax Or Variavel < VarIndMin Then
                MsgBox(GetStrings(225 + gintLanguage), vbInformation)
                ' Assigning Value raises this handler again. The nested call then sees a value
                ' inside the range and goes straight to the comparison.
                nUpDwnLHigh.Value = nUpDowIndMax.Value
            End If

            intCanal = tabConfig.SelectedItem.Index

            lintTipo_Retrans_LHigh = 0


            ' Clamping and the sign-bit test follow the same 16-bit decoding as the indicator
            ' handlers. For example, a stored 65526 stands for -10.
            If gStrParamCanal(intCanal).Tipo_Retrans_LHigh > 65535 Then
                lintTipo_Retrans_LHigh = 65535
            Else
                lintTipo_Retrans_LHigh = gStrParamCanal(intCanal).Tipo_Retrans_LHigh
            End If

            If (lintTipo_Retrans_LHigh And 32768) = 32768 Then 'se negativo transformar para negativo
                If nUpDwnLHigh.Value <> -1 * (65536 - gStrParamCanal(intCanal).Tipo_Retrans_LHigh) Then
                    Call AtualizaArrayDMSemAlarme()
                    If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                        'Efetuando controle das alteraçoes
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                If nUpDwnLHigh.Value <> gStrParamCanal(intCanal).Tipo_Retrans_LHigh Then
                    Call AtualizaArrayDMSemAlarme()
                    If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                        'Efetuando controle das alteraçoes
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If
        Catch
            MsgBox("Erro inesperado.", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the setpoint low limit between the indicator minimum and the current high limit, then
    ''' checks it against the stored Tipo_Retrans_LLow.
    ''' </summary>
    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLLow.ValueChanged

        Dim Variavel As Single
        Variavel = nUpDwnLLow.Value
        Dim intCanal As Integer
        Dim VarIndMin, VarIndMax As Single
        Dim lintTipo_Retrans_LLow As Integer
        VarIndMin = nUpDowIndMin.Value
        ' The upper bound here is the high limit input, not the indicator maximum. With a high
        ' limit of 80, a low limit of 90 is rejected even if the indicator goes to 100.
        VarIndMax = nUpDwnLHigh.Value
        Err.Clear()
        Try
            Dim intNumEqui As Integer
            Dim strNomeEqui As String = ""

            ' The equipment number is read before the suppression check because the -200 minimum
            ' below depends on it.
            Call Sub_GetIDandNomeEqui(intNumEqui, strNomeEqui)

            If fblnVemClickEvent = True Then Exit Sub
            intCanal = tabConfig.SelectedItem.Index

            ' The -200 minimum is applied after the value has already been read, so the range test
            ' that follows still uses the value captured at entry.
            If gStrParamCanal(intCanal).TipoSensor = 8 And intNumEqui > 1 Then
                nUpDwnLLow.Minimum = New [Decimal](-200)
            End If

            'TESTA SE VALOR ENTRE AS INDICAÇÕES DO TRANSMISSOR
            If Variavel > VarIndMax Or Variavel < VarIndMin Then
                MsgBox(GetStrings(226 + gintLanguage), vbInformation)
                ' Out-of-range values snap to the indicator minimum, and this assignment raises
                ' this handler once more.
                nUpDwnLLow.Value = nUpDowIndMin.Value
            End If

            lintTipo_Retrans_LLow = 0

            ' Same clamp and 16-bit sign decoding as the high limit, applied to Tipo_Retrans_LLow.
            If gStrParamCanal(intCanal).Tipo_Retrans_LLow > 65535 Then
                lintTipo_Retrans_LLow = 65535
            Else
                lintTipo_Retrans_LLow = gStrParamCanal(intCanal).Tipo_Retrans_LLow
            End If

            If (lintTipo_Retrans_LLow And 32768) = 32768 Then 'se negativo transformar para negativo
                If nUpDwnLLow.Value <> -1 * (65536 - gStrParamCanal(intCanal).Tipo_Retrans_LLow) Then
                    Call AtualizaArrayDMSemAlarme()
                    If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                        'Efetuando controle das alteraçoes
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                If nUpDwnLLow.Value <> gStrParamCanal(intCanal).Tipo_Retrans_LLow Then
                    Call AtualizaArrayDMSemAlarme()
                    If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                        'Efetuando controle das alteraçoes
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If
        Catch
            MsgBox("Erro inesperado.", MsgBoxStyle.Critical)
        End Try

    End Sub


    ''' <summary>
    ''' Opens the calibration form without a Handles clause, so it runs only if attached elsewhere.
    ''' </summary>
    Private Sub cmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmGeneralCalibration.Show()
    End Sub

    Private Sub gbCmds_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCmds.Enter

    End Sub

    Private Sub gbSaida_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbSaida.Enter

    End Sub


    ''' <summary>
    ''' Compares the offset input with the channel's stored Offset using the same 16-bit sign
    ''' decoding. This comparison runs regardless of fblnVemClickEvent, so offset changes made in
    ''' code can also refresh the array.
    ''' </summary>
    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged
        Dim intCanal As Integer
        intCanal = tabConfig.SelectedItem.Index


        Dim lVar2 As Integer

        lVar2 = 0

        ' The clamp is done before the equipment lookup, but only lVar2's sign bit and the raw
        ' Offset are used below.
        If gStrParamCanal(intCanal).Offset > 65535 Then
            lVar2 = 65535
        Else
            lVar2 = CInt(gStrParamCanal(intCanal).Offset)
        End If

        Dim intNumEqui As Integer
        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intNumEqui, strNomeEqui)

        ' Offset gets the same -200 lower bound for TipoSensor 8 when the equipment number is
        ' above 1.
        If gStrParamCanal(intCanal).TipoSensor = 8 And intNumEqui > 1 Then
            nUpDowOffSet.Minimum = New [Decimal](-200)
        End If

        If (lVar2 And 32768) <> 0 Then 'se negativo transformar para negativo

            ' Example: a stored Offset of 65531 decodes to -5, so a control showing -5 causes no
            ' refresh.
            If nUpDowOffSet.Value <> -1 * (65536 - gStrParamCanal(intCanal).Offset) Then
                Call AtualizaArrayDMSemAlarme()
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    'Efetuando controle das alteraçoes
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            If nUpDowOffSet.Value <> gStrParamCanal(intCanal).Offset Then
                Call AtualizaArrayDMSemAlarme()
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    'Efetuando controle das alteraçoes
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swallows every typed key so this combo can change only through list selection.
    ''' </summary>
    Private Sub cmbRALAutoLocal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRALAutoLocal.KeyPress
        e.KeyChar = ChrW(0)
    End Sub
    ''' <summary>
    ''' Compares the selection with Retrans_AutoOuLocal of entry 1 of gStrParamCanal, whichever
    ''' channel tab is showing.
    ''' </summary>
    Private Sub cmbRALAutoLocal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRALAutoLocal.SelectedIndexChanged

        If cmbRALAutoLocal.SelectedIndex <> gStrParamCanal(1).Retrans_AutoOuLocal Then
            Call AtualizaArrayDMSemAlarme()
            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                'Efetuando controle das alteraçoes
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click (button 2) prepares the copy/paste menu for the current channel before it is
    ''' attached as the form's context menu.
    ''' </summary>
    Private Sub tabConfig_MouseDownEvent(ByVal sender As System.Object, ByVal e As AxMSComctlLib.ITabStripEvents_MouseDownEvent) Handles tabConfig.MouseDownEvent
        If e.button = 2 Then 'Se o botão direito do mouse for clicado
            Dim intCanaldaTela As Short
            Dim intAlarmeTela As Short
            intCanaldaTela = 0
            intCanaldaTela = tabConfig.SelectedItem.Index
            intAlarmeTela = tabAlarm.SelectedItem.Index
            Me.CopiarToolStripMenuItem.Text = GetStrings(227 + gintLanguage) & ": " & intCanaldaTela
            ' fintCanalCopiado is 0 until a channel has been copied. Once it is non-zero, both
            ' paste items are enabled and show the source channel.
            If fintCanalCopiado <> 0 Then
                ' The array is refreshed from the controls before the menu appears, so a later
                ' paste starts from the current screen values.
                Call AtualizaArrayDMSemAlarme()
                Me.ColarToolStripMenuItem.Enabled = True
                Me.ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado
                Me.ColarTodosToolStripMenuItem.Enabled = True
                Me.ColarTodosToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado & " " & GetStrings(229 + gintLanguage)
            Else
                Me.ColarToolStripMenuItem.Enabled = False
                Me.ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": "
                Me.ColarTodosToolStripMenuItem.Enabled = False
                Me.ColarTodosToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado & " " & GetStrings(229 + gintLanguage)
            End If
            ' Pasting a channel onto itself is blocked by disabling the single paste item. The
            ' paste-to-all item stays enabled.
            If fintCanalCopiado = intCanaldaTela Then
                Me.ColarToolStripMenuItem.Enabled = False
                Me.ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado
            End If
            Me.ContextMenuStrip = Me.ContextMenuStrip_CopyPaste
            ' Each Click is removed before being added again. These items already have a Handles
            ' subscription, so the net count stays at one however often the menu is opened, and
            ' each click runs its handler once.
            RemoveHandler Me.CopiarToolStripMenuItem.Click, AddressOf Me.CopiarToolStripMenuItem_Click
            RemoveHandler Me.ColarToolStripMenuItem.Click, AddressOf Me.ColarToolStripMenuItem_Click
            RemoveHandler Me.ColarTodosToolStripMenuItem.Click, AddressOf Me.ColarTodosToolStripMenuItem_Click
            AddHandler Me.CopiarToolStripMenuItem.Click, AddressOf Me.CopiarToolStripMenuItem_Click
            AddHandler Me.ColarToolStripMenuItem.Click, AddressOf Me.ColarToolStripMenuItem_Click
            AddHandler Me.ColarTodosToolStripMenuItem.Click, AddressOf Me.ColarTodosToolStripMenuItem_Click
        End If

    End Sub

    ''' <summary>
    ''' Pasting is handed to AtualizaControlesCanaisDM, which works from the copied channel recorded
    ''' in the form fields.
    ''' </summary>
    Private Sub ColarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColarToolStripMenuItem.Click
        Call AtualizaControlesCanaisDM()
    End Sub


    ''' <summary>
    ''' Records the current channel and alarm tab as the copy source used by later paste clicks.
    ''' </summary>
    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarToolStripMenuItem.Click
        Dim intCanalOrigem As Short
        Dim intAlarmeOrigem As Short
        intCanalOrigem = 0
        intAlarmeOrigem = 0
        intCanalOrigem = tabConfig.SelectedItem.Index
        intAlarmeOrigem = tabAlarm.SelectedItem.Index
        Dim intNumEqui As Integer
        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intNumEqui, strNomeEqui)

        ' Channel index 0 cannot be copied: paste is disabled and the previous copy source is
        ' kept.
        If intCanalOrigem = 0 Then
            Me.ColarToolStripMenuItem.Enabled = False
            Exit Sub
        End If
        Me.ColarToolStripMenuItem.Enabled = True
        Me.CopiarToolStripMenuItem.Text = GetStrings(227 + gintLanguage) & ": " & intCanalOrigem
        ' Both indices are stored together, so a paste uses the channel and the alarm tab that
        ' were showing at copy time.
        fintCanalCopiado = intCanalOrigem
        fintAlarmeCopiado = intAlarmeOrigem
        ' Refreshes the array after recording the source, so the copied channel's data reflects
        ' its current control values.
        Call AtualizaArrayDMSemAlarme()

    End Sub
End Class
