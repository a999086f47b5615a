' Calibration buttons build short command frames for the device and append them to the shared
' gAsyncCmmdSend array, each with a 1000 timeout and a CommandIndex that identifies the request.
' Every frame starts with gbytID, the "@" character and the two bytes of gintSenhaCalibWUI211
' (high byte first), then a command byte, a sub-byte and two data bytes. Each send handler first
' refuses while gblnIsCommPolling.IsCommPoll is set, showing a message chosen by gintLanguage. It
' then does nothing unless gintOnLineStatus And gonline is nonzero. The reset button only clears
' and recolors the form's text boxes after a Yes/No confirmation and sends no frame.
Option Strict Off
Option Explicit On

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends command byte 17 with sub-byte 0 and two zero data bytes, giving an 8-character frame
    ''' tagged CommandIndex 34. No text box is read, so the frame is the same on every click.
    ''' </summary>
    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanSAnaTensao.Click
        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        ' While polling is active the click is refused with a message, and nothing is appended to
        ' gAsyncCmmdSend.
        If gblnIsCommPolling.IsCommPoll Then
            ' GetStrings is indexed by a base number plus gintLanguage, so 133 picks the "busy
            ' polling" text in the current language.
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            ' This is a bitwise And, and under Option Strict Off any nonzero result counts as
            ' True. When offline the click is silently ignored, with no message.
            If (gintOnLineStatus And gonline) Then
                ' UBound plus one is the first free slot. For example, an array holding 0..3 gives
                ' i = 4, and ReDim Preserve grows it to 0..4 while keeping entries 0..3 intact.
                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                ' Integer division and Mod split gintSenhaCalibWUI211 into high and low bytes. For
                ' example, 1000 would give 3 and 232.
                Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(17) & Chr(0) & Chr(0) & Chr(0)
                gAsyncCmmdSend(i).Buffer = Response
                ' All handlers here use the same 1000 timeout. Only Buffer and CommandIndex differ
                ' between them.
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = 34
            End If
        End If
    End Sub

    ''' <summary>
    ''' Channel C1 of the command-18 family. Across C1..C7 the sub-byte is the channel number minus
    ''' one and CommandIndex is 43 plus the channel number, so here the sub-byte is 0 and the index
    ''' is 44. The data bytes are always two zeros, and the matching text box is not read.
    ''' </summary>
    Private Sub cmdCorrPT100mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC1.Click

        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            If (gintOnLineStatus And gonline) Then
                Dim Data As String = ""
                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                Data = Chr(0) & Chr(0)
                ' Layout is ID, "@", password high, password low, 18, sub-byte, then Data. The
                ' result is always 8 characters.
                Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(18) & Chr(0) & Data
                gAsyncCmmdSend(i).Buffer = Response
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = 44
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads a reference voltage from txtTensaoRefAD, accepts 1 to 2 inclusive and scales it by
    ''' 1000. It sends the result as two bytes under command byte 19, sub-byte 0, with CommandIndex
    ''' 36.
    ''' </summary>
    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.Click

        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        Dim Data As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            ' Exit Sub here has the same effect as the Else branch used by the other handlers.
            Exit Sub
        End If

        If (gintOnLineStatus And gonline) Then

            Dim Zero As Single = 0
            Dim result As String = ""
            Dim ADvalue As Integer = 0

            ' Empty text gets the same range message as an out-of-range value. Non-empty text that
            ' is not a number gets that message too, and parsing
            ' follows the current culture's decimal separator.
            If txtTensaoRefAD.Text.Length > 0 AndAlso IsNumeric(txtTensaoRefAD.Text) Then
                Zero = CSng(txtTensaoRefAD.Text)

                ' Both ends are inclusive: 0.999 is rejected and 2 is accepted. And evaluates both
                ' sides, which is harmless here because both are plain comparisons.
                If Zero >= 1 And Zero <= 2 Then
                    ' Scaling by 1000 keeps three decimals as an integer. For example, 1.25
                    ' becomes 1250, which then splits into bytes 4 (1250 \ 256) and 226 (1250 -
                    ' 1024).
                    Zero = Zero * 1000
                    ' CInt rounds to the nearest integer rather than truncating, so a Single
                    ' product just under a whole number, such as 1000.9999, becomes 1001. The
                    ' accepted range always maps to 1000..2000.
                    ADvalue = CInt(Zero)

                    ' High byte first. The extremes are 1000, giving 3 and 232, and 2000, giving 7
                    ' and 208. Chr maps codes above 127 through the current ANSI code page, so the
                    ' character stored for a low byte such as 226 depends on that code page.
                    result = Chr(ADvalue \ 256) & Chr(ADvalue Mod 256)

                Else
                    ' Message 250 covers out-of-range values. The same message appears below for
                    ' empty or non-numeric text.
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub

                End If

            Else

                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub

            End If

            ' The slot is added only after validation has passed. A rejected value therefore
            ' leaves gAsyncCmmdSend unchanged, with no empty entry left behind.
            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)

            ' Frame: ID, "@", password high, password low, 19, 0, then the two value bytes from
            ' result. For 1.25 the last two characters are Chr(4) and Chr(226).
            Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(19) & Chr(0) & result
            gAsyncCmmdSend(i).Buffer = Response
            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = 36
        End If


    End Sub

    ''' <summary>
    ''' Only resets what the form shows: after confirmation every calibration text box is emptied
    ''' and its background restored. No frame is appended to gAsyncCmmdSend, so the device itself is
    ''' not told anything by this button.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click

        Dim ResultPergunta As DialogResult = New DialogResult()
        Dim i As Long

        ' The prompt and caption are literal strings, so unlike the other messages they do not
        ' follow gintLanguage.
        ResultPergunta = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Any answer other than Yes leaves every box and color untouched.
        If ResultPergunta = DialogResult.Yes Then

            ' A TextBox treats a Nothing assignment as an empty string, so the vbNullString lines
            ' here and the String.Empty lines further down leave the boxes in the same state.
            txtZero44mV.Text = vbNullString
            txtZero88mV.Text = vbNullString
            txtZero176mV.Text = vbNullString
            txtZero5V.Text = vbNullString
            txtZero10V.Text = vbNullString
            txtZero20mA.Text = vbNullString
            txtSpan44mV.Text = vbNullString
            txtSpanAD44mV.Text = vbNullString
            txtSpan88mV.Text = vbNullString
            txtSpanAD88mV.Text = vbNullString
            txtSpan176mV.Text = vbNullString
            txtSpanAD176mV.Text = vbNullString
            txtZeroSaidaAna.Text = vbNullString
            txtZeroSaidaAnaAD.Text = vbNullString
            txtSpanSAnaTensao.Text = vbNullString
            txtSpanSAnaTensaoAD.Text = vbNullString
            txtSpanSAnaCorrente.Text = vbNullString
            txtSpanSAnaCorrenteAD.Text = vbNullString
            txtSpanCorrente_20mA.Text = vbNullString
            txtSpanCorrenteAD_20mA.Text = vbNullString
            txtSpan5V.Text = vbNullString
            txtSpanAD5V.Text = vbNullString
            txtSpan10V.Text = vbNullString
            txtSpanAD10V.Text = vbNullString
            txtTensaoRefAD.Text = vbNullString
            txtSpanPT100_350mV.Text = vbNullString
            txtCorrPT100mAC1.Text = vbNullString

            txtCorrPT100mAC2.Text = vbNullString

            txtCorrPT100mAC3.Text = vbNullString


            txtCorrPT100mAC4.Text = vbNullString


            txtCorrPT100mAC5.Text = vbNullString


            txtCorrPT100mAC6.Text = vbNullString


            txtCorrPT100mAC7.Text = vbNullString


            txtCorrPT100mAC8.Text = vbNullString


            txtCorrPT100mAC9.Text = vbNullString


            txtCorrPT100mAC10.Text = vbNullString

            txtZeroPT100AD.Text = vbNullString

            txtSpanPT100_AD350mV.Text = vbNullString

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

            txtCorrentePT100_1.Text = String.Empty

            txtZeroPT100AD.Text = String.Empty

            txtSpanPT100_620mV.Text = String.Empty

            txtSpanPT100_AD620mV.Text = String.Empty

            txtZeroPT100AD_1_Linha.Text = String.Empty

            txtSpanPT100_75mV_Linha.Text = String.Empty

            txtSpanPT100_AD75mV_Linha.Text = String.Empty
            txtZeroPT100AD_1.Text = String.Empty
            txtPT100_1Temp_In.Text = String.Empty
            txtPT100_1Temp_Out.Text = String.Empty

            ' Most boxes go back to the Control background. txtZeroSaidaAna, txtTensaoRefAD and
            ' txtPT100_1Temp_In are set to Window instead. Keep that split if boxes are added or
            ' renamed.
            txtZero44mV.BackColor = System.Drawing.SystemColors.Control
            txtZero88mV.BackColor = System.Drawing.SystemColors.Control
            txtZero176mV.BackColor = System.Drawing.SystemColors.Control
            txtZero5V.BackColor = System.Drawing.SystemColors.Control
            txtZero10V.BackColor = System.Drawing.SystemColors.Control
            txtZero20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpan44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpan88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpan176mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD176mV.BackColor = System.Drawing.SystemColors.Control
            txtZeroSaidaAna.BackColor = System.Drawing.SystemColors.Window
            txtZeroSaidaAnaAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaTensao.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaTensaoAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaCorrente.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaCorrenteAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpan5V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD5V.BackColor = System.Drawing.SystemColors.Control
            txtSpan10V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD10V.BackColor = System.Drawing.SystemColors.Control
            txtTensaoRefAD.BackColor = System.Drawing.SystemColors.Window
            txtSpanPT100_350mV.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC1.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC2.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC3.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC4.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC5.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC6.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC7.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC8.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC9.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC10.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD350mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C2.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C2.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C3.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C3.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C4.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C4.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C5.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C5.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C6.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C6.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C7.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C7.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C8.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C8.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C9.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C9.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C10.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C10.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C11.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C11.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C12.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C12.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C13.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C13.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C14.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C14.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C15.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C15.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C16.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C16.BackColor = System.Drawing.SystemColors.Control
            txtCorrentePT100_1.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_620mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD620mV.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD_1_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_75mV_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD75mV_Linha.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD_1.BackColor = System.Drawing.SystemColors.Control
            txtPT100_1Temp_In.BackColor = System.Drawing.SystemColors.Window
            txtPT100_1Temp_Out.BackColor = System.Drawing.SystemColors.Control

        End If
    End Sub

    ''' <summary>
    ''' The body is empty, so editing txtCorrPT100mAC1 triggers nothing. The C1 button does not read
    ''' this box either.
    ''' </summary>
    Private Sub txtCorrPT100mA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorrPT100mAC1.TextChanged

    End Sub

    ''' <summary>
    ''' The body is empty, so typing in txtZeroSaidaAna has no immediate effect.
    ''' </summary>
    Private Sub txtZeroSaidaAna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZeroSaidaAna.TextChanged

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to cmdCorrPT100mAC3. It follows the channel pattern
    ''' with sub-byte 2 and CommandIndex 46.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC3.Click

        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            If (gintOnLineStatus And gonline) Then

                Dim Data As String = ""

                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                Data = Chr(0) & Chr(0)
                ' The only bytes that vary between the channel handlers are the sub-byte here and
                ' the CommandIndex below. Changing one without the other breaks the
                ' channel-to-index pairing (index = sub-byte + 44).
                Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(18) & Chr(2) & Data
                gAsyncCmmdSend(i).Buffer = Response
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = 46
            End If
        End If
    End Sub

    ''' <summary>
    ''' Channel C2: sub-byte 1 and CommandIndex 45, with two zero data bytes.
    ''' </summary>
    Private Sub cmdCorrPT100mAC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC2.Click

        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            If (gintOnLineStatus And gonline) Then

                Dim Data As String = ""

                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                Data = Chr(0) & Chr(0)
                Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(18) & Chr(1) & Data
                gAsyncCmmdSend(i).Buffer = Response
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = 45
            End If
        End If

    End Sub

    ''' <summary>
    ''' Channel C4: sub-byte 3 and CommandIndex 47, with two zero data bytes.
    ''' </summary>
    Private Sub cmdCorrPT100mAC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC4.Click

        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            If (gintOnLineStatus And gonline) Then

                Dim Data As String = ""

                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                Data = Chr(0) & Chr(0)
                Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(18) & Chr(3) & Data
                gAsyncCmmdSend(i).Buffer = Response
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = 47
            End If
        End If

    End Sub

    ''' <summary>
    ''' Channel C5: sub-byte 4 and CommandIndex 48, with two zero data bytes.
    ''' </summary>
    Private Sub cmdCorrPT100mAC5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC5.Click

        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            If (gintOnLineStatus And gonline) Then

                Dim Data As String = ""

                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                Data = Chr(0) & Chr(0)
                Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(18) & Chr(4) & Data
                gAsyncCmmdSend(i).Buffer = Response
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = 48
            End If
        End If

    End Sub

    ''' <summary>
    ''' Channel C6: sub-byte 5 and CommandIndex 49, with two zero data bytes.
    ''' </summary>
    Private Sub cmdCorrPT100mAC6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC6.Click

        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            If (gintOnLineStatus And gonline) Then

                Dim Data As String = ""

                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                Data = Chr(0) & Chr(0)
                Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(18) & Chr(5) & Data
                gAsyncCmmdSend(i).Buffer = Response
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = 49
            End If
        End If

    End Sub

    ''' <summary>
    ''' Channel C7: sub-byte 6 and CommandIndex 50, the last channel handled here. Its data bytes
    ''' are two zeros, like the rest.
    ''' </summary>
    Private Sub cmdCorrPT100mAC7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC7.Click

        Dim i As Long
        Dim strParameters As String
        Dim Response As String
        'variable initialization
        i = 0
        strParameters = ""
        Response = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            If (gintOnLineStatus And gonline) Then

                Dim Data As String = ""

                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                Data = Chr(0) & Chr(0)
                Response = Chr(gbytID) & "@" & Chr((gintSenhaCalibWUI211) \ 256) & Chr((gintSenhaCalibWUI211) Mod 256) & Chr(18) & Chr(6) & Data
                gAsyncCmmdSend(i).Buffer = Response
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = 50
            End If
        End If

    End Sub

End Class
