' Click handlers on the calibration form turn button presses into device commands. Each sending
' handler refuses while a polling cycle is running and acts only when bit 0 of gintOnLineStatus is
' set. It then grows the shared gAsyncCmmdSend array by one slot and fills that slot with a byte
' string, a 1000 timeout and a command index. Every queued string starts with the device ID, an
' "@" and the two-byte calibration password, followed by a command byte, a sub-byte and two data
' bytes. The reset handler only clears and recolours text boxes on the form and queues nothing.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports VBChart
Imports System.Math
Imports System.Convert

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queues command byte &amp;H11 with three zero bytes after it, so the frame has eight
    ''' characters like the other commands here. No text box value is read, and CommandIndex 34 tags
    ''' the entry.
    ''' </summary>
    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdSpanSAnaTensao.Click
        ' lTamanho becomes the index of the new last slot in gAsyncCmmdSend.
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        ' A click while polling is in progress is refused with a localized message, string 133
        ' offset by gintLanguage, and nothing is queued.
        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        ' Bit 0 of gintOnLineStatus gates the send. When it is clear the click does nothing and
        ' shows no message. The And result is an Integer, so any nonzero result counts as True.
        If (gintOnLineStatus And 1) Then
            ' UBound is read before the array grows, so gAsyncCmmdSend must already be
            ' dimensioned. If it holds slots 0 to 4, lTamanho is 5 and the new command lands after
            ' them.
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ' Preserve keeps the commands already waiting in the array. Without it, entries queued
            ' earlier would be wiped.
            ReDim Preserve gAsyncCmmdSend(lTamanho)
            'Grava setup da CFC

            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H11) & Chr(0) & Chr(0) & Chr(0)

            ' The buffer is the ID, "@", the password high byte (\ 256), the password low byte
            ' (Mod 256), command &H11, then three zero bytes. For example, a password of 300 gives
            ' the bytes 1 and 44.
            gAsyncCmmdSend(lTamanho).Buffer = sAux
            ' TimeOut and CommandIndex are stored in the same slot as the buffer, so they travel
            ' with it.
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            gAsyncCmmdSend(lTamanho).CommandIndex = 34
        End If
    End Sub

    ''' <summary>
    ''' Queues command &amp;H12 with sub-byte 0 and two zero data bytes for button cmdCorrPT100mAC1.
    ''' The C2 to C7 handlers below send the same frame with sub-bytes 1 to 6 and CommandIndex 45 to
    ''' 50. The sub-byte is therefore the button number minus one, and the index is 43 plus the
    ''' button number.
    ''' </summary>
    Private Sub cmdCorrPT100mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdCorrPT100mAC1.Click
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And 1) Then
            Dim fValorTensao As Single = 0
            Dim sValor As String = ""
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lTamanho)

            ' The two data bytes are fixed at zero, so the text box beside the button is not read
            ' and cannot change the frame.
            sValor = Chr(&H0) & Chr(&H0)
            'Grava setup da CFC
            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H12) & Chr(0) & sValor

            gAsyncCmmdSend(lTamanho).Buffer = sAux
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            ' Index 44 goes with sub-byte 0. If either numbering changes, keep both in step across
            ' all the C buttons.
            gAsyncCmmdSend(lTamanho).CommandIndex = 44
        End If
    End Sub

    ''' <summary>
    ''' Reads a voltage in volts from txtTensaoRefAD and accepts only 1.0 to 2.0. It scales the
    ''' value by 1000 and queues it as two data bytes with command &amp;H13, sub-byte 0 and
    ''' CommandIndex 36.
    ''' </summary>
    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdTensaoRefAD.Click
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim fValorTensao As Single = 0
            Dim sValor As String = ""
            Dim iValor As Integer = 0

            ' Empty text, non-numeric text and out-of-range numbers all end with the same message,
            ' string 250, and queue nothing.
            If txtTensaoRefAD.Text.Length > 0 Then
                ' The text is converted to Single using the current culture's decimal separator.
                ' Text that is not a number shows the range message.
                If Not VB.IsNumeric(txtTensaoRefAD.Text) Then
                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                    Exit Sub
                End If
                ' The assignment relies on implicit String-to-Single conversion, which IsNumeric
                ' has already checked above.
                fValorTensao = txtTensaoRefAD.Text
                ' Both limits are inclusive, so 1.0 and 2.0 pass. After scaling, the value stays
                ' within 1000 to 2000, which fits in the two data bytes.
                If fValorTensao >= 1.0 And fValorTensao <= 2.0 Then

                    fValorTensao *= 1000

                    ' CInt rounds to the nearest whole number, which absorbs small Single errors
                    ' from the multiplication. For example, 1.25 becomes 1250.
                    iValor = CInt(fValorTensao)
                    ' The high byte goes first: 1250 \ 256 = 4 and 1250 Mod 256 = 226, so 1.25 is
                    ' sent as the bytes 4, 226.
                    sValor = Chr(iValor \ 256) & Chr(iValor Mod 256)
                Else
                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                    Exit Sub
                End If
            Else
                MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            ' The slot is added only after validation passes, so rejected input leaves the queue
            ' untouched.
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lTamanho)
            'Grava setup da CFC
            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H13) & Chr(0) & sValor

            ' The frame carries the value computed above in place of the zero data bytes the other
            ' handlers send.
            gAsyncCmmdSend(lTamanho).Buffer = sAux
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            gAsyncCmmdSend(lTamanho).CommandIndex = 36
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then on Yes blanks the calibration text boxes listed below and
    ''' restores their background colours. It changes only the display and sends nothing to the
    ''' device. The prompt text is fixed here rather than taken from GetStrings, so it does not
    ''' follow gintLanguage.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdResetCalib.Click
        Dim iAnswer As New DialogResult
        iAnswer = MessageBox.Show("Deseja realmente resetar a calibração?", _
                                  "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Only Yes proceeds. No, and closing the dialog, leave the boxes as they are.
        If iAnswer = DialogResult.Yes Then

            'Reseta textbox da calibração analógica
            txtZero44mV.Text = Nothing
            txtZero88mV.Text = Nothing
            txtZero176mV.Text = Nothing
            txtZero5V.Text = Nothing
            txtZero10V.Text = Nothing
            txtZero20mA.Text = Nothing
            txtSpan44mV.Text = Nothing
            txtSpanAD44mV.Text = Nothing
            txtSpan88mV.Text = Nothing
            txtSpanAD88mV.Text = Nothing
            txtSpan176mV.Text = Nothing
            txtSpanAD176mV.Text = Nothing
            txtZeroSaidaAna.Text = Nothing
            txtZeroSaidaAnaAD.Text = Nothing
            txtSpanSAnaTensao.Text = Nothing
            txtSpanSAnaTensaoAD.Text = Nothing
            txtSpanSAnaCorrente.Text = Nothing
            txtSpanSAnaCorrenteAD.Text = Nothing
            txtSpanCorrente_20mA.Text = Nothing
            txtSpanCorrenteAD_20mA.Text = Nothing
            txtSpan5V.Text = Nothing
            txtSpanAD5V.Text = Nothing
            txtSpan10V.Text = Nothing
            txtSpanAD10V.Text = Nothing
            txtTensaoRefAD.Text = Nothing
            txtSpanPT100_350mV.Text = Nothing
            txtCorrPT100mAC1.Text = Nothing
            txtCorrPT100mAC2.Text = Nothing
            txtCorrPT100mAC3.Text = Nothing
            txtCorrPT100mAC4.Text = Nothing
            txtCorrPT100mAC5.Text = Nothing
            txtCorrPT100mAC6.Text = Nothing
            txtCorrPT100mAC7.Text = Nothing
            txtCorrPT100mAC8.Text = Nothing
            txtCorrPT100mAC9.Text = Nothing
            txtCorrPT100mAC10.Text = Nothing
            txtZeroPT100AD.Text = Nothing
            txtSpanPT100_AD350mV.Text = Nothing
            ' Setting Text to String.Empty here has the same visible effect as setting it to
            ' Nothing above: the box shows no text.
            txtSpanCorrente_20mA_C1.Text = String.Empty
            txtSpanCorrenteAD_20mA_C1.Text = String.Empty
            txtSpanCorrente_20mA_C2.Text = String.Empty
            txtSpanCorrenteAD_20mA_C2.Text = String.Empty
            txtSpanCorrente_20mA_C3.Text = String.Empty
            txtSpanCorrenteAD_20mA_C3.Text = String.Empty
            txtSpanCorrente_20mA_C4.Text = String.Empty
            txtSpanCorrenteAD_20mA_C4.Text = String.Empty
            txtSpanCorrente_20mA_C5.Text = String.Empty
            txtSpanCorrenteAD_20mA_C5.Text = String.Empty
            txtSpanCorrente_20mA_C6.Text = String.Empty
            txtSpanCorrenteAD_20mA_C6.Text = String.Empty
            txtSpanCorrente_20mA_C7.Text = String.Empty
            txtSpanCorrenteAD_20mA_C7.Text = String.Empty
            txtSpanCorrente_20mA_C8.Text = String.Empty
            txtSpanCorrenteAD_20mA_C8.Text = String.Empty
            txtSpanCorrente_20mA_C9.Text = String.Empty
            txtSpanCorrenteAD_20mA_C9.Text = String.Empty
            txtSpanCorrente_20mA_C10.Text = String.Empty
            txtSpanCorrenteAD_20mA_C10.Text = String.Empty
            txtSpanCorrente_20mA_C11.Text = String.Empty
            txtSpanCorrenteAD_20mA_C11.Text = String.Empty
            txtSpanCorrente_20mA_C12.Text = String.Empty
            txtSpanCorrenteAD_20mA_C12.Text = String.Empty
            txtSpanCorrente_20mA_C13.Text = String.Empty
            txtSpanCorrenteAD_20mA_C13.Text = String.Empty
            txtSpanCorrente_20mA_C14.Text = String.Empty
            txtSpanCorrenteAD_20mA_C14.Text = String.Empty
            txtSpanCorrente_20mA_C15.Text = String.Empty
            txtSpanCorrenteAD_20mA_C15.Text = String.Empty
            txtSpanCorrente_20mA_C16.Text = String.Empty
            txtSpanCorrenteAD_20mA_C16.Text = String.Empty

            'Reseta textbox da calibração PT100
            txtCorrentePT100_1.Text = String.Empty
            ' txtZeroPT100AD was already cleared in the analog block, so clearing it again has no
            ' further effect.
            txtZeroPT100AD.Text = String.Empty
            txtSpanPT100_620mV.Text = String.Empty
            txtSpanPT100_AD620mV.Text = String.Empty
            txtZeroPT100AD_1_Linha.Text = String.Empty
            txtSpanPT100_75mV_Linha.Text = String.Empty
            txtSpanPT100_AD75mV_Linha.Text = String.Empty
            txtZeroPT100AD_1.Text = String.Empty
            txtPT100_1Temp_In.Text = String.Empty
            txtPT100_1Temp_Out.Text = String.Empty
            ' Colours are reset after the texts. Most boxes go back to SystemColors.Control, but
            ' txtZeroSaidaAna, txtTensaoRefAD and txtPT100_1Temp_In get SystemColors.Window.
            txtZero44mV.BackColor = SystemColors.Control
            txtZero88mV.BackColor = SystemColors.Control
            txtZero176mV.BackColor = SystemColors.Control
            txtZero5V.BackColor = SystemColors.Control
            txtZero10V.BackColor = SystemColors.Control
            txtZero20mA.BackColor = SystemColors.Control
            txtSpan44mV.BackColor = SystemColors.Control
            txtSpanAD44mV.BackColor = SystemColors.Control
            txtSpan88mV.BackColor = SystemColors.Control
            txtSpanAD88mV.BackColor = SystemColors.Control
            txtSpan176mV.BackColor = SystemColors.Control
            txtSpanAD176mV.BackColor = SystemColors.Control
            ' txtZeroSaidaAna is one of the three boxes restored to Window rather than Control.
            txtZeroSaidaAna.BackColor = SystemColors.Window
            txtZeroSaidaAnaAD.BackColor = SystemColors.Control
            txtSpanSAnaTensao.BackColor = SystemColors.Control
            txtSpanSAnaTensaoAD.BackColor = SystemColors.Control
            txtSpanSAnaCorrente.BackColor = SystemColors.Control
            txtSpanSAnaCorrenteAD.BackColor = SystemColors.Control
            txtSpanCorrente_20mA.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA.BackColor = SystemColors.Control
            txtSpan5V.BackColor = SystemColors.Control
            txtSpanAD5V.BackColor = SystemColors.Control
            txtSpan10V.BackColor = SystemColors.Control
            txtSpanAD10V.BackColor = SystemColors.Control
            ' txtTensaoRefAD is the box whose text cmdTensaoRefAD_Click reads. Clearing it means
            ' that handler shows its range message until a new value is typed.
            txtTensaoRefAD.BackColor = SystemColors.Window
            txtSpanPT100_350mV.BackColor = SystemColors.Control
            txtCorrPT100mAC1.BackColor = SystemColors.Control
            txtCorrPT100mAC2.BackColor = SystemColors.Control
            txtCorrPT100mAC3.BackColor = SystemColors.Control
            txtCorrPT100mAC4.BackColor = SystemColors.Control
            txtCorrPT100mAC5.BackColor = SystemColors.Control
            txtCorrPT100mAC6.BackColor = SystemColors.Control
            txtCorrPT100mAC7.BackColor = SystemColors.Control
            txtCorrPT100mAC8.BackColor = SystemColors.Control
            txtCorrPT100mAC9.BackColor = SystemColors.Control
            txtCorrPT100mAC10.BackColor = SystemColors.Control
            txtZeroPT100AD.BackColor = SystemColors.Control
            txtSpanPT100_AD350mV.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C2.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C2.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C3.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C3.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C4.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C4.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C5.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C5.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C6.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C6.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C7.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C7.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C8.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C8.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C9.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C9.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C10.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C10.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C11.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C11.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C12.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C12.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C13.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C13.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C14.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C14.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C15.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C15.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C16.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C16.BackColor = SystemColors.Control
            '--- PT100
            txtCorrentePT100_1.BackColor = SystemColors.Control
            ' This box gets the same Control colour it received in the analog block.
            txtZeroPT100AD.BackColor = SystemColors.Control
            txtSpanPT100_620mV.BackColor = SystemColors.Control
            txtSpanPT100_AD620mV.BackColor = SystemColors.Control
            txtZeroPT100AD_1_Linha.BackColor = SystemColors.Control
            txtSpanPT100_75mV_Linha.BackColor = SystemColors.Control
            txtSpanPT100_AD75mV_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_1.BackColor = SystemColors.Control
            ' txtPT100_1Temp_In is the third box restored to Window colour.
            txtPT100_1Temp_In.BackColor = SystemColors.Window
            txtPT100_1Temp_Out.BackColor = SystemColors.Control
        ElseIf iAnswer = DialogResult.No Then

        End If

    End Sub

    Private Sub txtCorrPT100mA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtCorrPT100mAC1.TextChanged

    End Sub

    Private Sub txtZeroSaidaAna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtZeroSaidaAna.TextChanged

    End Sub

    ''' <summary>
    ''' Despite its name, Button2_Click handles cmdCorrPT100mAC3. It sends command &amp;H12 with
    ''' sub-byte 2 and CommandIndex 46.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdCorrPT100mAC3.Click
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And 1) Then
            Dim fValorTensao As Single = 0
            Dim sValor As String = ""
            ' Same as the other C buttons: the new slot goes at the end of the array, after any
            ' commands still queued.
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lTamanho)

            sValor = Chr(&H0) & Chr(&H0)
            'Grava setup da CFC
            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H12) & Chr(&H2) & sValor

            gAsyncCmmdSend(lTamanho).Buffer = sAux
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            gAsyncCmmdSend(lTamanho).CommandIndex = 46
        End If
    End Sub

    ''' <summary>
    ''' Handles cmdCorrPT100mAC2 and sends command &amp;H12 with sub-byte 1 and CommandIndex 45,
    ''' following the pattern of the C1 handler.
    ''' </summary>
    Private Sub cmdCorrPT100mAC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdCorrPT100mAC2.Click
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And 1) Then
            Dim fValorTensao As Single = 0
            Dim sValor As String = ""
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ' The earlier queue contents survive because of Preserve.
            ReDim Preserve gAsyncCmmdSend(lTamanho)

            sValor = Chr(&H0) & Chr(&H0)
            'Grava setup da CFC
            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H12) & Chr(&H1) & sValor

            gAsyncCmmdSend(lTamanho).Buffer = sAux
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            ' Index 45 goes with sub-byte 1.
            gAsyncCmmdSend(lTamanho).CommandIndex = 45
        End If
    End Sub

    ''' <summary>
    ''' Handles cmdCorrPT100mAC4 and sends command &amp;H12 with sub-byte 3 and CommandIndex 47.
    ''' </summary>
    Private Sub cmdCorrPT100mAC4_Click(sender As System.Object, e As System.EventArgs) _
        Handles cmdCorrPT100mAC4.Click
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        ' The same polling guard as every sending handler applies here: no command is queued while
        ' a polling cycle is running.
        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And 1) Then
            Dim fValorTensao As Single = 0
            Dim sValor As String = ""
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lTamanho)

            sValor = Chr(&H0) & Chr(&H0)
            'Grava setup da CFC
            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H12) & Chr(&H3) & sValor

            gAsyncCmmdSend(lTamanho).Buffer = sAux
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            ' Index 47 goes with sub-byte 3, which is 43 plus the button number 4.
            gAsyncCmmdSend(lTamanho).CommandIndex = 47
        End If
    End Sub

    ''' <summary>
    ''' Handles cmdCorrPT100mAC5 and sends command &amp;H12 with sub-byte 4 and CommandIndex 48.
    ''' </summary>
    Private Sub cmdCorrPT100mAC5_Click(sender As System.Object, e As System.EventArgs) _
        Handles cmdCorrPT100mAC5.Click
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And 1) Then
            Dim fValorTensao As Single = 0
            Dim sValor As String = ""
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lTamanho)

            ' The data bytes are again fixed at zero; only the sub-byte differs between the C
            ' buttons.
            sValor = Chr(&H0) & Chr(&H0)
            'Grava setup da CFC
            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H12) & Chr(&H4) & sValor

            gAsyncCmmdSend(lTamanho).Buffer = sAux
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            gAsyncCmmdSend(lTamanho).CommandIndex = 48
        End If
    End Sub

    ''' <summary>
    ''' Handles cmdCorrPT100mAC6 and sends command &amp;H12 with sub-byte 5 and CommandIndex 49.
    ''' </summary>
    Private Sub cmdCorrPT100mAC6_Click(sender As System.Object, e As System.EventArgs) _
        Handles cmdCorrPT100mAC6.Click
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        ' If the online bit is clear, the click is silently ignored, unlike the polling case,
        ' which shows a message.
        If (gintOnLineStatus And 1) Then
            Dim fValorTensao As Single = 0
            Dim sValor As String = ""
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lTamanho)

            sValor = Chr(&H0) & Chr(&H0)
            'Grava setup da CFC
            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H12) & Chr(&H5) & sValor

            gAsyncCmmdSend(lTamanho).Buffer = sAux
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            gAsyncCmmdSend(lTamanho).CommandIndex = 49
        End If
    End Sub

    ''' <summary>
    ''' Handles cmdCorrPT100mAC7 and sends command &amp;H12 with sub-byte 6 and CommandIndex 50, the
    ''' highest index used by these buttons.
    ''' </summary>
    Private Sub cmdCorrPT100mAC7_Click(sender As System.Object, e As System.EventArgs) _
        Handles cmdCorrPT100mAC7.Click
        Dim lTamanho As Long = 0
        Dim sAux As String = ""

        If (gblnIsCommPolling.IsCommPoll = True) Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And 1) Then
            Dim fValorTensao As Single = 0
            Dim sValor As String = ""
            lTamanho = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lTamanho)

            sValor = Chr(&H0) & Chr(&H0)
            'Grava setup da CFC
            sAux = VB.Chr(gbytID) & "@" & VB.Chr(gintSenhaCalibWUI211 \ 256) & VB.Chr(gintSenhaCalibWUI211 Mod 256) & VB.Chr(&H12) & Chr(&H6) & sValor

            gAsyncCmmdSend(lTamanho).Buffer = sAux
            gAsyncCmmdSend(lTamanho).TimeOut = 1000
            ' Index 50 goes with sub-byte 6, matching 43 plus the button number 7.
            gAsyncCmmdSend(lTamanho).CommandIndex = 50
        End If
    End Sub


End Class
