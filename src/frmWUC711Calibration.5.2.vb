' Shows a calibration device's readings on the form and marks each one as passing or failing.
' SubAtualizaValorCalib receives a field index, a reading multiplied by 100 and a raw converter
' count. It looks up the equipment type and firmware version, then a single Select Case routes the
' values to the matching pair of text boxes. Readings are judged by their distance from a target
' within a tolerance band, and counts by an inclusive window; zero counts are first folded from
' unsigned 16-bit form to signed. All working state is local, so calls can arrive in any order,
' and only the text boxes carry results from one call to the next.
Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates one calibration field of the form from a device reading. pintIndex picks the field,
    ''' pintValor is the engineering reading multiplied by 100, and pintValorAD is the raw converter
    ''' count. Each handled index writes the reading and count text boxes and colors them with
    ''' DefColorOK or DefColorError. An index with no Case here leaves the form untouched.
    ''' </summary>
    Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)

        ' Holds the target minus the scaled reading, so a positive value means the reading came in
        ' below target and a negative one above it. The band tests are symmetric, so either sign
        ' fails once it passes the limit.
        Dim sngErro As Single
        ' Filled in by Sub_GetIDandNomeEqui below. The branches compare it with 1, 2, 5, 6 and 26.
        ' Any other value, including a 0 left by the declaration, takes the Else or Case Else path
        ' of whichever branch runs.
        Dim intTipoEquipamento As Integer

        ' Most branches compare sngErro against a tolerance band, so it starts at zero. A branch
        ' that never assigns it therefore tests a zero error and always colors the reading as
        ' passing.
        sngErro = 0

        Dim strIDEquip As String = ""

        ' The equipment type is fetched on every call, before the Select, because the targets for
        ' indices 2 to 4 and the count limits for 14 to 49 depend on it.
        Call Sub_GetIDandNomeEqui(intTipoEquipamento, strIDEquip)

        'Lê a versão do equipamento
        Dim pintVersion As Integer
        ' Read only at index 33, together with pintVersion. Any major version above 1, or version
        ' 1 with a subversion of 2 or more, selects the newer target there.
        Dim pintSubVersion As Integer
        Dim pintRevision As Integer

        ' Only index 33 reads the firmware version.
        Call FunGetFirmwareVersion(pintVersion, pintSubVersion, pintRevision)

        ' Both limits start at zero and are set per branch. The count checks for indices 35 to 49
        ' read them, so each of those branches must assign both limits before its check.
        Dim intADLimiteMinimo As Integer = 0
        ' Index 34 also reads both limits in its count check, so it follows the same rule of
        ' assigning them before the check.
        Dim intADLimiteMaximo As Integer = 0

        ' Indices 11 and 13, and any value outside 1 to 81, match no Case. Indices 30 and 50 write
        ' the same C1 zero fields, and 32 and 66 write the same C1 line zero fields, so whichever
        ' index of a pair is called last decides what the form shows.
        Select Case pintIndex
            Case 1
                ' The reading arrives multiplied by 100. Example: pintValor 1003 is 10.03, which
                ' gives an error of 10 - 10.03 = -0.03, inside the ±0.05 band.
                sngErro = 10 - pintValor / 100

                ' The pass band is ±0.05 around the target, and an error beyond it on either side
                ' is marked as failing.
                If sngErro > 0.05 Or sngErro < -0.05 Then
                    ' Example: pintValor 994 reads 9.94, which gives an error of 0.06, so this
                    ' line sets the failing color.
                    txtSpan10V.BackColor = DefColorError
                Else
                    ' Example: pintValor 1000 gives an error of exactly 0 and takes this branch.
                    txtSpan10V.BackColor = DefColorOK
                End If

                ' pintValor / 100 is floating-point division, so 1003 shows as 10.03 instead of
                ' being truncated. The implicit conversion to text follows the current culture's
                ' decimal separator.
                txtSpan10V.Text = pintValor / 100

                ' Raw count window for the 10 volt span, inclusive at both ends: 30909 and 31177
                ' pass, 30908 fails.
                If pintValorAD < 30909 Or pintValorAD > 31177 Then
                    ' The count is colored independently of the reading. Example: a reading of
                    ' 10.00 passes while a count of 31200, above 31177, still fails.
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If

                ' The raw count is displayed as received, without scaling.
                txtSpanAD10V.Text = pintValorAD

            Case 2
                Select Case intTipoEquipamento
                    Case 1
                        sngErro = 176 - pintValor / 100
                    Case 5, 6
                        sngErro = 150 - pintValor / 100
                End Select

            Case 3

                ' The target is 88 for equipment type 1 and 75 for every other type, including 5
                ' and 6.
                Select Case intTipoEquipamento
                    Case 1
                        ' Example: type 1 with pintValor 8795 reads 87.95, an error of 0.05, which
                        ' lies outside the tighter ±0.02 band used for this span.
                        sngErro = 88 - pintValor / 100

                    Case 5, 6
                        sngErro = 75 - pintValor / 100
                    ' Because this Case Else also assigns the error, every equipment type is
                    ' judged at this index, and none keeps the zero default.
                    Case Else
                        sngErro = 75 - pintValor / 100
                End Select

                ' The millivolt spans use a tighter band of ±0.02. Example for type 1: pintValor
                ' 8801 gives 88.01 and an error of -0.01, which passes; 8804 gives -0.04 and
                ' fails.
                If sngErro > 0.02 Or sngErro < -0.02 Then
                    txtSpan88mV.BackColor = DefColorError
                Else
                    txtSpan88mV.BackColor = DefColorOK
                End If

                ' Example: for type 5, pintValor 7501 displays as 75.01, and its error of -0.01
                ' passes.
                txtSpan88mV.Text = pintValor / 100

                ' Inclusive raw count window for this span.
                If pintValorAD < 31623 Or pintValorAD > 31756 Then
                    ' Example: a count of 31700 lies inside 31623 to 31756 and passes, while 31757
                    ' fails. The window is the same for every equipment type, even though the
                    ' reading target is not.
                    txtSpanAD88mV.BackColor = DefColorError
                Else
                    txtSpanAD88mV.BackColor = DefColorOK
                End If

                txtSpanAD88mV.Text = pintValorAD

            Case 4

                ' The target is 44 for equipment type 1 and 35 for every other type. Example for
                ' type 5: pintValor 3501 gives an error of -0.01, which passes.
                Select Case intTipoEquipamento
                    Case 1
                        ' Example: type 1 with pintValor 4397 reads 43.97, an error of 0.03, which
                        ' fails.
                        sngErro = 44 - pintValor / 100

                    Case 5, 6
                        sngErro = 35 - pintValor / 100
                    Case Else
                        ' Type 26, for instance, reaches this arm and is judged against 35.
                        sngErro = 35 - pintValor / 100
                End Select

                If sngErro > 0.02 Or sngErro < -0.02 Then
                    ' Example: type 6 with pintValor 3515 reads 35.15, an error of -0.15, so the
                    ' reading is marked as failing.
                    txtSpan44mV.BackColor = DefColorError
                Else
                    txtSpan44mV.BackColor = DefColorOK
                End If

                txtSpan44mV.Text = pintValor / 100

                ' Inclusive raw count window for this span.
                If pintValorAD < 29512 Or pintValorAD > 29694 Then
                    ' Example: a count of 29600 passes, while 29500 falls below 29512 and fails.
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If

                txtSpanAD44mV.Text = pintValorAD

            Case 5
                ' Target 5, with the same ±0.05 band as the 10 volt span. Example: pintValor 497
                ' gives 4.97 and an error of 0.03, which passes.
                sngErro = 5 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    ' Example: pintValor 506 reads 5.06, an error of -0.06, which fails.
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If

                ' Example: pintValor 500 displays as 5, since converting the Double 5.0 to text
                ' drops the trailing zeros.
                txtSpan5V.Text = pintValor / 100

                If pintValorAD < 30902 Or pintValorAD > 31162 Then
                    ' Inclusive raw count window for the 5 volt span.
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If

                txtSpanAD5V.Text = pintValorAD

            Case 6
                sngErro = 350 - pintValor / 100

            Case 7
                ' Target 20 with a ±0.05 band. Example: pintValor 2006 gives 20.06 and an error of
                ' -0.06, which fails.
                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    ' Example: pintValor 1998 reads 19.98, an error of 0.02, which passes, while
                    ' 1993 gives 0.07 and fails.
                    txtSpanCorrente_20mA.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA.Text = pintValor / 100


                ' This current span accepts a wide count window, 29000 to 32700 inclusive.
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    ' Example: a count of 29000 passes at the lower edge, while 28999 and 32701
                    ' both fail.
                    txtSpanCorrenteAD_20mA.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA.Text = pintValorAD

            Case 8

                ' The reading gets no tolerance check here; only the raw count is judged.
                txtZeroSaidaAna.Text = pintValor / 100

                ' Here the count text is written before its color is chosen, the reverse of most
                ' branches. The order makes no difference to the final display.
                txtZeroSaidaAnaAD.Text = pintValorAD

                ' Only a count of exactly 4 passes. Any other value, including 3 or 5, is marked
                ' as an error.
                If pintValorAD = 4 Then
                    txtZeroSaidaAnaAD.BackColor = DefColorOK
                Else
                    txtZeroSaidaAnaAD.BackColor = DefColorError
                End If

            Case 9

                ' The reading is only displayed and gets no color, so at this index only the count
                ' can show a failure.
                txtSpanSAnaCorrente.Text = pintValor / 100

                ' Counts here run from 58000 to 65000, above 32767. They are judged as unsigned
                ' values and are not folded to negatives like the PT100 zero counts further down.
                If pintValorAD < 58000 Or pintValorAD > 65000 Then
                    ' Example: a count of 60000 passes, while 57999 and 65001 fail.
                    txtSpanSAnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanSAnaCorrenteAD.BackColor = DefColorOK
                End If

                txtSpanSAnaCorrenteAD.Text = pintValorAD

            Case 10
                ' As at index 9, the reading gets no tolerance check, and the box keeps whatever
                ' background color it already had.
                txtSpanSAnaTensao.Text = pintValor / 100

                ' Same unsigned window as the current output span above.
                If pintValorAD < 58000 Or pintValorAD > 65000 Then
                    ' Example: 65000 passes at the upper edge and 58000 at the lower edge.
                    txtSpanSAnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanSAnaTensaoAD.BackColor = DefColorOK
                End If

                txtSpanSAnaTensaoAD.Text = pintValorAD

            Case 12
                ' Displayed only; this field gets no pass or fail color.
                txtTensaoRefAD.Text = pintValor / 100

            Case 14

                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                ' Indices 14 to 29 map one to one to channels C1 to C16. Each channel's reading is
                ' checked against target 20 with the ±0.05 band.
                sngErro = 20 - pintValor / 100

                ' Example: pintValor 2004 reads 20.04, an error of -0.04, which passes, while 2006
                ' gives -0.06 and fails.
                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C1.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C1.Text = pintValor / 100

                ' Inclusive window of 31573 to 31897 for the channel span count.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    ' Example: a count of 31600 passes for channel C1, while 31900, above 31897,
                    ' fails.
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD

            ' Channel C2 is judged exactly like C1, with target 20, a ±0.05 band and a count
            ' window of 31573 to 31897. Only the text boxes differ.
            Case 15
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    ' Example: pintValor 1996 reads 19.96, an error of 0.04, which passes, so this
                    ' line is skipped.
                    txtSpanCorrente_20mA_C2.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C2.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C2.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    ' Example: 31573 passes at the lower edge of the window, and 31572 fails.
                    txtSpanCorrenteAD_20mA_C2.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C2.Text = pintValorAD

            ' Channel C3, with the same rules as C1.
            Case 16
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    ' Example: pintValor 2010 reads 20.1, an error of -0.1, which fails here.
                    txtSpanCorrente_20mA_C3.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C3.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C3.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    ' Example: 31897 passes at the upper edge, and 31898 fails.
                    txtSpanCorrenteAD_20mA_C3.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C3.Text = pintValorAD

            ' Channel C4. Example: pintValor 2000 displays as 20 and passes with zero error.
            Case 17
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C4.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C4.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C4.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    ' Example: a count of 31000 is below 31573 and fails.
                    txtSpanCorrenteAD_20mA_C4.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C4.Text = pintValorAD

            ' Channel C5. Example: pintValor 1994 reads 19.94, an error of 0.06, and fails.
            Case 18
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C5.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C5.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C5.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    ' Example: a count of 31750 falls inside the window and passes.
                    txtSpanCorrenteAD_20mA_C5.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C5.Text = pintValorAD

            ' Channel C6, judged like the other channel spans. Example: pintValor 1950 reads 19.5,
            ' an error of 0.5, which fails.
            Case 19
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C6.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C6.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C6.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C6.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C6.Text = pintValorAD

            ' Channel C7. Example: pintValor 2002 reads 20.02, an error of -0.02, and passes.
            Case 20
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C7.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C7.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C7.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    ' Example: a count of 32000 lies above 31897 and fails.
                    txtSpanCorrenteAD_20mA_C7.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C7.Text = pintValorAD

            ' Channel C8. Example: pintValor 2100 reads 21, an error of -1, and fails.
            Case 21
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C8.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C8.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C8.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    ' Example: a count of 31650 passes.
                    txtSpanCorrenteAD_20mA_C8.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C8.Text = pintValorAD

            ' Channel C9. The count window stays 31573 to 31897 for each channel from C1 to C16.
            Case 22
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C9.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C9.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C9.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C9.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C9.Text = pintValorAD

            ' Channel C10. Example: pintValor 1997 reads 19.97, an error of 0.03, and passes.
            Case 23
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C10.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C10.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C10.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C10.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C10.Text = pintValorAD

            ' Channel C11. Example: a count of 0 fails the window, whatever the reading.
            Case 24
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C11.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C11.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C11.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C11.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C11.Text = pintValorAD

            ' Channel C12. Example: pintValor 0 gives an error of 20 and fails, while the count is
            ' still judged separately.
            Case 25
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C12.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C12.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C12.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C12.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C12.Text = pintValorAD

            ' Here 26 is the field index for channel C13. The equipment type 26 tested on the next
            ' line is a separate value.
            Case 26
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C13.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C13.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C13.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C13.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C13.Text = pintValorAD

            ' Channel C14. Example: pintValor 2001 reads 20.01 and passes with an error of -0.01.
            Case 27
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C14.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C14.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C14.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C14.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C14.Text = pintValorAD

            ' Channel C15. Example: a count of 31897 passes at the upper edge.
            Case 28
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C15.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C15.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C15.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C15.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C15.Text = pintValorAD

            ' Channel C16 is the last channel span. The zero current fields for the same channels
            ' follow at indices 34 to 49.
            Case 29
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 31000
                    intADLimiteMaximo = 32000
                Else
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                sngErro = 20 - pintValor / 100

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanCorrente_20mA_C16.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C16.BackColor = DefColorOK
                End If

                txtSpanCorrente_20mA_C16.Text = pintValor / 100

                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA_C16.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C16.Text = pintValorAD

            Case 30
                ' The count arrives as an unsigned 16-bit value. Values from 32768 up are folded
                ' into two's complement negatives, so small offsets below zero read correctly.
                ' Example: 65535 becomes -1, 65436 becomes -100 and 32768 becomes -32768, while 0
                ' to 32767 pass through unchanged. The fold must come before the range check and
                ' the display; otherwise a count just below zero would show as about 65500 and
                ' fail the check.
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                ' The window of 5177 to 5211 is applied after folding, so any count folded to a
                ' negative fails here.
                If pintValorAD < 5177 Or pintValorAD > 5211 Then
                    ' Example: a count of 5190 passes, and 5212 fails above the window.
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If

                ' The folded, signed value is what gets displayed.
                txtZeroPT100AD_C1.Text = pintValorAD

            ' PT100 620 millivolt span. Example: pintValor 62003 reads 620.03, an error of -0.03,
            ' which passes, while 61990 gives 0.1 and fails.
            Case 31
                sngErro = 620 - pintValor / 100
                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanPT100_620mV.BackColor = DefColorError
                Else
                    txtSpanPT100_620mV.BackColor = DefColorOK
                End If

                txtSpanPT100_620mV.Text = pintValor / 100

                If pintValorAD < 17837 Or pintValorAD > 17891 Then
                    ' Example: a count of 17850 passes, while 17836 and 17892 fail the inclusive
                    ' window of 17837 to 17891.
                    txtSpanPT100_AD620mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD620mV.BackColor = DefColorOK
                End If

                txtSpanPT100_AD620mV.Text = pintValorAD

            Case 32
                ' This is the same unsigned-to-signed fold as index 30, and here too it must run
                ' before the ±100 check below.
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                ' The line zero passes when the signed count lies within ±100 inclusive. Example:
                ' 65500 folds to -36 and passes, while 101 fails.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                ' The C1 line zero box is also written by index 66, so the later of the two calls
                ' decides what it shows.
                txtZeroPT100AD_C1_Linha.Text = pintValorAD

            Case 33
                ' The target follows the firmware version: 150 from version 1.2 on, otherwise 35.
                ' Example: version 1 and subversion 2 with pintValor 15003 give an error of -0.03,
                ' which passes.
                If pintVersion > 1 Or (pintVersion = 1 And pintSubVersion >= 2) Then
                    ' Version 2 with subversion 0 also takes this branch, since any major version
                    ' above 1 qualifies regardless of subversion.
                    sngErro = 150 - pintValor / 100
                Else
                    ' Version 1 with subversion 1, and version 0 with any subversion, land here
                    ' with target 35.
                    sngErro = 35 - pintValor / 100
                End If


                ' Example: firmware 1.1 with pintValor 3500 reads 35 and passes with zero error,
                ' while the same reading under 1.2 gives an error of 115 and fails.
                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtSpanPT100_75mV_Linha.BackColor = DefColorError
                Else
                    txtSpanPT100_75mV_Linha.BackColor = DefColorOK
                End If

                txtSpanPT100_75mV_Linha.Text = pintValor / 100

                ' Same wide window of 29000 to 32700 as the current span at index 7.
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanPT100_AD75mV_Linha.BackColor = DefColorError
                Else
                    txtSpanPT100_AD75mV_Linha.BackColor = DefColorOK
                End If

                txtSpanPT100_AD75mV_Linha.Text = pintValorAD

            ' Zero current for channel C1, with the same per-type limits as indices 35 to 49.
            ' Example: a count of 168 passes for type 2 but fails for type 1, since 168 is below
            ' 29000.
            Case 34
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    ' Example: type 1 with pintValor 1993 reads 19.93, an error of 0.07, and
                    ' fails.
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                ' Example: type 26 with pintValor 500 still gets the passing color here, because
                ' its branch above computed no error.
                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C1.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C1.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C1.Text = pintValor / 100


                ' Both arms of the type test above assign the limits, so the zero starting values
                ' never reach this comparison.
                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If

                ' The count is shown raw, without the fold used for the PT100 zeros, so a count of
                ' 65535 here fails either window instead of being treated as -1.
                txtZeroCorrenteAD_20mA_C1.Text = pintValorAD

            Case 35
                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    ' For equipment types 2 and 26, the zero count must lie between 165 and 175
                    ' inclusive. sngErro is left at zero for those types, so the reading itself
                    ' always shows as passing. Every other type checks the reading against 20 with
                    ' a ±0.05 band and the count against 29000 to 32700.
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    ' Example: type 5 with pintValor 2003 reads 20.03, an error of -0.03, which
                    ' passes.
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C2.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C2.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C2.Text = pintValor / 100

                ' Uses the limits chosen above for this equipment type. Example: type 26 with
                ' count 170 passes, while 176 fails.
                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C2.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C2.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C2.Text = pintValorAD

            Case 36


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    ' Same rule as index 35: types 2 and 26 judge only the count, between 165 and
                    ' 175.
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    ' Example: type 6 with pintValor 2008 reads 20.08, an error of -0.08, and
                    ' fails.
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C3.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C3.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C3.Text = pintValor / 100

                ' Example: type 2 with a count of 164 fails just below 165, while type 1 with a
                ' count of 30000 passes.
                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C3.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C3.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C3.Text = pintValorAD

            ' Zero current for channel C4, under the same per-type rule as C2.
            Case 37


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                ' Example: type 1 with pintValor 2000 passes with zero error, and type 26 with the
                ' same value also passes, but only because no error was computed for it.
                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C4.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C4.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C4.Text = pintValor / 100

                ' Example: type 26 with a count of 175 passes at the upper edge.
                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C4.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C4.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C4.Text = pintValorAD

            ' Zero current for channel C5.
            Case 38


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    ' Example: type 1 with pintValor 1990 reads 19.9, an error of 0.1, and fails.
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C5.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C5.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C5.Text = pintValor / 100

                ' Example: type 2 with a count of 29500 fails, since for that type the window is
                ' only 165 to 175.
                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C5.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C5.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C5.Text = pintValorAD

            ' Zero current for channel C6. Example: type 5 with a count of 32700 passes at the
            ' upper edge of its window.
            Case 39


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C6.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C6.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C6.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C6.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C6.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C6.Text = pintValorAD

            ' Zero current for channel C7. Example: type 26 with a count of 166 passes.
            Case 40


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C7.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C7.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C7.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C7.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C7.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C7.Text = pintValorAD

            ' Zero current for channel C8. Example: type 1 with a count of 32701 fails.
            Case 41


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C8.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C8.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C8.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C8.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C8.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C8.Text = pintValorAD

            ' Zero current for channel C9. Example: type 6 with pintValor 1996 reads 19.96 and
            ' passes.
            Case 42


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C9.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C9.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C9.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C9.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C9.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C9.Text = pintValorAD

            ' Zero current for channel C10. Example: type 2 with a count of 176 fails just above
            ' the window.
            Case 43


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C10.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C10.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C10.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C10.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C10.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C10.Text = pintValorAD

            ' Zero current for channel C11. Example: type 1 with a count of 28999 fails just below
            ' 29000.
            Case 44


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C11.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C11.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C11.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C11.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C11.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C11.Text = pintValorAD

            ' Zero current for channel C12. Example: type 26 with a count of 170 passes.
            Case 45


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C12.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C12.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C12.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C12.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C12.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C12.Text = pintValorAD

            ' Zero current for channel C13. Example: type 5 with pintValor 2010 reads 20.1, an
            ' error of -0.1, and fails.
            Case 46


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C13.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C13.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C13.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C13.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C13.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C13.Text = pintValorAD

            ' Zero current for channel C14. Example: type 1 with a count of 29000 passes at the
            ' lower edge.
            Case 47


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C14.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C14.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C14.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C14.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C14.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C14.Text = pintValorAD

            ' Zero current for channel C15. Example: type 2 with a count of 0 fails, while its
            ' reading box still passes.
            Case 48


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C15.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C15.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C15.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C15.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C15.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C15.Text = pintValorAD

            ' Zero current for channel C16, the last of this group. The PT100 C1 zero follows at
            ' index 50.
            Case 49


                'Verifica qual o equipamento e define a faixa de aceitação
                If intTipoEquipamento = 2 Or intTipoEquipamento = 26 Then 'WUC-800CP3 e WUC-500CP3
                    intADLimiteMinimo = 165
                    intADLimiteMaximo = 175
                Else
                    sngErro = 20 - pintValor / 100
                    intADLimiteMinimo = 29000
                    intADLimiteMaximo = 32700
                End If

                If sngErro > 0.05 Or sngErro < -0.05 Then
                    txtZeroCorrente_20mA_C16.BackColor = DefColorError
                Else
                    txtZeroCorrente_20mA_C16.BackColor = DefColorOK
                End If

                txtZeroCorrente_20mA_C16.Text = pintValor / 100

                If pintValorAD < intADLimiteMinimo Or pintValorAD > intADLimiteMaximo Then
                    txtZeroCorrenteAD_20mA_C16.BackColor = DefColorError
                Else
                    txtZeroCorrenteAD_20mA_C16.BackColor = DefColorOK
                End If

                txtZeroCorrenteAD_20mA_C16.Text = pintValorAD

            Case 50
                ' Same fold and window as index 30. Both indices update the txtZeroPT100AD_C1
                ' fields.
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                ' Example: a raw count of 65000 folds to -536 and fails, while 5200 passes
                ' unchanged.
                If pintValorAD < 5177 Or pintValorAD > 5211 Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If

                ' This replaces whatever index 30 last showed in the same box.
                txtZeroPT100AD_C1.Text = pintValorAD

            Case 51
                ' Indices 51 to 65 cover the zero counts for channels C2 to C16. Each count is
                ' folded to signed and accepted within ±100.
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                ' Example: raw 65436 folds to -100 and passes at the lower edge, while 65435 folds
                ' to -101 and fails.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C2.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C2.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C2.Text = pintValorAD

            ' Channel C3 zero count. Example: raw 100 passes unchanged at the upper edge, and 101
            ' fails.
            Case 52
                ' pintValorAD is passed ByVal, so this fold changes only the local copy, and the
                ' caller's count stays as sent.
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C3.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C3.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C3.Text = pintValorAD

            ' Channel C4 zero count. Example: raw 65535 folds to -1 and passes.
            Case 53
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C4.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C4.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C4.Text = pintValorAD

            ' Channel C5 zero count. Example: raw 32768 folds to -32768 and fails.
            Case 54
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C5.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C5.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C5.Text = pintValorAD

            ' Channel C6 zero count. Example: raw 32767 is not folded and fails, being far above
            ' 100.
            Case 55
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C6.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C6.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C6.Text = pintValorAD

            ' Channel C7 zero count. Example: raw 0 passes.
            Case 56
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C7.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C7.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C7.Text = pintValorAD

            ' Channel C8 zero count. Example: raw 65400 folds to -136 and fails.
            Case 57
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C8.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C8.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C8.Text = pintValorAD

            ' Channel C9 zero count. Example: raw 50 passes unchanged.
            Case 58
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C9.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C9.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C9.Text = pintValorAD

            ' Channel C10 zero count. Example: raw 65450 folds to -86 and passes.
            Case 59
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C10.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C10.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C10.Text = pintValorAD

            ' Channel C11 zero count. Example: raw 200 fails above the window.
            Case 60
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C11.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C11.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C11.Text = pintValorAD

            ' Channel C12 zero count. Example: raw 50000 folds to -15536 and fails.
            Case 61
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C12.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C12.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C12.Text = pintValorAD

            ' Channel C13 zero count. Example: raw 65437 folds to -99 and passes.
            Case 62
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C13.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C13.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C13.Text = pintValorAD

            ' Channel C14 zero count. Example: raw 99 passes.
            Case 63
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C14.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C14.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C14.Text = pintValorAD

            ' Channel C15 zero count. Example: raw 65530 folds to -6 and passes.
            Case 64
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C15.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C15.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C15.Text = pintValorAD

            ' Channel C16 zero count, the last before the line zero group.
            Case 65

                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C16.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C16.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C16.Text = pintValorAD

            Case 66
                ' Indices 66 to 81 cover the line zero counts for channels C1 to C16. Index 66
                ' updates the same C1 line fields as index 32, with the same fold and ±100 window.
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                ' Example: raw 65480 folds to -56 and passes, while raw 150 fails.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = pintValorAD

            ' Line zero for channel C2, with the same fold and ±100 window as C1. Example: raw
            ' 65535 folds to -1 and passes.
            Case 67
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C2_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C2_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C2_Linha.Text = pintValorAD

            ' C3 line zero. Example: raw 101 fails just above the window.
            Case 68
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C3_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C3_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C3_Linha.Text = pintValorAD

            ' C4 line zero. Example: raw 65430 folds to -106 and fails.
            Case 69
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C4_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C4_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C4_Linha.Text = pintValorAD

            ' C5 line zero. Example: raw 0 passes.
            Case 70
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C5_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C5_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C5_Linha.Text = pintValorAD

            ' C6 line zero. Example: raw 40000 folds to -25536 and fails.
            Case 71
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C6_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C6_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C6_Linha.Text = pintValorAD

            ' C7 line zero. Example: raw 65510 folds to -26 and passes.
            Case 72
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C7_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C7_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C7_Linha.Text = pintValorAD

            ' C8 line zero. Example: raw 100 passes at the upper edge.
            Case 73
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C8_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C8_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C8_Linha.Text = pintValorAD

            ' C9 line zero. Example: raw 65436 folds to -100 and passes at the lower edge.
            Case 74
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C9_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C9_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C9_Linha.Text = pintValorAD

            ' C10 line zero. Example: raw 300 fails.
            Case 75
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C10_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C10_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C10_Linha.Text = pintValorAD

            ' C11 line zero. Example: raw 65000 folds to -536 and fails.
            Case 76
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C11_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C11_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C11_Linha.Text = pintValorAD

            ' C12 line zero. Example: raw 75 passes.
            Case 77
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C12_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C12_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C12_Linha.Text = pintValorAD

            ' C13 line zero. Example: raw 32769 folds to -32767 and fails.
            Case 78
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C13_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C13_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C13_Linha.Text = pintValorAD

            ' C14 line zero. Example: raw 65520 folds to -16 and passes.
            Case 79
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C14_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C14_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C14_Linha.Text = pintValorAD

            ' C15 line zero. Example: a caller that already sends -5 stays below 32768, so the
            ' value skips the fold and passes.
            Case 80
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C15_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C15_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C15_Linha.Text = pintValorAD

            ' C16 line zero, the last index handled here. Any index above 81 falls through the
            ' Select without touching the form.
            Case 81
                If pintValorAD >= 32768 Then _
                    pintValorAD = (65536 - pintValorAD) * -1

                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C16_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C16_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C16_Linha.Text = pintValorAD

        End Select
    End Sub

End Class
