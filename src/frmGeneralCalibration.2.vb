' Handles part of the calibration form's work: it queues a calibration password command for the
' connected device, tidies shared state when the form closes, and relabels the controls in the
' current language. cmdSendPasswordCal checks the password, keeps it in gintSenhaCalibWUI211 and
' appends a command record to the shared gAsyncCmmdSend array. Closing the form calls
' frmMain.sub_AjustaMenuToolBar and clears one bit of gintOnLineStatus. Captions come from
' GetStrings, using a base index plus gintLanguage as an offset.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Attached to txtSpan88mV.TextChanged, but the body is empty, so editing that box runs nothing
    ''' here.
    ''' </summary>
    Private Sub txtSpan_pwm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpan88mV.TextChanged


    End Sub


    ''' <summary>
    ''' Queues nothing while polling is active or when the bit with value 1 of gintOnLineStatus is
    ''' clear. An invalid password resets gintSenhaCalibWUI211 to 0 and shows message 250 before
    ''' returning.
    ''' </summary>
    Private Sub cmdSendPasswordCal()

        ' This sub was created to send the calibration password

        Dim plngLen As Int64 = 0
        Dim strGBAsciiString As String = ""


        ' While polling is running, the user sees message 133 and no command is added.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

            Exit Sub
        End If

        ' Only the bit with value 1 is tested. If it is clear, the method ends without any
        ' message.
        If (gintOnLineStatus And 1) Then

            Dim pshtSenha As Integer = 0
            Dim pstrTmpSenha As Integer = 0
            Dim pShortPassword As String = ""
            Dim pStrPassword As String

            Call getPassword(pStrPassword)

            ' Any text that IsNumeric rejects, including an empty string, takes the Else branch
            ' below.
            If IsNumeric(pStrPassword) = True Then

                ' The 0 to 32767 range keeps the value within a non-negative signed 16-bit number,
                ' so it splits into exactly two bytes.
                If ((CDbl(pStrPassword) <= 32767) And (CDbl(pStrPassword) >= 0)) Then
                    pshtSenha = CInt(pStrPassword)
                    ' Encodes the high byte first, then the low byte. For example, 1000 gives 1000
                    ' \ 256 = 3 and 1000 Mod 256 = 232, so the result is Chr(3) & Chr(232).
                    pShortPassword = Chr(pshtSenha \ 256) & Chr(pshtSenha Mod 256)
                    ' Keeps the accepted password in a global so other code can read it after this
                    ' method returns.
                    gintSenhaCalibWUI211 = pshtSenha
                Else
                    ' For an out-of-range number, the stored password is cleared and the user sees
                    ' the same message as for non-numeric input.
                    gintSenhaCalibWUI211 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    pStrPassword = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWUI211 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                pStrPassword = String.Empty
                Exit Sub
            End If


            ' The new slot index is one past the current upper bound. If UBound is 2, plngLen
            ' becomes 3, and ReDim Preserve keeps entries 0 to 2 while adding slot 3.
            plngLen = UBound(gAsyncCmmdSend, 1) + 1
            ReDim Preserve gAsyncCmmdSend(plngLen)

            ' The frame holds seven characters: the device ID character, "@", the two password
            ' bytes, and three Chr(0) characters.
            strGBAsciiString = Chr(gbytID) & "@" & pShortPassword & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(plngLen).Buffer = strGBAsciiString
            ' The timeout and command index are stored on the same array entry as the buffer, so
            ' they travel with it.
            gAsyncCmmdSend(plngLen).TimeOut = 1000
            gAsyncCmmdSend(plngLen).CommandIndex = 16

        End If

    End Sub

    ''' <summary>
    ''' Calls the main form's menu adjuster for MnuCalibracao with True when this form closes.
    ''' </summary>
    Private Sub frmGeneralCalibration_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' Clears only the bit with value 8 and leaves the other bits as they are. For example, a
        ' status of 9 becomes 1.
        gintOnLineStatus = gintOnLineStatus And Not 8

    End Sub
    ''' <summary>
    ''' Refreshes every caption from the string table. The index is a base number plus gintLanguage,
    ''' so changing gintLanguage selects the other language's block of strings.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmGeneralCalibration()

        cmdSalvar.Text = GetStrings(36 + gintLanguage)
        cmdResetCalib.Text = GetStrings(235 + gintLanguage)
        cmdOk.Text = GetStrings(3 + gintLanguage)

        gbCalibracao.Text = GetStrings(236 + gintLanguage)
        tabGeral.Text = GetStrings(237 + gintLanguage)
        ' The PT100 tab names are literal text and are not looked up in the string table.
        tabPT100.Text = "PT100"
        tabCorrente.Text = GetStrings(238 + gintLanguage)
        tabPT100_1.Text = "PT100"
        tabArquivo.Text = GetStrings(239 + gintLanguage)
        gbEscala.Text = GetStrings(240 + gintLanguage)
        gbSaidaAnalogica.Text = GetStrings(241 + gintLanguage)
        gbTRefAD.Text = GetStrings(242 + gintLanguage)
        gbTemp.Text = GetStrings(243 + gintLanguage)

        ' Each caption is a translated prefix (string 244) followed by a fixed suffix that does
        ' not change with the language.
        gbEscalaCorrente20mV.Text = GetStrings(244 + gintLanguage) + " Corrente 20mA"
        gbEscala5V.Text = GetStrings(244 + gintLanguage) + " 5V"
        gbEscala10V.Text = GetStrings(244 + gintLanguage) + " 10 V"
        gbEscalaPT100.Text = GetStrings(244 + gintLanguage) + " PT-100"
        gbEscalaPT100350mV.Text = GetStrings(244 + gintLanguage) + " PT-100 350mV"

        ' The sixteen channel captions share translated string 238 and differ only in their C1 to
        ' C16 suffix.
        gbCorrPT100mAC1.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C1"
        gbCorrPT100mAC2.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C2"
        gbCorrPT100mAC3.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C3"
        gbCorrPT100mAC4.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C4"
        gbCorrPT100mAC5.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C5"
        gbCorrPT100mAC6.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C6"
        gbCorrPT100mAC7.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C7"
        gbCorrPT100mAC8.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C8"
        gbCorrPT100mAC9.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C9"
        gbCorrPT100mAC10.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C10"
        gbCorrPT100mAC11.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C11"
        gbCorrPT100mAC12.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C12"
        gbCorrPT100mAC13.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C13"
        gbCorrPT100mAC14.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C14"
        gbCorrPT100mAC15.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C15"
        gbCorrPT100mAC16.Text = GetStrings(238 + gintLanguage) + " PT-100 mA-C16"

        ' These captions join two translated strings (244 and 238) with a space and then add the
        ' fixed 20mA channel suffix.
        gbEscalaCorrente20mV_C1.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C1"
        gbEscalaCorrente20mV_C2.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C2"
        gbEscalaCorrente20mV_C3.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C3"
        gbEscalaCorrente20mV_C4.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C4"
        gbEscalaCorrente20mV_C5.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C5"
        gbEscalaCorrente20mV_C6.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C6"
        gbEscalaCorrente20mV_C7.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C7"
        gbEscalaCorrente20mV_C8.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C8"
        gbEscalaCorrente20mV_C9.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C9"
        gbEscalaCorrente20mV_C10.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C10"
        gbEscalaCorrente20mV_C11.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C11"
        gbEscalaCorrente20mV_C12.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C12"
        gbEscalaCorrente20mV_C13.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C13"
        gbEscalaCorrente20mV_C14.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C14"
        gbEscalaCorrente20mV_C15.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C15"
        gbEscalaCorrente20mV_C16.Text = GetStrings(244 + gintLanguage) + " " + GetStrings(238 + gintLanguage) + " 20mA - C16"

        ' "Span" is literal text, so these buttons keep the same label in every language.
        cmdSpanCorrente_20mA_C1.Text = "Span"
        cmdSpanCorrente_20mA_C2.Text = "Span"
        cmdSpanCorrente_20mA_C3.Text = "Span"
        cmdSpanCorrente_20mA_C4.Text = "Span"
        cmdSpanCorrente_20mA_C5.Text = "Span"
        cmdSpanCorrente_20mA_C6.Text = "Span"
        cmdSpanCorrente_20mA_C7.Text = "Span"
        cmdSpanCorrente_20mA_C8.Text = "Span"
        cmdSpanCorrente_20mA_C9.Text = "Span"
        cmdSpanCorrente_20mA_C10.Text = "Span"
        cmdSpanCorrente_20mA_C11.Text = "Span"
        cmdSpanCorrente_20mA_C12.Text = "Span"
        cmdSpanCorrente_20mA_C13.Text = "Span"
        cmdSpanCorrente_20mA_C14.Text = "Span"
        cmdSpanCorrente_20mA_C15.Text = "Span"
        cmdSpanCorrente_20mA_C16.Text = "Span"


        gbZeroPT100.Text = GetStrings(244 + gintLanguage) + " PT-100"
        cmdZeroPT100_1.Text = "Zero"

        gbEscalaPT620mV.Text = GetStrings(244 + gintLanguage) + " PT-100 620mV"

        gbSpanPT100Linha.Text = GetStrings(244 + gintLanguage) + " PT-100 75mV - Linha"
        cmdSpanPT100_1_Linha.Text = "Span"

        ' This caption mixes translated string 238 with a fixed suffix, so part of it does not
        ' change with the language.
        gbCurrPT100.Text = GetStrings(238 + gintLanguage) + " PT-100 para 700 graus"
        cmdCorrentePT100_1.Text = GetStrings(78 + gintLanguage)

        gbArquivo.Text = GetStrings(245 + gintLanguage)
        cmdAbrir.Text = GetStrings(34 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        lblTam.Text = GetStrings(246 + gintLanguage) + " (Bytes)"
        lblArquivoCriado.Text = GetStrings(247 + gintLanguage)
        lblArquivoMod.Text = GetStrings(248 + gintLanguage)
        lblArquiAcess.Text = GetStrings(249 + gintLanguage)

        Dim nIdequi As Int32 = 0
        Dim strNewEquiName As String = ""
        ' Sub_GetIDandNomeEqui fills nIdequi, which then decides which equipment name appears in
        ' the window title.
        Call Sub_GetIDandNomeEqui(nIdequi, strNewEquiName)

        ' Only IDs 1, 5 and 6 set the title. Any other ID leaves Me.Text as it was.
        Select Case nIdequi
            Case 1
                Me.Text = GetStrings(236 + gintLanguage) + " WUI211/V1"
            Case 5
                Me.Text = GetStrings(236 + gintLanguage) + " WUI211-16/V2"
            Case 6
                Me.Text = GetStrings(236 + gintLanguage) + " WUI211/V2"
        End Select

    End Sub

End Class
