' Event handlers for a channel configuration form that keeps its numeric controls in step with the
' per-channel parameters stored in gStrParamCanal, indexed by the selected tabConfig tab. Choosing
' a decimal-point position resets offset, indication max/min, retransmission high/low, hysteresis
' and setpoint to zero and rescales their range, step and precision. Each value handler compares
' the control with the stored value, decoding stored 16-bit negatives first. On a difference it
' calls AtualizaArrayDMSemAlarme and flags a change in frmMain when a file is open or saved. The
' shared flag fblnVemClickEvent mutes most value handlers during a tab switch, and the fields
' fintCanalCopiado and fintAlarmeCopiado carry copy/paste state between the context-menu handlers.
Imports MSWinsockLib
Imports VB = Microsoft.VisualBasic
Imports MathNet.Numerics


Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form
    'diversos


#Region "Eventos Diversos"

    ''' <summary>
    ''' Each case keeps the same span of digits and moves the decimal point, so the range, increment
    ''' and DecimalPlaces are the whole-number case scaled by 10^-n, where n is the selected index.
    ''' Setting Value to 0 first raises the ValueChanged handler of any control that was not already
    ''' zero.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim vntIndice As Integer = 0
        Dim vntIndiceLimite As Integer = 0
        Dim NumCanal As Short = 0
        Dim NumAlarme As Short = 0
        Dim CC As Integer = 0
        Dim NomeEqui As String = ""

        ' CC is read after this call only to decide whether sensor type 8 gets the wider -200
        ' lower limit in case 1.
        Call Sub_GetIDandNomeEqui(CC, NomeEqui)

        ' The tab index doubles as the index into gStrParamCanal for every lookup below.
        NumCanal = tabConfig.SelectedItem.Index
        NumAlarme = tabAlarm.SelectedItem.Index

        ' The selected index equals the number of decimal places. For example, index 0 gives
        ' -999..9999 in steps of 1, and index 3 gives -0.999..9.999 in steps of 0.001.
        Select Case cmbPontoDecimal.SelectedIndex
            Case 0
                nUpDowOffSet.Value = 0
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

            Case 1


                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = 999.9
                ' Only offset, indication minimum and retransmission low get the -200 minimum for
                ' sensor type 8 when CC > 1. The other controls keep -99.9, and cases 0, 2 and 3
                ' never apply it.
                If gStrParamCanal(NumCanal).TipoSensor = 8 And CC > 1 Then
                    nUpDowOffSet.Minimum = -200
                Else
                    nUpDowOffSet.Minimum = -99.9
                End If
                nUpDowOffSet.Increment = 0.1
                nUpDowOffSet.DecimalPlaces = 1

                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = 999.9
                nUpDowIndMax.Minimum = -99.9
                nUpDowIndMax.Increment = 0.1
                nUpDowIndMax.DecimalPlaces = 1

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = 999.9
                If gStrParamCanal(NumCanal).TipoSensor = 8 And CC > 1 Then
                    nUpDowIndMin.Minimum = -200
                Else
                    nUpDowIndMin.Minimum = -99.9
                End If

                nUpDowIndMin.Increment = 0.1
                nUpDowIndMin.DecimalPlaces = 1

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = 999.9
                nUpDwnLHigh.Minimum = -99.9
                nUpDwnLHigh.Increment = 0.1
                nUpDwnLHigh.DecimalPlaces = 1


                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = 999.9
                If gStrParamCanal(NumCanal).TipoSensor = 8 And CC > 1 Then
                    nUpDwnLLow.Minimum = -200
                Else
                    nUpDwnLLow.Minimum = -99.9
                End If
                nUpDwnLLow.Increment = 0.1
                nUpDwnLLow.DecimalPlaces = 1

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = 999.9
                nUpDowHisterese.Minimum = -99.9
                nUpDowHisterese.Increment = 0.1
                nUpDowHisterese.DecimalPlaces = 1

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = 999.9
                nUpDowSetPoint.Minimum = -99.9
                nUpDowSetPoint.Increment = 0.1
                nUpDowSetPoint.DecimalPlaces = 1

            ' Two decimals: for example, 12.34 can be entered and 99.99 is the top of the range.
            Case 2

                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = 99.99
                nUpDowOffSet.Minimum = -9.99
                nUpDowOffSet.Increment = 0.01
                nUpDowOffSet.DecimalPlaces = 2

                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = 99.99
                nUpDowIndMax.Minimum = -9.99
                nUpDowIndMax.Increment = 0.01
                nUpDowIndMax.DecimalPlaces = 2

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = 99.99
                nUpDowIndMin.Minimum = -9.99
                nUpDowIndMin.Increment = 0.01
                nUpDowIndMin.DecimalPlaces = 2

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = 99.99
                nUpDwnLHigh.Minimum = -9.99
                nUpDwnLHigh.Increment = 0.01
                nUpDwnLHigh.DecimalPlaces = 2

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = 99.99
                nUpDwnLLow.Minimum = -9.99
                nUpDwnLLow.Increment = 0.01
                nUpDwnLLow.DecimalPlaces = 2

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = 99.99
                nUpDowHisterese.Minimum = -9.99
                nUpDowHisterese.Increment = 0.01
                nUpDowHisterese.DecimalPlaces = 2

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = 99.99
                nUpDowSetPoint.Minimum = -9.99
                nUpDowSetPoint.Increment = 0.01
                nUpDowSetPoint.DecimalPlaces = 2

            ' Three decimals: the range shrinks to -0.999..9.999, so any value entered earlier at
            ' a coarser precision is lost by the reset to zero above.
            Case 3

                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = 9.999
                nUpDowOffSet.Minimum = -0.999
                nUpDowOffSet.Increment = 0.001
                nUpDowOffSet.DecimalPlaces = 3

                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = 9.999
                nUpDowIndMax.Minimum = -0.999
                nUpDowIndMax.Increment = 0.001
                nUpDowIndMax.DecimalPlaces = 3

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = 9.999
                nUpDowIndMin.Minimum = -0.999
                nUpDowIndMin.Increment = 0.001
                nUpDowIndMin.DecimalPlaces = 3

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = 9.999
                nUpDwnLHigh.Minimum = -0.999
                nUpDwnLHigh.Increment = 0.001
                nUpDwnLHigh.DecimalPlaces = 3

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = 9.999
                nUpDwnLLow.Minimum = -0.999
                nUpDwnLLow.Increment = 0.001
                nUpDwnLLow.DecimalPlaces = 3

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = 9.999
                nUpDowHisterese.Minimum = -0.999
                nUpDowHisterese.Increment = 0.001
                nUpDowHisterese.DecimalPlaces = 3

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = 9.999
                nUpDowSetPoint.Minimum = -0.999
                nUpDowSetPoint.Increment = 0.001
                nUpDowSetPoint.DecimalPlaces = 3

        End Select

        ' A change is reported only when the chosen position differs from the stored PDecimal.
        ' Reselecting the stored position after the zero reset above reports nothing.
        If cmbPontoDecimal.SelectedIndex <> gStrParamCanal(NumCanal).PDecimal Then
            Call AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Blanking every typed character leaves selection from the list as the only way to change this
    ''' combo.
    ''' </summary>
    Private Sub cmbTRReferencia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTRReferencia.KeyPress
        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' The retransmission high/low limits are editable only when reference index 1 is selected.
    ''' That enable state is updated even when the change is programmatic.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged
        Dim TRFaixa, TRReferencia As Integer
        Dim NumCanal As Integer
        If cmbTRReferencia.SelectedIndex = 1 Then
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False

        End If

        NumCanal = tabConfig.SelectedItem.Index

        ' Change detection runs only while the combo has focus, so values set by code while it is
        ' unfocused do not mark the file as changed.
        If cmbTRReferencia.Focused = False Then Exit Sub

        ' The stored code is decoded into a (range, reference) pair: 0→(0,0), 1→(0,1), 2→(1,0),
        ' 3→(1,1). Any other code leaves both at their default of 0.
        If gStrParamCanal(NumCanal).Tipo_Retrans_PV = 0 Then '0=PV Linear 10Vcc/small signal
            TRFaixa = 0
            TRReferencia = 0
        ElseIf gStrParamCanal(NumCanal).Tipo_Retrans_PV = 1 Then '1=Saída calculada
            TRFaixa = 0
            TRReferencia = 1
        ElseIf gStrParamCanal(NumCanal).Tipo_Retrans_PV = 2 Then '2=PV Linear 5Vcc
            TRFaixa = 1
            TRReferencia = 0
        ElseIf gStrParamCanal(NumCanal).Tipo_Retrans_PV = 3 Then

            TRFaixa = 1
            TRReferencia = 1
        End If
        ' If either combo differs from the decoded pair, the stored code is set to 0 before
        ' AtualizaArrayDMSemAlarme runs and the change is flagged.
        If cmbTRFaixa.SelectedIndex <> TRFaixa Or cmbTRReferencia.SelectedIndex <> TRReferencia Then
            gStrParamCanal(NumCanal).Tipo_Retrans_PV = 0
            Call AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only Backspace and the digits '0' to '9' (ASCII 48 to 57) pass. For example, '.' (46) is
    ''' blanked with a beep, so this field accepts only non-negative integers.
    ''' </summary>
    Private Sub txtTRHigh_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii <> System.Windows.Forms.Keys.Back Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTRHigh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same filter as the high field, except that '-' (ASCII 45) is also allowed so a negative low
    ''' limit can be typed. The position of the minus sign is not checked.
    ''' </summary>
    Private Sub txtTRLow_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii <> System.Windows.Forms.Keys.Back Then
            If Not (KeyAscii > 47 And KeyAscii < 58) And Not (KeyAscii = 45) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTRLow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The stored IndicMax is compared with the control. A difference marks the configuration as
    ''' changed, but the stored value itself is not written here.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged

        Dim vCanal As Integer
        Dim IMax As Integer

        vCanal = tabConfig.SelectedItem.Index

        If fblnVemClickEvent = True Then Exit Sub 'para não gerar loop infinito, quando uma nova tab é clicada
        'o controle de scroll vai para o valor zero
        'se esta subrotina é chamada com isto ocorre uma série de validações
        'que não são necessárias e, inclusive, impedem que seja preenchido com 0
        'o item de um canal original com valor diferente de 0.

        If gStrParamCanal(vCanal).IndicMax > 65535 Then
            ' Values above 65535 are clamped to &HFFFF so the sign-bit test below works on 16
            ' bits.
            IMax = &HFFFF
        Else
            IMax = CInt(gStrParamCanal(vCanal).IndicMax)
        End If

        ' Bit 15 set means the stored value is a 16-bit two's complement negative, decoded as
        ' -(65536 - stored). For example, stored 65526 compares as -10.
        If (IMax And &H8000) <> 0 Then
            If (nUpDowIndMax.Value <> (-1 * ((&H10000) - gStrParamCanal(vCanal).IndicMax))) Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            ' Without bit 15, the stored number is compared directly.
            If nUpDowIndMax.Value <> gStrParamCanal(vCanal).IndicMax Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same decode-and-compare as the indication maximum. The sensor type 8 minimum of -200 is also
    ''' reapplied here each time the value changes outside a tab switch.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        Dim vCanal As Integer
        Dim Imin As Integer
        Dim CC As Integer
        Dim NomeEqui As String = ""

        vCanal = tabConfig.SelectedItem.Index

        Call Sub_GetIDandNomeEqui(CC, NomeEqui)

        If fblnVemClickEvent = True Then Exit Sub 'para não gerar loop infinito, quando uma nova tab é clicada
        'o controle de scroll vai para o valor zero
        'se esta subrotina é chamada com isto ocorre uma série de validações
        'que não são necessárias e, inclusive, impedem que seja preenchido com 0
        'o item de um canal original com valor diferente de 0.

        If gStrParamCanal(vCanal).IndicMin > 65535 Then
            Imin = &HFFFF
        Else
            Imin = CInt(gStrParamCanal(vCanal).IndicMin)
        End If

        ' This widening happens after the tab-switch guard, so during a tab switch the control
        ' keeps whatever minimum the decimal-point handler set.
        If gStrParamCanal(vCanal).TipoSensor = 8 And CC > 1 Then
            nUpDowIndMin.Minimum = -200
        End If


        If (Imin And &H8000) <> 0 Then
            If (nUpDowIndMin.Value <> (-1 * ((&H10000) - gStrParamCanal(vCanal).IndicMin))) Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            If nUpDowIndMin.Value <> gStrParamCanal(vCanal).IndicMin Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The retransmission high limit must stay within the current indication minimum and maximum.
    ''' Out-of-range input is replaced with the indication maximum.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh.ValueChanged

        Dim SP, Imax, IMin As Single
        Dim vCanal As Integer
        Dim Tmp As Integer

        ' The three values are captured before the guard and error handler, so the range test uses
        ' the values as they were on entry.
        SP = CSng(nUpDwnLHigh.Value)
        Imax = CSng(nUpDowIndMax.Value)
        IMin = CSng(nUpDowIndMin.Value)

        ' Any runtime error after this point lands on the Err label, which shows a generic
        ' critical message.
        On Error GoTo Err

        If fblnVemClickEvent = True Then Exit Sub 'para não gerar loop infinito, quando uma nova tab é clicada
        'o controle de scroll vai para o valor zero
        'se esta subrotina é chamada com isto ocorre uma série de validações
        'que não são necessárias e, inclusive, impedem que seja preenchido com 0
        'o item de um canal original com valor diferente de 0.


        If (SP > Imax) Or (SP < IMin) Then

            ' The message index is offset by gintLanguage to select the text for the current
            ' language.
            MsgBox((GetStrings(225 + gintLanguage)), MsgBoxStyle.Information)

            ' Assigning Value re-raises this handler. The nested call sees a value equal to the
            ' indication maximum, which is in range when minimum ≤ maximum. Both the nested and
            ' the outer call then run the change check below.
            nUpDwnLHigh.Value = nUpDowIndMax.Value
        End If

        vCanal = tabConfig.SelectedItem.Index

        'O programa dá número de 16 bits para limite baixo negativo, ..
        'na FW isso será número grande, interpretado com negativo

        If gStrParamCanal(vCanal).Tipo_Retrans_LHigh > 65535 Then
            Tmp = &HFFFF
        Else
            Tmp = CInt(gStrParamCanal(vCanal).Tipo_Retrans_LHigh)
        End If

        ' The same 16-bit sign decoding as for the indication limits is applied to
        ' Tipo_Retrans_LHigh. Stored values above 65535 are treated as &HFFFF.
        If (Tmp And &H8000) = &H8000 Then
            If nUpDwnLHigh.Value <> (-1 * ((&H10000) - gStrParamCanal(vCanal).Tipo_Retrans_LHigh)) Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            If nUpDwnLHigh.Value <> gStrParamCanal(vCanal).Tipo_Retrans_LHigh Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

        ' This exit keeps the normal path from falling into the error message.
        Exit Sub
Err:
        MsgBox(("Erro inesperado."), MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' The low limit is bounded by the indication minimum below and the current retransmission high
    ''' value above. Out-of-range input is replaced with the indication minimum. For example, with
    ''' minimum 0 and high 50, entering 60 shows a message and resets the value to 0.
    ''' </summary>
    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLLow.ValueChanged

        Dim SP, Imax, IMin As Single
        Dim vCanal As Integer
        Dim Tmp As Integer

        Dim CC As Integer
        Dim NomeEqui As String = ""

        SP = CSng(nUpDwnLLow.Value)
        Imax = CSng(nUpDwnLHigh.Value)
        IMin = CSng(nUpDowIndMin.Value)
        vCanal = tabConfig.SelectedItem.Index

        On Error GoTo Err

        Call Sub_GetIDandNomeEqui(CC, NomeEqui)

        If fblnVemClickEvent = True Then Exit Sub 'para não gerar loop infinito, quando uma nova tab é clicada
        'o controle de scroll vai para o valor zero
        'se esta subrotina é chamada com isto ocorre uma série de validações
        'que não são necessárias e, inclusive, impedem que seja preenchido com 0
        'o item de um canal original com valor diferente de 0.

        If gStrParamCanal(vCanal).TipoSensor = 8 And CC > 1 Then
            ' The -200 minimum is applied before the range test, but only after the control has
            ' already accepted the entered value.
            nUpDwnLLow.Minimum = -200
        End If
        If (SP > Imax) Or (SP < IMin) Then
            MsgBox((GetStrings(226 + gintLanguage)), MsgBoxStyle.Information)
            ' Like the high limit, this assignment re-enters the handler once. The nested call
            ' sees the minimum, which passes the range test.
            nUpDwnLLow.Value = nUpDowIndMin.Value
        End If

        'O programa dá número de 16 bits para limite baixo negativo, ..
        'na FW isso será número grande, interpretado com negativo

        If gStrParamCanal(vCanal).Tipo_Retrans_LLow > 65535 Then
            Tmp = &HFFFF
        Else
            Tmp = CInt(gStrParamCanal(vCanal).Tipo_Retrans_LLow)
        End If

        ' Stored Tipo_Retrans_LLow is decoded as a 16-bit signed value. For example, 65336
        ' compares as -200, the wide limit for sensor type 8.
        If (Tmp And &H8000) = &H8000 Then
            If nUpDwnLLow.Value <> (-1 * ((&H10000) - gStrParamCanal(vCanal).Tipo_Retrans_LLow)) Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            If nUpDwnLLow.Value <> gStrParamCanal(vCanal).Tipo_Retrans_LLow Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

        Exit Sub
