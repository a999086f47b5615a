' Shows calibration readings on the form and colours each reading box by whether it lies in its
' accepted window. The one method takes a slot index, a reading scaled by 100 and a raw converter
' count. For most slots it checks the scaled reading against a fixed target within ±0.05 and the
' count against a fixed range, then writes both into that slot's boxes. For a few slots the target
' depends on the equipment code returned by Sub_GetIDandNomeEqui. For the zero slots the 16-bit
' count is first reinterpreted as signed. Each call touches only the boxes of its own slot, so the
' form keeps the latest result per slot.
Partial Public Class frmGeneralCalibration
    Inherits Form

    ''' <summary>
    ''' Updates one calibration slot on the form. pintIndex picks the slot from 1 to 37; any other
    ''' value matches no Case and changes nothing. pintValor is the measured value times 100, so
    ''' 1000 stands for 10.00. pintValorAD is the raw converter count for the same reading. Each
    ''' slot sets its boxes' BackColor to DefColorError or DefColorOK and writes the values, so the
    ''' colour matches the value written in the same call.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        ' Difference between the target and the scaled reading; it stays 0 in branches that do not
        ' assign it. pintValor / 100 uses VB's / operator, which returns a Double even for two
        ' Integers, so the hundredths survive before being narrowed to this Single.
        Dim lngDif As Single = 0
        Dim lintCodEqui As Integer = 0
        Dim lstrnomeEqui As String = ""
        ' lintCodEqui is passed in here, and its value afterwards is what cases 2 to 4 test to
        ' pick a target. The call happens on every update, whatever the index.
        Call Sub_GetIDandNomeEqui(lintCodEqui, lstrnomeEqui)
        ' Each Case handles one slot, except that 36 and 37 share one pair of boxes. A span slot
        ' checks the scaled reading against a target and checks the raw count against a window.
        Select Case pintIndex
            Case 1
                ' Example: pintValor 997 gives 9.97 and a difference of 0.03, inside the
                ' tolerance, so the box gets the OK colour. A pintValor of 993 gives 0.07, which
                ' is flagged.
                lngDif = 10 - (pintValor / 100)
                ' The tolerance is symmetric, so the reading may sit up to 0.05 above or below the
                ' target. Both comparisons are needed because lngDif is negative when the reading
                ' is above the target.
                If lngDif > 0.05 Or lngDif < -0.05 Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                ' The Double is turned into text implicitly, using the current culture's number
                ' format, so the decimal separator follows the machine's settings.
                txtSpan10V.Text = pintValor / 100
                ' The raw count window for this span is 29000 to 32700, both ends included.
                ' Example: 28999 is flagged and 29000 passes.
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = pintValorAD
            Case 2
                ' The target depends on the equipment code: code 1 expects 176, and codes 5 and 6
                ' expect 150. For any other code no branch assigns lngDif, so it keeps 0 and the
                ' span box gets the OK colour whatever the reading.
                If lintCodEqui = 1 Then
                    lngDif = 176 - (pintValor / 100)
                ElseIf lintCodEqui = 5 Or lintCodEqui = 6 Then
                    lngDif = 150 - (pintValor / 100)
                End If
                ' Example for code 5: pintValor 15003 gives 150.03 and a difference of -0.03,
                ' which passes.
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
            ' Same scheme as slot 2, with targets of 88 for code 1 and 75 for codes 5 and 6. Other
            ' codes leave lngDif at 0.
            Case 3
                If lintCodEqui = 1 Then
                    lngDif = 88 - (pintValor / 100)
                ElseIf lintCodEqui = 5 Or lintCodEqui = 6 Then
                    lngDif = 75 - (pintValor / 100)
                End If
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
            ' Targets are 44 for code 1 and 35 for codes 5 and 6. Other codes again leave the span
            ' box in the OK colour.
            Case 4
                If lintCodEqui = 1 Then
                    lngDif = 44 - (pintValor / 100)
                ElseIf lintCodEqui = 5 Or lintCodEqui = 6 Then
                    lngDif = 35 - (pintValor / 100)
                End If
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
            ' Fixed target of 5, independent of the equipment code, with the same count window as
            ' the other span slots.
            Case 5
                lngDif = 5 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
            ' Fixed target of 350 for the PT100 span. Example: 34996 scales to 349.96, a
            ' difference of 0.04, which passes.
            Case 6
                lngDif = 350 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
            ' Current span slot with a target of 20, which is pintValor 2000.
            Case 7
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
                    txtSpanCorrente_20mA.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA.Text = pintValor / 100
                ' This slot uses a much narrower count window than the others, 31573 to 31897,
                ' which is 324 counts wide.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA.Text = pintValorAD
            ' Zero of the analogue output. The scaled value is shown without any tolerance check,
            ' and only the raw count decides the colour.
            Case 8
                txtZeroSaidaAna.Text = pintValor / 100
                txtZeroSaidaAnaAD.Text = pintValorAD
                ' The count must equal exactly 4; both 3 and 5 are flagged.
                If pintValorAD <> 4 Then
                    txtZeroSaidaAnaAD.BackColor = DefColorError
                Else
                    txtZeroSaidaAnaAD.BackColor = DefColorOK
                End If
            ' Slots 9 and 10 check only the count, against 14000 to 15000. Their scaled reading is
            ' displayed unchecked.
            Case 9
                txtSpanSAnaCorrente.Text = pintValor / 100
                If pintValorAD < 14000 Or pintValorAD > 15000 Then
                    txtSpanSAnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanSAnaCorrenteAD.BackColor = DefColorOK
                End If
                txtSpanSAnaCorrenteAD.Text = pintValorAD
            Case 10
                txtSpanSAnaTensao.Text = pintValor / 100
                If pintValorAD < 14000 Or pintValorAD > 15000 Then
                    txtSpanSAnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanSAnaTensaoAD.BackColor = DefColorOK
                End If
                txtSpanSAnaTensaoAD.Text = pintValorAD
            ' Slot 11 matches a Case but changes nothing on the form.
            Case 11
            Case 12
                ' Slot 12 only displays the scaled value, with no colour, and does not read
                ' pintValorAD.
                txtTensaoRefAD.Text = pintValor / 100
            Case 13
                ' The count is treated as an unsigned 16-bit value. This line maps 32768 to 65535
                ' onto -32768 to -1, as in two's complement. Example: 65530 becomes (65536 -
                ' 65530) * -1 = -6, which then passes the ±100 check.
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                ' A zero reading passes when it is within ±100 counts of 0, both ends included.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD.BackColor = DefColorError
                Else
                    txtZeroPT100AD.BackColor = DefColorOK
                End If
                ' The converted, possibly negative count is what gets displayed, not the raw
                ' value.
                txtZeroPT100AD.Text = pintValorAD.ToString
            ' Slots 14 to 29 repeat the slot-7 current check for sixteen channels, C1 to C16. They
            ' use the general 29000 to 32700 count window instead of slot 7's narrow one.
            Case 14
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
                lngDif = 20 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
            ' Slot 30 applies the same signed conversion and ±100 window as slot 13 to a second
            ' PT100 zero box.
            Case 30
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_1.Text = pintValorAD
            Case 31
                ' Target of 620 for this PT100 span. Example: 62004 gives 620.04 and a difference
                ' of -0.04, which passes.
                lngDif = 620 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
                    txtSpanPT100_620mV.BackColor = DefColorError
                Else
                    txtSpanPT100_620mV.BackColor = DefColorOK
                End If
                txtSpanPT100_620mV.Text = pintValor / 100
                ' The count window here is 50000 to 51000, above 32767, and no signed conversion
                ' is applied in this slot.
                If pintValorAD < 50000 Or pintValorAD > 51000 Then
                    txtSpanPT100_AD620mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD620mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD620mV.Text = pintValorAD
            Case 32
                ' Here the signed conversion runs before a 14000 to 15000 window. Any raw count of
                ' 32768 or more becomes negative and is therefore always flagged.
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                If pintValorAD < 14000 Or pintValorAD > 15000 Then
                    txtZeroPT100AD_1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_1_Linha.BackColor = DefColorOK
                End If
                txtZeroPT100AD_1_Linha.Text = pintValorAD
            Case 33
                ' Target of 75 for this line span, independent of the equipment code, with the
                ' usual 29000 to 32700 count window.
                lngDif = 75 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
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
            ' Slots 34 and 35 are zero checks for the Cu10 boxes. They use the same signed
            ' conversion and ±100 window as slot 13.
            Case 34
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroCu10AD.BackColor = DefColorError
                Else
                    txtZeroCu10AD.BackColor = DefColorOK
                End If
                txtZeroCu10AD.Text = pintValorAD
            Case 35
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroCu10AD_Linha.BackColor = DefColorError
                Else
                    txtZeroCu10AD_Linha.BackColor = DefColorOK
                End If
                txtZeroCu10AD_Linha.Text = pintValorAD
            ' Both 36 and 37 update the same txtSpanCu10 pair, with a 620 target and the 50000 to
            ' 51000 window. Whichever call comes later overwrites the other's colours and text.
            Case 36, 37
                lngDif = 620 - (pintValor / 100)
                If lngDif > 0.05 Or lngDif < -0.05 Then
                    txtSpanCu10.BackColor = DefColorError
                Else
                    txtSpanCu10.BackColor = DefColorOK
                End If
                ' The Cu10 span value is shown at the same hundredths scale as every other slot.
                ' Example: 62010 displays as 620.1 and differs by -0.1, so it is flagged.
                txtSpanCu10.Text = (pintValor / 100)
                If pintValorAD < 50000 Or pintValorAD > 51000 Then
                    txtSpanCu10AD.BackColor = DefColorError
                Else
                    txtSpanCu10AD.BackColor = DefColorOK
                End If
                txtSpanCu10AD.Text = (pintValorAD)
        End Select
    End Sub

End Class
