' Queues calibration commands for a WUC211 device by appending entries to the shared
' gAsyncCmmdSend array, each holding a frame string, a 1000 ms timeout and a command index. It
' also gates calibration behind a login. When frmADLogger accepts the credentials,
' cmdSendPasswordCal validates the password, stores it in gintSenhaCalibWUC211 and queues the
' password frame, and the zero/span button later reuses that stored value. liberarCalibração sets
' the visible panels and tabs from frmADLogger.loggedLevel. Commands are queued only while bit 0
' of gintOnLineStatus is set.
Option Compare Text

Partial Public Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles cmdZeroSpanSAnaCurr2.Click
        Dim lngCommTimeOutIndex As Long = 0
        Dim strCommOutput As String = ""

        ' A bitwise test of bit 0. When it is clear, the click does nothing and queues no command.
        If gintOnLineStatus And 1 Then
            ' Grows the queue by one slot at the end, and ReDim Preserve keeps the entries already
            ' queued. For example, if the last index is 4, the new command goes in slot 5.
            lngCommTimeOutIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCommTimeOutIndex)
            ' The frame is the device id character, '@', the password's high and low bytes, code
            ' 18, and two null characters. A stored password of 1000 gives the bytes 3 (1000 \
            ' 256) and 232 (1000 Mod 256). If no valid password was sent, both bytes are zero.
            strCommOutput = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(18) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngCommTimeOutIndex).Buffer = strCommOutput
            gAsyncCmmdSend(lngCommTimeOutIndex).TimeOut = 1000
            gAsyncCmmdSend(lngCommTimeOutIndex).CommandIndex = 1219
        End If
    End Sub

    Private Sub cmdSendPasswordCal()
        Dim lngCommTimeOutIndex As Long = 0
        Dim strCommOutput As String = ""

        If gintOnLineStatus And 1 Then
            Dim value As Integer = 0
            Dim passwordBytes As String = ""
            Dim stPassword As String = String.Empty
            ' getPassword fills stPassword by reference, and every later check works on that text.
            getPassword(stPassword)

            If IsNumeric(stPassword) Then
                ' Comparing as Double before CInt keeps very large numeric text from overflowing
                ' the Integer conversion. The 32767 limit keeps the high byte at most 127.
                If CDbl(stPassword) <= 32767 And CDbl(stPassword) >= 0 Then
                    value = CInt(stPassword)
                    passwordBytes = Chr(value \ 256) & Chr(value Mod 256)
                    gintSenhaCalibWUC211 = value
                Else
                    ' Resetting the stored password means later zero/span frames carry zero bytes.
                    ' The warning text is chosen by offsetting 250 by gintLanguage.
                    gintSenhaCalibWUC211 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    stPassword = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWUC211 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                stPassword = String.Empty
                Exit Sub
            End If

            lngCommTimeOutIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCommTimeOutIndex)
            ' The layout matches the zero/span frame, except that three nulls follow the two
            ' password bytes and the command index is 1205.
            strCommOutput = Chr(gbytID) & "@" & passwordBytes & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngCommTimeOutIndex).Buffer = strCommOutput
            gAsyncCmmdSend(lngCommTimeOutIndex).TimeOut = 1000
            gAsyncCmmdSend(lngCommTimeOutIndex).CommandIndex = 1205
        End If
    End Sub

    Private Sub btnADLogger_Click(sender As Object, e As EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    Private Sub ajustaTabsInterno()
        ' Clearing and then re-adding makes the tab set and order depend only on this routine. The
        ' internal layout puts the serial tab first and shows the ADLogger guidance text.
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False
        lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbCrLf &
            "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf &
            "e melhorar o nosso processo." & vbCrLf & vbCrLf &
            "É muito importante que o número serial seja enviado corretamente" & vbCrLf &
            "para identificarmos os equipamentos irregulares." & vbCrLf & vbCrLf &
            "Atenção:" & vbCrLf & vbCrLf &
            "- Para equipamentos novos, envie o novo número serial" & vbCrLf &
            "  corretamente antes de registrar a calibração no ADLogger." & vbCrLf & vbCrLf &
            "- Para equipamentos que já possuem um número serial válido" & vbCrLf &
            "  e serão calibrados novamente, mantenha o mesmo número serial." & vbCrLf & vbCrLf &
            "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbCrLf &
            "  de AD não aceitáveis ou problemas no equipamento." & vbCrLf & vbCrLf &
            "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbCrLf &
            "  estiver incorreto (pressione Cancelar ao final da calibração" & vbCrLf &
            "  e altere o número serial antes de salvar novamente)."
    End Sub

    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False
    End Sub

    Private Sub liberarCalibração()
        ' Level 1 gets the internal tabs and level 0 gets the external ones. Any other level
        ' leaves the login and calibration panels as they were.
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            Call ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            Call ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
                ' The calibration password is queued only when both fields are filled and
                ' frmADLogger accepts the credentials.
                Call cmdSendPasswordCal()
            End If
        End If
    End Sub

    Private Sub cmdAbrir_Click(sender As Object, e As EventArgs) Handles cmdAbrir.Click
    End Sub

End Class