Err:
        MsgBox(("Erro inesperado."), MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' This opens the calibration form's default instance without tying it to the selected channel.
    ''' </summary>
    Private Sub cmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmGeneralCalibration.Show()
    End Sub

    Private Sub gbCmds_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCmds.Enter

    End Sub

    Private Sub gbSaida_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbSaida.Enter

    End Sub

    ''' <summary>
    ''' Unlike the other value handlers, this one has no fblnVemClickEvent guard, so it also runs
    ''' when a tab switch or a decimal-point reset changes the offset.
    ''' </summary>
    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged

        Dim vCanal As Integer
        Dim vOffSet As Integer
        Dim CC As Integer
        Dim NomeEqui As String = ""

        vCanal = tabConfig.SelectedItem.Index

        ' Oversized stored offsets are clamped to &HFFFF before the sign-bit test.
        If gStrParamCanal(vCanal).Offset > 65535 Then
            vOffSet = &HFFFF
        Else
            vOffSet = CInt(gStrParamCanal(vCanal).Offset)
        End If

        Call Sub_GetIDandNomeEqui(CC, NomeEqui)

        If gStrParamCanal(vCanal).TipoSensor = 8 And CC > 1 Then
            nUpDowOffSet.Minimum = -200
        End If

        ' A stored offset with bit 15 set is compared as -(65536 - Offset). For example, stored
        ' 65535 compares as -1.
        If (vOffSet And &H8000) <> 0 Then
            If nUpDowOffSet.Value <> (-1 * ((&H10000) - gStrParamCanal(vCanal).Offset)) Then

                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            If nUpDowOffSet.Value <> gStrParamCanal(vCanal).Offset Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub
    Private Sub cmbRALAutoLocal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRALAutoLocal.KeyPress
        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' The comparison always uses gStrParamCanal(1), whatever channel tab is selected.
    ''' </summary>
    Private Sub cmbRALAutoLocal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRALAutoLocal.SelectedIndexChanged
        If cmbRALAutoLocal.SelectedIndex <> gStrParamCanal(1).Retrans_AutoOuLocal Then
            Call AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A right click (button 2) rebuilds the copy/paste menu labels for the selected channel before
    ''' the menu is shown. The menu text comes from language-offset string indices.
    ''' </summary>
    Private Sub tabConfig_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSComctlLib.ITabStripEvents_MouseDownEvent) Handles tabConfig.MouseDownEvent
        If e.button = 2 Then
            Dim NumCanal As Short = 0
            Dim NumAlarme As Short = 0

            NumCanal = tabConfig.SelectedItem.Index
            NumAlarme = tabAlarm.SelectedItem.Index


            CopiarToolStripMenuItem.Text = GetStrings(227 + gintLanguage) & ": " & NumCanal

            ' A non-zero fintCanalCopiado means a channel was copied earlier. Zero is the "nothing
            ' copied" marker, which the copy handler keeps by refusing channel 0.
            If fintCanalCopiado <> 0 Then
                Call AtualizaArrayDMSemAlarme()
                ColarToolStripMenuItem.Enabled = True
                ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado
                ColarTodosToolStripMenuItem.Enabled = True
                ColarTodosToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado & " " & GetStrings(229 + gintLanguage)
            Else
                ColarToolStripMenuItem.Enabled = False
                ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": "
                ColarTodosToolStripMenuItem.Enabled = False
                ColarTodosToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado & " " & GetStrings(229 + gintLanguage)
            End If

            'desabilitar colar caso o canal já esteja copiado
            If fintCanalCopiado = NumCanal Then
                ' Pasting a channel onto itself is disabled, but "paste to all" stays enabled.
                ColarToolStripMenuItem.Enabled = False
                ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado
            End If

            ' The menu is attached to the whole form and remains attached after this click.
            Me.ContextMenuStrip = ContextMenuStrip_CopyPaste

        End If
    End Sub

    Private Sub ColarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColarToolStripMenuItem.Click
        ' Paste passes no channel number to AtualizaControlesCanaisDM.
        AtualizaControlesCanaisDM()
    End Sub

    ''' <summary>
    ''' The selected channel and alarm indices are recorded in form fields that the right-click
    ''' handler reads to label and enable the paste items.
    ''' </summary>
    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarToolStripMenuItem.Click
        Dim NumCanal As Short = 0
        Dim NumAlarme As Short = 0

        NumCanal = tabConfig.SelectedItem.Index
        NumAlarme = tabAlarm.SelectedItem.Index

        Dim CC As Integer
        Dim NomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(CC, NomeEqui)


        ' Channel index 0 cannot be copied. Paste is disabled and the copied-channel fields are
        ' left unchanged.
        If NumCanal = 0 Then
            ColarToolStripMenuItem.Enabled = False
            Exit Sub
        Else
            ColarToolStripMenuItem.Enabled = True
            CopiarToolStripMenuItem.Text = GetStrings(227 + gintLanguage) & ": " & NumCanal
            fintCanalCopiado = NumCanal
            fintAlarmeCopiado = NumAlarme
            Call AtualizaArrayDMSemAlarme()
            Exit Sub
        End If
    End Sub

End Class
