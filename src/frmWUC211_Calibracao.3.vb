' Drives a calibration form for a device that is reached through a shared command queue. Each
' command button first checks bit 0 of gintOnLineStatus. If that bit is set, it appends one entry
' to the global gAsyncCmmdSend array. The entry holds a frame, a 1000 timeout and a CommandIndex
' between 1207 and 1218, and this form only queues entries without transmitting them.
' SubAtualizaValorCalib is the inbound side: given an index and readings, it checks the raw AD
' count against a fixed window, colours the matching text box and shows the value. The reset,
' default-calibration and default-Modbus buttons first ask for Yes/No confirmation.
Option Strict Off
Option Explicit On

Partial Public Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues command code 1 with three zero bytes, tagged 1207. Button1_Click queues a
    ''' byte-for-byte identical frame tagged 1216, so only CommandIndex tells the two requests
    ''' apart.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        ' Only bit 0 of the status is tested, so any other bits are ignored. When the bit is
        ' clear, the click does nothing and shows no message.
        If gintOnLineStatus And 1 Then
            ' Grows the queue by one slot at the end. gAsyncCmmdSend must already be dimensioned,
            ' because UBound raises an error on an array that is Nothing.
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            ' The frame layout is the device id byte, then "@", then the password split into a
            ' high byte (\ 256) and a low byte (Mod 256), then the command code and its payload.
            ' For example, 4660 splits into Chr(18) and Chr(52).
            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            ' Every queued entry in this form uses the same 1000 timeout.
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 1207
        End If
    End Sub

    ''' <summary>
    ''' Shows one calibration reading chosen by pintIndex. pintValor is a value scaled by 100, and
    ''' pintValorAD is the raw converter count. For the indexes with a check, the AD count is
    ''' compared with an inclusive window: inside it the box turns DefColorOK, outside it
    ''' DefColorError.
    ''' </summary>
    Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim sngValorCal As Single = 0
        Dim intIDEqui As Integer
        Dim strNomeEqui As String = ""
        ' Fills intIDEqui and strNomeEqui by reference. Case 2 reads intIDEqui to choose its
        ' nominal value.
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        Dim bytFimcMajorFWIndex As Integer
        Dim bytFimcMinorFWIndex As Integer
        Dim bytFimcMinorMinorFWIndex As Integer
        Dim bolResult As Boolean
        Dim intOffset As Integer
        Dim intAuxTime As Integer
        bolResult = FunGetFirmwareVersion(bytFimcMajorFWIndex, bytFimcMinorFWIndex, bytFimcMinorMinorFWIndex)

        Select Case pintIndex
            Case 1
                ''Span (Entrada x Mostrado)
                sngValorCal = (10 - pintValor / 100)

                If sngValorCal > 0.05 Or sngValorCal < -0.05 Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If

                ' Division by 100 produces a fractional value, so the box shows two decimal places
                ' of the scaled reading.
                txtSpan10V.Text = pintValor / 100

                ' The AD window is inclusive at both ends. For example, 113666 and 114768 both
                ' count as OK, while 113665 is an error.
                If pintValorAD < (113666) Or pintValorAD > (114768) Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If

                txtSpanAD10V.Text = pintValorAD
            Case 2
                ' The nominal depends on the equipment id: 176 for id 1, 150 for ids 5 or 6. Any
                ' other id leaves sngValorCal at 0.
                If intIDEqui = 1 Then
                    sngValorCal = (176 - pintValor / 100)
                ElseIf intIDEqui = 5 Or intIDEqui = 6 Then
                    sngValorCal = (150 - pintValor / 100)
                End If
            Case 3
                If pintValorAD < (26958) Or pintValorAD > (28118) Then
                    txtSpanADSA1.BackColor = DefColorError
                Else
                    txtSpanADSA1.BackColor = DefColorOK
                End If

                txtSpanADSA1.Text = pintValorAD
            Case 4
                If pintValorAD < (39019) Or pintValorAD > (40008) Then
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If

                txtSpanAD44mV.Text = pintValorAD
            Case 5
                If pintValorAD < (109936) Or pintValorAD > (111261) Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If

                txtSpanAD5V.Text = pintValorAD
            Case 6
                sngValorCal = (350 - pintValor / 100)
            Case 7
                If pintValorAD < (27052) Or pintValorAD > (28174) Then
                    txtSpanADSA2.BackColor = DefColorError
                Else
                    txtSpanADSA2.BackColor = DefColorOK
                End If

                txtSpanADSA2.Text = pintValorAD
            ' VB Select Case does not fall through. Indexes 8 to 13 therefore match their own
            ' empty Case and do nothing; only index 14 reaches the 20 mA current check below.
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
            Case 14
                If pintValorAD < (126248) Or pintValorAD > (130903) Then
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD

            ' Index 30 is a zero reading that may be negative, so its 16-bit count is
            ' sign-converted before the ±100 window is checked.
            Case 30
                ' Counts of 32768 and above are treated as two's-complement negatives. For
                ' example, 65535 becomes (65536-65535)*-1 = -1, and 65436 becomes -100, which is
                ' still inside the window.
                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                If pintValorAD < (-100) Or pintValorAD > (100) Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1.Text = pintValorAD
            ' Index 31 is checked as an unsigned count against 20833 to 21167, with no sign
            ' conversion.
            Case 31
                If pintValorAD < (20833) Or pintValorAD > (21167) Then
                    txtSpanPT100_AD700mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD700mV.BackColor = DefColorOK
                End If

                txtSpanPT100_AD700mV.Text = pintValorAD
            ' Index 32 has the same sign conversion and ±100 window as index 30 but writes to the
            ' _Linha box.
            Case 32
                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                If pintValorAD < (-100) Or pintValorAD > (100) Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = pintValorAD
            ' Indexes 33 and 34 are accepted but change nothing on the form.
            Case 33
            Case 34
            ' Index 50 writes to the same box as index 30 but uses the window 6127 to 6307. The
            ' box therefore reflects whichever of the two indexes arrived last.
            Case 50
                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                If pintValorAD < (6127) Or pintValorAD > (6307) Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1.Text = pintValorAD
            ' Index 66 shares the _Linha box with index 32 but uses the tighter ±10 window. For
            ' example, a count of 65525 becomes -11, which is marked as an error.
            Case 66
                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                If pintValorAD < (-10) Or pintValorAD > (10) Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = pintValorAD
            ' Indexes 15 to 29 match here and are ignored. Any index not listed matches no Case
            ' and is also ignored.
            Case 15
            Case 16
            Case 17
            Case 18
            Case 19
            Case 20
            Case 21
            Case 22
            Case 23
            Case 24
            Case 25
            Case 26
            Case 27
            Case 28
            Case 29
        End Select
    End Sub

    ''' <summary>
    ''' Queues command code 7 with two zero bytes, tagged 1208. Like the other handlers, it only
    ''' appends the entry to the queue.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(7) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 1208
        End If
    End Sub

    ''' <summary>
    ''' Queues command code 8 with two zero bytes, tagged 1209.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(8) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 1209
        End If
    End Sub

    ''' <summary>
    ''' This handler is bound to cmdZeroSpanSAnaCurr1. It queues command code 12 with two zero
    ''' bytes, tagged 1210.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr1.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(12) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 1210
        End If
    End Sub

    ''' <summary>
    ''' Queues command code 9 with two zero bytes, tagged 1211.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(9) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 1211
        End If
    End Sub

    ''' <summary>
    ''' Queues command code 11 with two zero bytes, tagged 1212.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(11) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 1212
        End If
    End Sub

    ''' <summary>
    ''' Queues command code 6 with two zero bytes, tagged 1213. Setting CommandIndex before Buffer
    ''' makes no difference, because all three fields are filled before the handler returns.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            gAsyncCmmdSend(intPos).CommandIndex = 1213
            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(6) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
        End If
    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Reading the serial is delegated entirely to MDC_SubSendCmd11, and this form adds nothing to
    ''' it.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        Call MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' Queues command code 14 carrying the numeric up-down value as two bytes, high byte first,
    ''' tagged 1214.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            Dim sngValorCalib As Single = 0
            Dim tmpTC1_20mAMax As String = ""
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            ' The serial is split the same way as the password. For example, 1000 sends Chr(3)
            ' then Chr(232), because 3*256+232 = 1000.
            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(14) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 1214
        End If
    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_700mV.TextChanged

    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Confirms with the user, then clears only the form's text boxes and restores their colour to
    ''' SystemColors.Control. No command is queued, so the device is not affected by this button.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim condMessageBox As DialogResult
        condMessageBox = Nothing
        condMessageBox = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Choosing No leaves every box unchanged.
        If condMessageBox = DialogResult.Yes Then
            txtZero10V.Text = Nothing
            txtZero5V.Text = Nothing
            txtZero100mV.Text = Nothing
            txtZeroCurr0mA.Text = Nothing
            txtZeroCurr4mA.Text = Nothing
            txtSpan44mV.Text = Nothing
            txtSpanAD44mV.Text = Nothing
            txtSpanValSA1.Text = Nothing
            txtSpanADSA1.Text = Nothing
            txtSpanValSA2.Text = Nothing
            txtSpanADSA2.Text = Nothing
            txtSpan5V.Text = Nothing
            txtSpanAD5V.Text = Nothing
            txtSpan10V.Text = Nothing
            txtSpanAD10V.Text = Nothing
            txtSpanCorrente_20mA_C1.Text = Nothing
            txtSpanCorrenteAD_20mA_C1.Text = Nothing
            txtZeroPT100AD_C1.Text = Nothing
            txtZeroPT100AD_C1_Linha.Text = Nothing
            txtSpanPT100_700mV.Text = Nothing
            txtSpanPT100_AD700mV.Text = Nothing

            ' Colours are reset along with the text, so stale OK or error colours do not remain on
            ' the emptied boxes.
            txtZero10V.BackColor = SystemColors.Control
            txtZero5V.BackColor = SystemColors.Control
            txtZero100mV.BackColor = SystemColors.Control
            txtZeroCurr0mA.BackColor = SystemColors.Control
            txtZeroCurr4mA.BackColor = SystemColors.Control
            txtSpan44mV.BackColor = SystemColors.Control
            txtSpanAD44mV.BackColor = SystemColors.Control
            txtSpanValSA1.BackColor = SystemColors.Control
            txtSpanADSA1.BackColor = SystemColors.Control
            txtSpanValSA2.BackColor = SystemColors.Control
            txtSpanADSA2.BackColor = SystemColors.Control
            txtSpan5V.BackColor = SystemColors.Control
            txtSpanAD5V.BackColor = SystemColors.Control
            txtSpan10V.BackColor = SystemColors.Control
            txtSpanAD10V.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control
            txtZeroPT100AD_C1.BackColor = SystemColors.Control
            txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control
            txtSpanPT100_700mV.BackColor = SystemColors.Control
            txtSpanPT100_AD700mV.BackColor = SystemColors.Control
        ElseIf condMessageBox = DialogResult.No Then
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues command code 10, tagged 1215. The payload is two zero bytes held in tmpTC1_20mAMax.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            Dim sngValorCalib As Single = 0
            Dim tmpTC1_20mAMax As String = ""
            Dim intFator4mA As Integer = 0
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            gAsyncCmmdSend(intPos).CommandIndex = 1215
            tmpTC1_20mAMax = "" & Chr(0) & Chr(0)
            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(10) & tmpTC1_20mAMax
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
        End If
    End Sub

    ''' <summary>
    ''' Bound to cmdZero4mA, this handler queues the same frame as cmdZero_Click but tags it 1216.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero4mA.Click
        Dim intPos As Long
        Dim strCommandSend As String = ""

        If gintOnLineStatus And 1 Then
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)

            strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intPos).Buffer = strCommandSend
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 1216
        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, queues command code 16 with four zero bytes, tagged 1217. If the
    ''' user answers No, or the status bit is clear, nothing is queued.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click
        Dim condMessageBox As DialogResult
        condMessageBox = Nothing
        condMessageBox = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If condMessageBox = DialogResult.Yes Then
            Dim intPos As Long
            Dim strCommandSend As String = ""

            ' The online check comes after the prompt. The user can therefore confirm and still
            ' have nothing queued, with no further message.
            If gintOnLineStatus And 1 Then
                intPos = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intPos)

                strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(16) & Chr(0) & Chr(0) & Chr(0) & Chr(0) 'Tipo de comando

                gAsyncCmmdSend(intPos).Buffer = strCommandSend
                gAsyncCmmdSend(intPos).TimeOut = 1000
                gAsyncCmmdSend(intPos).CommandIndex = 1217
            End If
        ElseIf condMessageBox = DialogResult.No Then
        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, queues command code 17 with two zero bytes, tagged 1218. It uses
    ''' the same online check as the other handlers.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim condMessageBox As DialogResult
        condMessageBox = Nothing
        condMessageBox = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If condMessageBox = DialogResult.Yes Then
            Dim intPos As Long
            Dim strCommandSend As String = ""

            If gintOnLineStatus And 1 Then
                intPos = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intPos)

                strCommandSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(17) & Chr(0) & Chr(0) 'Tipo de comando

                gAsyncCmmdSend(intPos).Buffer = strCommandSend
                gAsyncCmmdSend(intPos).TimeOut = 1000
                gAsyncCmmdSend(intPos).CommandIndex = 1218
            End If
        ElseIf condMessageBox = DialogResult.No Then
        End If
    End Sub

End Class
