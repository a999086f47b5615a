' Checks calibration readings for one measurement point and colours that point's text boxes to
' show whether each reading is within tolerance. One call passes an index that picks the point, a
' value in hundredths of the point's unit, and a raw count. A Select Case on the index picks which
' pair of boxes is filled and coloured with DefColorOK or DefColorError. Values are checked
' against a nominal with a ±0.05 tolerance, and counts against a fixed window for each point. For
' three points the nominal depends on the equipment id fetched from Sub_GetIDandNomeEqui at the
' start of each call. Zero points first read the count as a signed 16-bit number.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the boxes for the chosen index change; all other boxes keep their text and colour. An
    ''' index outside 1 to 37 matches no case and the call does nothing visible. pintValorAD is
    ''' ByVal, so the signed conversions below change only the local copy.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)

        ' Holds nominal minus measured value. It starts at 0, so a branch that does not assign it
        ' counts as within tolerance.
        Dim sglValor As Single = 0
        Dim lngIDEquip As Integer = 0
        Dim strNomeEqui As String = ""

        ' Fetched on every call, although only indexes 2 to 4 read lngIDEquip.
        Call Sub_GetIDandNomeEqui(lngIDEquip, strNomeEqui)

        ' Most cases repeat one pattern: derive the deviation, colour the value box, show the
        ' value, then colour and show the count box. A new point must follow that order to behave
        ' like the others.
        Select Case pintIndex
        Case 1
            ' Dividing an Integer by 100 with / gives a Double, so 1003 becomes 10.03 and the
            ' deviation is -0.03, which is in tolerance. The result is then narrowed to Single.
            sglValor = 10 - pintValor / 100
            ' The Single is widened back for the compare. The Single nearest 0.05 is slightly
            ' larger than the Double 0.05, so a deviation of exactly five hundredths is flagged.
            ' For example, 1005 gives -0.05 and the box turns to the error colour, while 1004 is
            ' accepted.
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpan10V.BackColor = DefColorError
            Else
                txtSpan10V.BackColor = DefColorOK
            End If
            ' Assigning a Double to Text relies on implicit conversion, so the decimal separator
            ' follows the current culture.
            txtSpan10V.Text = pintValor / 100
            ' The count is accepted only from 29000 to 32700 inclusive. Many span points share
            ' this window.
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanAD10V.BackColor = DefColorError
            Else
                txtSpanAD10V.BackColor = DefColorOK
            End If
            txtSpanAD10V.Text = pintValorAD

        Case 2
            ' The nominal depends on the id in lngIDEquip: 176 for id 1, and 150 for id 5 or 6.
            ' With any other id sglValor stays 0, so the value box is always coloured OK, while
            ' the count check still applies.
            If lngIDEquip = 1 Then
                sglValor = 176 - pintValor / 100
            ElseIf lngIDEquip = 5 Or lngIDEquip = 6 Then
                sglValor = 150 - pintValor / 100
            End If
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpan176mV.BackColor = DefColorError
            Else
                txtSpan176mV.BackColor = DefColorOK
            End If
            txtSpan176mV.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanAD176mV.BackColor = DefColorError
            Else
                txtSpanAD176mV.BackColor = DefColorOK
            End If
            txtSpanAD176mV.Text = pintValorAD

        Case 3
            ' Same id-dependent nominal as case 2: 88 for id 1, 75 for id 5 or 6, and no value
            ' check for other ids.
            If lngIDEquip = 1 Then
                sglValor = 88 - pintValor / 100
            ElseIf lngIDEquip = 5 Or lngIDEquip = 6 Then
                sglValor = 75 - pintValor / 100
            End If
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpan88mV.BackColor = DefColorError
            Else
                txtSpan88mV.BackColor = DefColorOK
            End If
            txtSpan88mV.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanAD88mV.BackColor = DefColorError
            Else
                txtSpanAD88mV.BackColor = DefColorOK
            End If
            txtSpanAD88mV.Text = pintValorAD

        Case 4
            ' Same scheme with nominals of 44 and 35. An unmatched id again leaves the deviation
            ' at 0.
            If lngIDEquip = 1 Then
                sglValor = 44 - pintValor / 100
            ElseIf lngIDEquip = 5 Or lngIDEquip = 6 Then
                sglValor = 35 - pintValor / 100
            End If
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpan44mV.BackColor = DefColorError
            Else
                txtSpan44mV.BackColor = DefColorOK
            End If
            txtSpan44mV.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanAD44mV.BackColor = DefColorError
            Else
                txtSpanAD44mV.BackColor = DefColorOK
            End If
            txtSpanAD44mV.Text = pintValorAD

        Case 5
            ' This case and cases 6 and 7 use fixed nominals, so the equipment id has no effect on
            ' them.
            sglValor = 5 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpan5V.BackColor = DefColorError
            Else
                txtSpan5V.BackColor = DefColorOK
            End If
            txtSpan5V.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanAD5V.BackColor = DefColorError
            Else
                txtSpanAD5V.BackColor = DefColorOK
            End If
            txtSpanAD5V.Text = pintValorAD

        Case 6
            sglValor = 350 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanPT100_350mV.BackColor = DefColorError
            Else
                txtSpanPT100_350mV.BackColor = DefColorOK
            End If
            txtSpanPT100_350mV.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanPT100_AD350mV.BackColor = DefColorError
            Else
                txtSpanPT100_AD350mV.BackColor = DefColorOK
            End If
            txtSpanPT100_AD350mV.Text = pintValorAD

        Case 7
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA.Text = pintValor / 100
            ' This point uses a narrower count window of 31573 to 31897, 324 counts wide, unlike
            ' the shared 29000 to 32700.
            If pintValorAD < 31573 Or pintValorAD > 31897 Then
                txtSpanCorrenteAD_20mA.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA.Text = pintValorAD

        Case 8
            ' This case checks no value. Only the count is judged, and it must equal exactly 4.
            ' The boxes are filled before they are coloured, unlike most other cases.
            txtZeroSaidaAna.Text = pintValor / 100
            txtZeroSaidaAnaAD.Text = pintValorAD
            If pintValorAD <> 4 Then
                txtZeroSaidaAnaAD.BackColor = DefColorError
            Else
                txtZeroSaidaAnaAD.BackColor = DefColorOK
            End If

        Case 9
            txtSpanSAnaCorrente.Text = pintValor / 100
            ' Cases 9 and 10 show the value without a tolerance check. Their counts must lie from
            ' 14000 to 15000.
            If pintValorAD < 14000 Or pintValorAD > 15000 Then
                txtSpanSAnaCorrenteAD.BackColor = DefColorError
            Else
                txtSpanSAnaCorrenteAD.BackColor = DefColorOK
            End If
            txtSpanSAnaCorrenteAD.Text = pintValorAD

        Case 10
            ' Same checks as case 9, written to the voltage output boxes.
            txtSpanSAnaTensao.Text = pintValor / 100
            If pintValorAD < 14000 Or pintValorAD > 15000 Then
                txtSpanSAnaTensaoAD.BackColor = DefColorError
            Else
                txtSpanSAnaTensaoAD.BackColor = DefColorOK
            End If
            txtSpanSAnaTensaoAD.Text = pintValorAD

        ' Index 11 is accepted but changes nothing.
        Case 11

        Case 12
            '-------------------------
            'Tensao de referencia AD
            '-------------------------
            txtTensaoRefAD.Text = pintValor / 100

        Case 13
            ' Counts below 32768 are kept as they are. Higher counts are read as 16-bit two's
            ' complement by subtracting 65536, so 65535 becomes -1 and 65500 becomes -36. This
            ' only holds if the count never exceeds 65535.
            If pintValorAD < 32768 Then
                pintValorAD = pintValorAD
            Else
                pintValorAD = (65536 - pintValorAD) * -1
            End If

            ' After the sign conversion, a zero reading is accepted within ±100 counts. So 65500
            ' (that is, -36) passes, and 150 fails.
            If pintValorAD < -100 Or pintValorAD > 100 Then
                txtZeroPT100AD.BackColor = DefColorError
            Else
                txtZeroPT100AD.BackColor = DefColorOK
            End If
            ' This case uses an explicit ToString, while the matching zero cases 30, 34 and 35
            ' rely on implicit conversion. Both show the same digits.
            txtZeroPT100AD.Text = pintValorAD.ToString

        Case 14
            ' Cases 14 to 29 are sixteen identical channels, C1 to C16. Each has a nominal of 20
            ' and the shared 29000 to 32700 count window. Only the boxes differ, so a change to
            ' one channel's rule would normally be repeated in all sixteen.
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C1.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C1.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C1.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C1.Text = pintValorAD

        Case 15
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C2.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C2.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C2.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C2.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C2.Text = pintValorAD

        Case 16
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C3.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C3.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C3.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C3.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C3.Text = pintValorAD

        Case 17
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C4.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C4.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C4.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C4.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C4.Text = pintValorAD

        Case 18
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C5.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C5.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C5.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C5.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C5.Text = pintValorAD

        Case 19
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C6.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C6.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C6.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C6.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C6.Text = pintValorAD

        Case 20
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C7.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C7.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C7.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C7.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C7.Text = pintValorAD

        Case 21
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C8.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C8.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C8.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C8.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C8.Text = pintValorAD

        Case 22
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C9.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C9.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C9.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C9.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C9.Text = pintValorAD

        Case 23
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C10.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C10.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C10.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C10.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C10.Text = pintValorAD

        Case 24
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C11.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C11.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C11.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C11.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C11.Text = pintValorAD

        Case 25
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C12.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C12.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C12.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C12.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C12.Text = pintValorAD

        Case 26
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C13.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C13.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C13.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C13.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C13.Text = pintValorAD

        Case 27
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C14.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C14.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C14.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C14.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C14.Text = pintValorAD

        Case 28
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C15.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C15.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C15.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C15.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C15.Text = pintValorAD

        Case 29
            sglValor = 20 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCorrente_20mA_C16.BackColor = DefColorError
            Else
                txtSpanCorrente_20mA_C16.BackColor = DefColorOK
            End If
            txtSpanCorrente_20mA_C16.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanCorrenteAD_20mA_C16.BackColor = DefColorError
            Else
                txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK
            End If
            txtSpanCorrenteAD_20mA_C16.Text = pintValorAD

        Case 30
            ' Same signed conversion and ±100 window as case 13, applied to the _1 zero box.
            If pintValorAD < 32768 Then
                pintValorAD = pintValorAD
            Else
                pintValorAD = (65536 - pintValorAD) * -1
            End If
            If pintValorAD < -100 Or pintValorAD > 100 Then
                txtZeroPT100AD_1.BackColor = DefColorError
            Else
                txtZeroPT100AD_1.BackColor = DefColorOK
            End If
            txtZeroPT100AD_1.Text = pintValorAD

        Case 31
            ' The nominal is 620, and the count window moves up to 50000 to 51000. Case 36/37 uses
            ' the same pair of limits for its own boxes.
            sglValor = 620 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanPT100_620mV.BackColor = DefColorError
            Else
                txtSpanPT100_620mV.BackColor = DefColorOK
            End If
            txtSpanPT100_620mV.Text = pintValor / 100
            If pintValorAD < 50000 Or pintValorAD > 51000 Then
                txtSpanPT100_AD620mV.BackColor = DefColorError
            Else
                txtSpanPT100_AD620mV.BackColor = DefColorOK
            End If
            txtSpanPT100_AD620mV.Text = pintValorAD

        Case 32
            ' The count is sign-converted as in the other zero cases, but then checked against
            ' 14000 to 15000. Any converted negative number therefore fails, and only counts from
            ' 14000 to 15000 pass.
            If pintValorAD < 32768 Then
                pintValorAD = pintValorAD
            Else
                pintValorAD = (65536 - pintValorAD) * -1
            End If
            If pintValorAD < 14000 Or pintValorAD > 15000 Then
                txtZeroPT100AD_1_Linha.BackColor = DefColorError
            Else
                txtZeroPT100AD_1_Linha.BackColor = DefColorOK
            End If
            txtZeroPT100AD_1_Linha.Text = pintValorAD

        Case 33
            ' The nominal is a fixed 75 with the shared count window, and the equipment id is not
            ' used.
            sglValor = 75 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanPT100_75mV_Linha.BackColor = DefColorError
            Else
                txtSpanPT100_75mV_Linha.BackColor = DefColorOK
            End If
            txtSpanPT100_75mV_Linha.Text = pintValor / 100
            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtSpanPT100_AD75mV_Linha.BackColor = DefColorError
            Else
                txtSpanPT100_AD75mV_Linha.BackColor = DefColorOK
            End If
            txtSpanPT100_AD75mV_Linha.Text = pintValorAD

        Case 34
            ' Same signed conversion and ±100 window as case 13, for the Cu10 zero box.
            If pintValorAD < 32768 Then
                pintValorAD = pintValorAD
            Else
                pintValorAD = (65536 - pintValorAD) * -1
            End If
            If pintValorAD < -100 Or pintValorAD > 100 Then
                txtZeroCu10AD.BackColor = DefColorError
            Else
                txtZeroCu10AD.BackColor = DefColorOK
            End If
            txtZeroCu10AD.Text = pintValorAD

        Case 35
            ' Identical to case 34 except that it writes to the _Linha Cu10 zero box.
            If pintValorAD < 32768 Then
                pintValorAD = pintValorAD
            Else
                pintValorAD = (65536 - pintValorAD) * -1
            End If
            If pintValorAD < -100 Or pintValorAD > 100 Then
                txtZeroCu10AD_Linha.BackColor = DefColorError
            Else
                txtZeroCu10AD_Linha.BackColor = DefColorOK
            End If
            txtZeroCu10AD_Linha.Text = pintValorAD

        Case 36, 37
            ' Indexes 36 and 37 update the same pair of boxes, so the later call of the two
            ' decides what is shown. Limits match case 31: a nominal of 620 and counts from 50000
            ' to 51000.
            sglValor = 620 - pintValor / 100
            If sglValor > 0.05 Or sglValor < -0.05 Then
                txtSpanCu10.BackColor = DefColorError
            Else
                txtSpanCu10.BackColor = DefColorOK
            End If
            txtSpanCu10.Text = pintValor / 100

            If pintValorAD < 50000 Or pintValorAD > 51000 Then
                txtSpanCu10AD.BackColor = DefColorError
            Else
                txtSpanCu10AD.BackColor = DefColorOK
            End If
            txtSpanCu10AD.Text = pintValorAD

        End Select
    End Sub

End Class
