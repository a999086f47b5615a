' Takes one calibration reading, chosen by an index, and shows it on the form. The scaled value
' goes into one text box and the raw AD count into its partner box. Each box is coloured
' DefColorError or DefColorOK depending on whether the reading lies inside that step's tolerance,
' so the operator can see which steps passed. The equipment ID and firmware version are fetched
' from Mod_Comm on every call, and some steps take their target or AD window from them. The
' indexes fall into groups: input spans, analog-output checks, per-channel 20mA span and zero, and
' two sets of per-channel PT100 zero boxes.
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates the display for one calibration step. pintIndex selects the step. Any value without
    ''' a matching Case, such as 0 or anything above 81, falls through the Select and changes
    ''' nothing, because there is no Case Else. pintValor is the measured value in hundredths and is
    ''' shown divided by 100. pintValorAD is the raw converter count, checked against a window for
    ''' that step. The method only writes WinForms controls, so it has to run on the thread that
    ''' owns the form.
    ''' </summary>
    Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)

        ' Holds target minus measured value, and starts at 0. Any branch that never assigns it
        ' compares 0 with the tolerance, so that value box shows OK.
        Dim dblSpan As Single = 0
        ' Filled through Mod_Comm below. The branches test it as it stands after that call, to
        ' choose targets for steps 2 to 4 and the AD window for steps 34 to 49.
        Dim intID As Integer = 0
        Dim strNome As String = ""
        Dim boolFirmwareAtualizado As Boolean
        ' Version, build and revision start at 0 before the firmware query. Only case 33 compares
        ' them.
        Dim intVersionNumber As Integer = 0
        Dim intBuildNumber As Integer = 0
        Dim intRevisionNumber As Integer = 0
        ' Lower and upper bounds of the AD window, compared inclusively in steps 34 to 49. Both
        ' are Integer, so the Double literals assigned to them are narrowed to whole counts.
        Dim intADInferior As Integer
        Dim intADSuperior As Integer

        ' The ID is read again on every call rather than cached. Each step is therefore judged
        ' against whatever equipment answers at that moment.
        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNome)
        ' The version, build and revision values read here decide the span target of case 33.
        boolFirmwareAtualizado = Mod_Comm.FunGetFirmwareVersion(intVersionNumber, intBuildNumber, intRevisionNumber)

        ' Most branches follow the same order: work out the deviation, colour the value box, show
        ' the value, then colour and show the AD count. Colour and text go to two separate boxes,
        ' so their order within a box pair does not matter.
        Select Case pintIndex

            Case 1 'Span 10V

                ' pintValor is in hundredths, so 1003 means 10.03. The deviation is then 10 -
                ' 10.03 = -0.03.
                dblSpan = 10 - (pintValor / 100.0)

                ' The value passes when its deviation is within ±0.05 of the target. -0.03 passes,
                ' and 1006 (deviation -0.06) is flagged. At exactly 1005 or 995 the difference is
                ' stored in a Single, and the rounding lands just past 0.05, so both of those
                ' readings are flagged as well.
                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If

                ' Dividing by 100.0 gives a Double, and putting it in Text formats it with the
                ' current culture. 1003 therefore shows as 10.03 or 10,03 depending on the decimal
                ' separator.
                txtSpan10V.Text = pintValor / 100.0

                ' Eh diferente do antigo, agora a faixa é FIXA e não relativa. De 134 para mais X% eh fonte de erro, na hora de detectar "falso-positivo"
                If pintValorAD < (30909) Or pintValorAD > (31177) Then
                    ' Reached only for counts below 30909 or above 31177. Both limits count as a
                    ' pass, so 30909 and 31177 themselves show OK.
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If

                ' The count is shown unscaled, unlike the value box, which divides by 100.
                txtSpanAD10V.Text = pintValorAD

            Case 2 'Span 176mV

                ' intID 1 uses a 176 target and IDs 5 or 6 use 150. Any other ID leaves dblSpan at
                ' 0.
                If intID = 1 Then
                    dblSpan = 176 - (pintValor / 100.0)
                ElseIf intID = 5 Or _
                       intID = 6 Then
                    dblSpan = 150 - (pintValor / 100.0)
                End If

            Case 3 'Span 88mV

                ' intID 1 is checked against 88, and every other ID, 5 and 6 included, against 75.
                ' For example, intID 1 with pintValor 8801 gives 88 - 88.01 = -0.01.
                If intID = 1 Then
                    dblSpan = 88 - (pintValor / 100.0)
                ElseIf intID = 5 Or _
                       intID = 6 Then
                    dblSpan = 75 - (pintValor / 100.0)
                Else
                    dblSpan = 75 - (pintValor / 100.0)
                End If

                ' The millivolt steps use a tighter ±0.02 tolerance. 8801 on intID 1 passes; 8803,
                ' with deviation -0.03, is flagged.
                If dblSpan > 0.02 Or dblSpan < -0.02 Then
                    txtSpan88mV.BackColor = DefColorError
                Else
                    txtSpan88mV.BackColor = DefColorOK
                End If

                txtSpan88mV.Text = pintValor / 100.0

                ' The AD window runs from 31623 to 31756, both ends included, and does not depend
                ' on intID.
                If pintValorAD < (31623) Or pintValorAD > (31756) Then
                    txtSpanAD88mV.BackColor = DefColorError
                Else
                    txtSpanAD88mV.BackColor = DefColorOK
                End If

                ' The count is shown even when it is out of range, so the operator can read how
                ' far off it is.
                txtSpanAD88mV.Text = pintValorAD

            Case 4 'Span 44mV

                ' intID 1 uses a 44 target and all other IDs use 35. On those IDs, pintValor 3500
                ' gives zero deviation.
                If intID = 1 Then
                    dblSpan = 44 - (pintValor / 100.0)
                ElseIf intID = 5 Or _
                       intID = 6 Then
                    dblSpan = 35 - (pintValor / 100.0)
                Else
                    dblSpan = 35 - (pintValor / 100.0)
                End If

                ' Same ±0.02 rule as the 88mV step. On intID 1, 4398 gives 44 - 43.98 = 0.02,
                ' which still passes because the test is strictly greater than 0.02.
                If dblSpan > 0.02 Or dblSpan < -0.02 Then
                    txtSpan44mV.BackColor = DefColorError
                Else
                    txtSpan44mV.BackColor = DefColorOK
                End If

                txtSpan44mV.Text = pintValor / 100.0

                ' The count must lie in 29512 to 29694, whichever target was picked above.
                If pintValorAD < (29512) Or pintValorAD > (29694) Then
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If

                txtSpanAD44mV.Text = pintValorAD

            Case 5     'Span 5V

                ' Same ±0.05 rule as the 10V step, against a 5 target. 502 gives -0.02 and passes;
                ' 507 gives -0.07 and is flagged.
                dblSpan = 5 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If

                txtSpan5V.Text = pintValor / 100.0

                ' The window is written as centre ± margin: from 31032 - 130 = 30902 up to 31032 +
                ' 130 = 31162.
                If pintValorAD < (31032 - 130) Or pintValorAD > (31032 + 130) Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If

                txtSpanAD5V.Text = pintValorAD

            Case 6    'Span 350mV

                dblSpan = 350 - (pintValor / 100.0)

            Case 7    'Span 20mA

                ' The current input is judged against 20 with ±0.05. 2004 gives -0.04 and passes;
                ' 1994 gives 0.06 and fails.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA.Text = pintValor / 100.0

                ' 30850 ± 1850 covers 29000 to 32700, the same window that steps 34 to 49 use for
                ' IDs other than 2 and 26.
                If pintValorAD < (30850 - 1850) Or pintValorAD > (30850 + 1850) Then
                    txtSpanCorrenteAD_20mA.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA.Text = pintValorAD

            Case 8    'Zero saida analogica.

                ' For the analog-output zero both numbers are shown, but only the AD box is
                ' coloured.
                txtZeroSaidaAna.Text = pintValor / 100.0
                txtZeroSaidaAnaAD.Text = pintValorAD

                ' The count must equal 4 exactly. Any other value, 3 or 5 alike, is flagged.
                If pintValorAD <> 4 Then
                    txtZeroSaidaAnaAD.BackColor = DefColorError
                Else
                    txtZeroSaidaAnaAD.BackColor = DefColorOK
                End If

            Case 9    'Span saida analogica - corrente.

                ' Only the AD count is judged for this output step. The value is displayed without
                ' a tolerance check.
                txtSpanSAnaCorrente.Text = pintValor / 100.0

                ' Accepted counts run from 58000 to 65000 inclusive, the same window as the
                ' voltage output step that follows.
                If pintValorAD < (58000) Or pintValorAD > (65000) Then
                    txtSpanSAnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanSAnaCorrenteAD.BackColor = DefColorOK
                End If

                txtSpanSAnaCorrenteAD.Text = pintValorAD

            Case 10   'Span saida analogica - tensao.

                ' Like the current output step, the voltage output shows its value without
                ' colouring it.
                txtSpanSAnaTensao.Text = pintValor / 100.0

                If pintValorAD < (58000) Or pintValorAD > (65000) Then
                    txtSpanSAnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanSAnaTensaoAD.BackColor = DefColorOK
                End If

                ' A count of 57999 shows red and 58000 shows OK, since the lower limit is
                ' included.
                txtSpanSAnaTensaoAD.Text = pintValorAD

            ' Indexes 11 and 13 match a Case that has no statements, so the method returns without
            ' touching the form.
            Case 11   'Linha 1000 - 176mV

            Case 12   'Tensao de Referencia

                ' Only the scaled value is displayed for the reference voltage, and no colour is
                ' set.
                txtTensaoRefAD.Text = pintValor / 100.0

            Case 13   'Escala do Offset dos PTs

            Case 14 'Span 20mA C1

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Steps 14 to 29 cover channels C1 to C16 of the 20mA span. Each judges the value
                ' against 20 with ±0.05, whatever the equipment ID.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C1.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C1.Text = pintValor / 100.0

                ' The window 31573 to 31897 is written as fixed numbers in every channel from C1
                ' to C16.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If

                ' The raw count is shown after the colour is set, whether or not it passed.
                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD

            Case 15 'Span 20mA C2

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' For example, on channel 2 pintValor 1998 gives 20 - 19.98 = 0.02, which is
                ' inside ±0.05.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C2.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C2.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C2.Text = pintValor / 100.0

                ' 31572 is flagged and 31573 passes, because the lower limit is inclusive.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C2.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C2.Text = pintValorAD

            Case 16 'Span 20mA C3

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 3 uses the same rule. pintValor 2010 gives -0.10 and turns the value box
                ' red.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C3.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C3.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C3.Text = pintValor / 100.0

                ' 31897 still passes; 31898 is the first count flagged on the upper side.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C3.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C3.Text = pintValorAD

            Case 17 'Span 20mA C4

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 4: pintValor 2000 gives exactly 0 and shows OK.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C4.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C4.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C4.Text = pintValor / 100.0

                ' A count inside the window still passes even when the value box above is red. The
                ' two checks are independent.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C4.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C4.Text = pintValorAD

            Case 18 'Span 20mA C5

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 5: pintValor 1996 gives 0.04 and passes.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C5.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C5.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C5.Text = pintValor / 100.0

                ' The midpoint of this window is (31573 + 31897) / 2 = 31735.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C5.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C5.Text = pintValorAD

            Case 19 'Span 20mA C6

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 6: pintValor 2005 gives a deviation at the ±0.05 edge, which rounds past
                ' the limit in the Single and is flagged.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C6.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C6.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C6.Text = pintValor / 100.0

                ' Same inclusive 31573 to 31897 window for channel 6.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C6.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C6.Text = pintValorAD

            Case 20 'Span 20mA C7

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 7: pintValor 1990 gives 0.10, which is outside ±0.05.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C7.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C7.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C7.Text = pintValor / 100.0

                ' A count of 32000 is above 31897 and shows red on channel 7.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C7.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C7.Text = pintValorAD

            Case 21 'Span 20mA C8

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 8 applies the same 20 target.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C8.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C8.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C8.Text = pintValor / 100.0

                ' Only pintValorAD decides this colour, never intID.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C8.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C8.Text = pintValorAD

            Case 22 'Span 20mA C9

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 9: pintValor 2002 gives -0.02 and passes.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C9.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C9.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C9.Text = pintValor / 100.0

                ' The window is 325 counts wide, from 31573 to 31897.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C9.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C9.Text = pintValorAD

            Case 23 'Span 20mA C10

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 10: pintValor 2003 gives -0.03 and passes.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C10.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C10.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C10.Text = pintValor / 100.0

                ' Same fixed window for channel 10.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C10.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C10.Text = pintValorAD

            Case 24 'Span 20mA C11

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 11: pintValor 1997 gives 0.03 and passes.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C11.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C11.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C11.Text = pintValor / 100.0

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C11.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C11.Text = pintValorAD

            Case 25 'Span 20mA C12

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 12: pintValor 2006 gives -0.06 and fails.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C12.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C12.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C12.Text = pintValor / 100.0

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C12.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C12.Text = pintValorAD

            Case 26 'Span 20mA C13

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 13 uses the same target and tolerance.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C13.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C13.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C13.Text = pintValor / 100.0

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C13.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C13.Text = pintValorAD

            Case 27 'Span 20mA C14

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 14: pintValor 2001 gives -0.01 and passes.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C14.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C14.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C14.Text = pintValor / 100.0

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C14.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C14.Text = pintValorAD

            Case 28 'Span 20mA C15

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 15 uses the same 20 ±0.05 rule.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C15.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C15.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C15.Text = pintValor / 100.0

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C15.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C15.Text = pintValorAD

            Case 29 'Span 20mA C16

                If intID = 2 Or intID = 26 Then
                    intADInferior = 31000.0
                    intADSuperior = 32000.0
                Else
                    intADInferior = 29000.0
                    intADSuperior = 32700.0
                End If

                ' Channel 16: pintValor 1995 sits on the 0.05 edge and, after rounding in the
                ' Single, is flagged.
                dblSpan = 20 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanCorrente_20mA_C16.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C16.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C16.Text = pintValor / 100.0

                ' This is the last channel of the span group. The following zero-current steps use
                ' a window that depends on the ID instead of these fixed limits.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C16.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C16.Text = pintValorAD

            Case 30 'Zero PT100 C1.
                ' O pintValorAD eh USHORT e o valor estoura o maximo positivo permitido por um SHORT, logo... a conta que varia de -100 ate +100, obtem no else.
                If pintValorAD < 32768 Then
                Else
                    ' Counts from 32768 up are read as negative 16-bit numbers. 65530 becomes
                    ' (65536 - 65530) * -1 = -6, while 100 stays 100. pintValorAD is ByVal, so
                    ' only the local copy changes.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' After conversion the accepted window is 5177 to 5211. Any reading that came out
                ' negative is therefore flagged here.
                If pintValorAD < 5177 Or pintValorAD > 5211 Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If

                ' The converted, signed value is what gets displayed, not the raw count.
                txtZeroPT100AD_C1.Text = pintValorAD

            Case 31 'Span PT100  620mV

                ' Target 620 with ±0.05. pintValor 62003 gives -0.03 and passes.
                dblSpan = 620 - (pintValor / 100.0)

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanPT100_620mV.BackColor = DefColorError
                Else
                    txtSpanPT100_620mV.BackColor = DefColorOK
                End If

                txtSpanPT100_620mV.Text = pintValor / 100.0

                ' The AD window runs from 17837 to 17891 inclusive.
                If pintValorAD < (17837) Or pintValorAD > (17891) Then
                    txtSpanPT100_AD620mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD620mV.BackColor = DefColorOK
                End If

                txtSpanPT100_AD620mV.Text = pintValorAD

            ' Writes the same box as case 66, with the same ±100 window, so whichever of the two
            ' runs last decides what is shown.
            Case 32

                ' O pintValorAD eh USHORT e o valor estoura o maximo positivo permitido por um SHORT, logo... a conta que varia de -100 ate +100, obtem no else.
                If pintValorAD < 32768 Then
                Else
                    ' Same 16-bit sign conversion: 65500 becomes -36, which lies inside the
                    ' window.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' After conversion, -100 to 100 inclusive is accepted. A raw 65435 becomes -101
                ' and is flagged.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = pintValorAD

            Case 33  'Span PT100  85mV

                ' The 150 target applies from version 1.2 on. Every other pair, including the 0
                ' and 0 the locals start with, is checked against 35.
                If intVersionNumber > 1 Or (intVersionNumber = 1 And intBuildNumber >= 2) Then
                    dblSpan = 150 - (pintValor / 100.0)
                Else
                    dblSpan = 35 - (pintValor / 100.0)
                End If

                ' With firmware 1.2, pintValor 15003 gives 150 - 150.03 = -0.03 and passes. On
                ' firmware 1.1 the same reading gives 35 - 150.03 and is flagged.
                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtSpanPT100_75mV_Linha.BackColor = DefColorError
                Else
                    txtSpanPT100_75mV_Linha.BackColor = DefColorOK
                End If

                txtSpanPT100_75mV_Linha.Text = pintValor / 100.0

                ' The window is 29000 to 32700 whatever the firmware version.
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanPT100_AD75mV_Linha.BackColor = DefColorError
                Else
                    txtSpanPT100_AD75mV_Linha.BackColor = DefColorOK
                End If

                txtSpanPT100_AD75mV_Linha.Text = pintValorAD


            Case 34   'Zero 4mA C1

                ' For intID 2 or 26 only the AD count is judged, against 165 to 175, while dblSpan
                ' keeps its starting 0 so the value box shows OK. Other IDs judge the value
                ' against 20 ±0.05 and the count against 29000 to 32700.
                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C1.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C1.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C1.Text = pintValor / 100.0

                ' Uses the window chosen above. A count of 170 passes on intID 2, but on intID 5
                ' the same 170 is far below 29000 and is flagged.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C1.Text = pintValorAD

            Case 35   'Zero 4mA C2

                ' Channel 2 repeats the ID split of channel 1 unchanged.
                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                ' With intID 5 and pintValor 2003 the deviation is -0.03, so this box shows OK.
                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C2.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C2.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C2.Text = pintValor / 100.0

                ' On intID 26 a count of 176 is one above the upper limit and is flagged.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C2.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C2.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C2.Text = pintValorAD

            Case 36   'Zero 4mA C3

                ' Identifiquei que ao calibrar o Canal 2 tinha ALERTA no AD, pois a escala mudou e o codigo precisava ser alterado
                ' Pois ao executar a calibracao dele outro tambem alarmava também, mas o erro estava no Canal 2 mas seu ALERTA era ignorado.
                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    ' Outside IDs 2 and 26, each zero-current channel also checks the value
                    ' against 20.
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C3.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C3.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C3.Text = pintValor / 100.0

                ' On intID 2, a count of 165 passes; 164 is flagged.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C3.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C3.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C3.Text = pintValorAD

            Case 37   'Zero 4mA C4

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                ' For intID 26 this test always sees dblSpan at 0, whatever pintValor is.
                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C4.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C4.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C4.Text = pintValor / 100.0

                ' Each channel sets its own bounds before this test, so nothing carries over from
                ' an earlier call.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C4.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C4.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C4.Text = pintValorAD

            Case 38   'Zero 4mA C5

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                ' For intID 1, pintValor 1994 gives 0.06 and turns the value box red.
                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C5.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C5.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C5.Text = pintValor / 100.0

                ' Channel 5 uses the same ID-dependent window.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C5.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C5.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C5.Text = pintValorAD


            Case 39   'Zero 4mA C6

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                ' Channel 6: intID 6 with pintValor 2000 gives exactly 0 and passes.
                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C6.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C6.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C6.Text = pintValor / 100.0

                ' For IDs other than 2 and 26, a count of 30000 sits inside 29000 to 32700 and
                ' passes.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C6.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C6.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C6.Text = pintValorAD


            Case 40   'Zero 4mA C7

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C7.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C7.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C7.Text = pintValor / 100.0

                ' Channel 7 repeats the same inclusive comparison.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C7.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C7.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C7.Text = pintValorAD

            Case 41   'Zero 4mA C8

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C8.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C8.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C8.Text = pintValor / 100.0

                ' Channel 8: on intID 2, a count of 175 is the highest that passes.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C8.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C8.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C8.Text = pintValorAD

            Case 42   'Zero 4mA C9

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C9.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C9.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C9.Text = pintValor / 100.0

                ' Channel 9 uses the same window choice made just above.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C9.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C9.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C9.Text = pintValorAD

            Case 43   'Zero 4mA C10

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C10.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C10.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C10.Text = pintValor / 100.0

                ' Channel 10: for non-2/26 IDs, 32700 still passes and 32701 is flagged.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C10.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C10.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C10.Text = pintValorAD

            Case 44   'Zero 4mA C11

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C11.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C11.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C11.Text = pintValor / 100.0

                ' Channel 11 follows the same rule.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C11.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C11.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C11.Text = pintValorAD

            Case 45   'Zero 4mA C12

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C12.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C12.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C12.Text = pintValor / 100.0

                ' Channel 12: on intID 26, a count of 0 is flagged as below 165.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C12.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C12.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C12.Text = pintValorAD

            Case 46   'Zero 4mA C13

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C13.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C13.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C13.Text = pintValor / 100.0

                ' Channel 13 repeats the ID-dependent check.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C13.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C13.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C13.Text = pintValorAD

            Case 47   'Zero 4mA C14

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C14.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C14.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C14.Text = pintValor / 100.0

                ' Channel 14: the same inclusive window applies.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C14.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C14.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C14.Text = pintValorAD

            Case 48   'Zero 4mA C15

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C15.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C15.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C15.Text = pintValor / 100.0

                ' Channel 15 uses the same comparison.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C15.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C15.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C15.Text = pintValorAD

            Case 49   'Zero 4mA C16

                If intID = 2 Or intID = 26 Then
                    intADInferior = 165.0
                    intADSuperior = 175.0
                Else
                    dblSpan = 20 - (pintValor / 100.0)
                    intADInferior = 29000
                    intADSuperior = 32700
                End If

                If dblSpan > 0.05 Or dblSpan < -0.05 Then
                    txtZeroCorrente_20mA_C16.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C16.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C16.Text = pintValor / 100.0

                ' Channel 16 is the last channel of the zero-current group.
                If pintValorAD < intADInferior Or pintValorAD > intADSuperior Then
                    txtZeroCorrenteAD_20mA_C16.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C16.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C16.Text = pintValorAD

            ' Repeats case 30 exactly and writes the same txtZeroPT100AD_C1 box, with the same
            ' 5177 to 5211 window.
            Case 50   'Zero PT100 C1.

                If pintValorAD < 32768 Then
                Else
                    ' The conversion keeps 0 to 32767 as they are and maps 32768 to 65535 onto
                    ' -32768 to -1.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < 5177 Or pintValorAD > 5211 Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1.Text = pintValorAD


            ' Channels 2 to 16 (cases 51 to 65) each have their own box and accept -100 to 100
            ' after sign conversion. This differs from channel 1's 5177 to 5211 window.
            Case 51 ' Zero PT100 C2.

                If pintValorAD < 32768 Then
                Else
                    ' 65535 becomes -1. 32768 becomes -32768, the lowest value this conversion can
                    ' produce.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Example: a raw 50 stays 50 and passes; a raw 150 stays 150 and is flagged.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C2.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C2.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C2.Text = pintValorAD


            Case 52 ' Zero PT100 C3.

                If pintValorAD < 32768 Then
                Else
                    ' Channel 3: a raw 65436 becomes -100, which is exactly on the limit and
                    ' passes.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C3.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C3.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C3.Text = pintValorAD


            Case 53 ' Zero PT100 C4.

                If pintValorAD < 32768 Then
                Else
                    ' Channel 4: a raw 101 needs no conversion and is flagged.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C4.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C4.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C4.Text = pintValorAD


            Case 54 ' Zero PT100 C5.

                If pintValorAD < 32768 Then
                Else
                    ' Channel 5: a raw 0 stays 0 and passes.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C5.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C5.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C5.Text = pintValorAD


            Case 55 ' Zero PT100 C6.

                If pintValorAD < 32768 Then
                Else
                    ' Channel 6: a raw 65000 becomes -536, far outside the window.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C6.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C6.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C6.Text = pintValorAD


            Case 56 ' Zero PT100 C7.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 7 accepts the same -100 to 100 range.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C7.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C7.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C7.Text = pintValorAD


            Case 57 ' Zero PT100 C8.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 8: a raw 100 is the highest positive value that passes.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C8.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C8.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C8.Text = pintValorAD


            Case 58 ' Zero PT100 C9.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 9 uses the same range.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C9.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C9.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C9.Text = pintValorAD


            Case 59 ' Zero PT100 C10.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 10: a raw 65534 becomes -2 and passes.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C10.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C10.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C10.Text = pintValorAD


            Case 60 ' Zero PT100 C11.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 11 uses the same check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C11.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C11.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C11.Text = pintValorAD


            Case 61 ' Zero PT100 C12.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 12: a raw 32767 is the largest value left unconverted, and it is
                ' flagged.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C12.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C12.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C12.Text = pintValorAD


            Case 62 ' Zero PT100 C13.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 13 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C13.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C13.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C13.Text = pintValorAD


            Case 63 ' Zero PT100 C14.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 14 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C14.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C14.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C14.Text = pintValorAD


            Case 64 ' Zero PT100 C15.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 15 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C15.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C15.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C15.Text = pintValorAD


            Case 65 ' Zero PT100 C16.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 16 is the last of the first set of PT100 zero boxes.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C16.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C16.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C16.Text = pintValorAD


            ' Cases 66 to 81 repeat the ±100 check for the second set of boxes, channels C1 to
            ' C16, whose names end in _Linha.
            Case 66 'Zero PT100 C1 LINHA.

                If pintValorAD < 32768 Then
                Else
                    ' Same conversion as above: a raw 65486 becomes -50.
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 1 of this set writes the box that case 32 also writes.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = pintValorAD

            Case 67 'Zero PT100 C2 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 2: a raw 99 passes and a raw 65435 (-101) is flagged.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C2_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C2_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C2_Linha.Text = pintValorAD


            Case 68 'Zero PT100 C3 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 3 uses the same range.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C3_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C3_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C3_Linha.Text = pintValorAD


            Case 69 'Zero PT100 C4 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 4: a raw 65536 - 100 = 65436 gives -100 and passes.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C4_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C4_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C4_Linha.Text = pintValorAD


            Case 70 'Zero PT100 C5 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 5 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C5_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C5_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C5_Linha.Text = pintValorAD


            Case 71 'Zero PT100 C6 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 6 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C6_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C6_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C6_Linha.Text = pintValorAD


            Case 72 'Zero PT100 C7 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 7 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C7_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C7_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C7_Linha.Text = pintValorAD


            Case 73 'Zero PT100 C8 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 8 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C8_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C8_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C8_Linha.Text = pintValorAD


            Case 74 'Zero PT100 C9 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 9 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C9_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C9_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C9_Linha.Text = pintValorAD


            Case 75 'Zero PT100 C10 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 10 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C10_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C10_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C10_Linha.Text = pintValorAD


            Case 76 'Zero PT100 C11 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 11 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C11_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C11_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C11_Linha.Text = pintValorAD


            Case 77 'Zero PT100 C12 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 12 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C12_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C12_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C12_Linha.Text = pintValorAD


            Case 78 'Zero PT100 C13 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 13 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C13_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C13_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C13_Linha.Text = pintValorAD


            Case 79 'Zero PT100 C14 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 14 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C14_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C14_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C14_Linha.Text = pintValorAD


            Case 80 'Zero PT100 C15 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 15 uses the same ±100 check.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C15_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C15_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C15_Linha.Text = pintValorAD


            Case 81 'Zero PT100 C16 LINHA.

                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Channel 16 is the highest index handled. Anything above 81 falls through the
                ' Select unchanged.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C16_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C16_Linha.BackColor = DefColorOK
                End If

                ' The signed value is shown after the colour is set, as in every PT100 zero step.
                txtZeroPT100AD_C16_Linha.Text = pintValorAD

        End Select


    End Sub

End Class
