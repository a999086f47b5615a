' Queues calibration commands for a device by appending entries to the shared gAsyncCmmdSend
' array, and manages login and tab layout for the calibration screen. Each entry holds a character
' frame, a TimeOut of 1000 and a CommandIndex tag. A frame starts with the device ID, an "@" and a
' two-byte password. Every sender returns without queuing anything unless bit 0 of
' gintOnLineStatus is set. A successful login runs cmdSendPasswordCal, which validates the
' password and stores it in gintSenhaCalibWTC211; the span and LED buttons then embed that stored
' value, so they send 0 until a valid password has been entered.
Option Compare Text

Partial Public Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Modulo Calibracao"
    ''' <summary>
    ''' Queues span command byte &amp;H10 tagged &amp;H6BA. The C1 to C4 handlers below are the same
    ''' apart from their byte and tag.
    ''' </summary>
    Private Sub cmdSpanMV_C0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpanMV_C0.Click
        Dim CommandIndex As Long
        Dim strSend As String = ""

        ' Only bit 0 of the status counts. For example, a status of 2 gives 2 And 1 = 0, so
        ' nothing is queued.
        If (Garravel.Mod_Comm.gintOnLineStatus And 1) = 0 Then Exit Sub

        ' Appends one slot after the current upper bound. For example, an upper bound of 3 puts
        ' the new entry at index 4, and ReDim Preserve keeps entries 0 to 3.
        CommandIndex = UBound(Garravel.Mod_Comm.gAsyncCmmdSend) + 1
        ReDim Preserve Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex)

        'Protocolo
        strSend = Chr(Garravel.Mod_Comm.gbytID) & "@" & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 \ 256) _
                    & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 Mod 256) & Chr(&H10) & Chr(0) & Chr(0) & Chr(0)

        ' The frame is 8 characters: ID, "@", password high byte (value \ 256), password low byte
        ' (value Mod 256), command byte, then three zeros. A password of 1000 gives Chr(3) &
        ' Chr(232).
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).Buffer = strSend
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).TimeOut = 1000
        ' The tag is the only field that tells this entry apart from the other buttons' commands.
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).CommandIndex = &H6BA
    End Sub

    ''' <summary>
    ''' Span command byte &amp;H11, tag &amp;H6BB.
    ''' </summary>
    Private Sub cmdSpanMV_C1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpanMV_C1.Click
        Dim CommandIndex As Long
        Dim strSend As String = ""

        If (Garravel.Mod_Comm.gintOnLineStatus And 1) = 0 Then Exit Sub

        CommandIndex = UBound(Garravel.Mod_Comm.gAsyncCmmdSend) + 1
        ReDim Preserve Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex)

        'Protocolo
        strSend = Chr(Garravel.Mod_Comm.gbytID) & "@" & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 \ 256) _
                    & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 Mod 256) & Chr(&H11) & Chr(0) & Chr(0) & Chr(0)

        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).Buffer = strSend
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).TimeOut = 1000
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).CommandIndex = &H6BB
    End Sub

    ''' <summary>
    ''' Span command byte &amp;H12, tag &amp;H6BC.
    ''' </summary>
    Private Sub cmdSpanMV_C2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpanMV_C2.Click
        Dim CommandIndex As Long
        Dim strSend As String = ""

        If (Garravel.Mod_Comm.gintOnLineStatus And 1) = 0 Then Exit Sub

        CommandIndex = UBound(Garravel.Mod_Comm.gAsyncCmmdSend) + 1
        ReDim Preserve Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex)

        'Protocolo
        strSend = Chr(Garravel.Mod_Comm.gbytID) & "@" & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 \ 256) _
                    & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 Mod 256) & Chr(&H12) & Chr(0) & Chr(0) & Chr(0)

        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).Buffer = strSend
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).TimeOut = 1000
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).CommandIndex = &H6BC
    End Sub

    ''' <summary>
    ''' Span command byte &amp;H13, tag &amp;H6BD.
    ''' </summary>
    Private Sub cmdSpanMV_C3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpanMV_C3.Click
        Dim CommandIndex As Long
        Dim strSend As String = ""

        If (Garravel.Mod_Comm.gintOnLineStatus And 1) = 0 Then Exit Sub

        CommandIndex = UBound(Garravel.Mod_Comm.gAsyncCmmdSend) + 1
        ReDim Preserve Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex)

        'Protocolo
        strSend = Chr(Garravel.Mod_Comm.gbytID) & "@" & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 \ 256) _
                    & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 Mod 256) & Chr(&H13) & Chr(0) & Chr(0) & Chr(0)

        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).Buffer = strSend
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).TimeOut = 1000
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).CommandIndex = &H6BD
    End Sub

    ''' <summary>
    ''' Span command byte &amp;H14, tag &amp;H6BE.
    ''' </summary>
    Private Sub cmdSpanMV_C4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpanMV_C4.Click
        Dim CommandIndex As Long
        Dim strSend As String = ""

        If (Garravel.Mod_Comm.gintOnLineStatus And 1) = 0 Then Exit Sub

        CommandIndex = UBound(Garravel.Mod_Comm.gAsyncCmmdSend) + 1
        ReDim Preserve Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex)

        'Protocolo
        strSend = Chr(Garravel.Mod_Comm.gbytID) & "@" & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 \ 256) _
                    & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 Mod 256) & Chr(&H14) & Chr(0) & Chr(0) & Chr(0)

        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).Buffer = strSend
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).TimeOut = 1000
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).CommandIndex = &H6BE
    End Sub

    ''' <summary>
    ''' Front LED test uses command byte &amp;H19 and tag &amp;H6BF. It pads with four zero bytes
    ''' instead of three, so its frame is 9 characters.
    ''' </summary>
    Private Sub cmdTesteLedFrontal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTesteLedFrontal.Click
        Dim CommandIndex As Long
        Dim strSend As String = ""

        If (Garravel.Mod_Comm.gintOnLineStatus And 1) = 0 Then Exit Sub

        CommandIndex = UBound(Garravel.Mod_Comm.gAsyncCmmdSend) + 1
        ReDim Preserve Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex)

        'Protocolo
        strSend = Chr(Garravel.Mod_Comm.gbytID) & "@" & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 \ 256) _
                    & Chr(Garravel.Mod_General.gintSenhaCalibWTC211 Mod 256) & Chr(&H19) & Chr(0) & Chr(0) & Chr(0) & Chr(0)

        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).Buffer = strSend
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).TimeOut = 1000
        Garravel.Mod_Comm.gAsyncCmmdSend(CommandIndex).CommandIndex = &H6BF
    End Sub
#End Region

    ''' <summary>
    ''' Reads the password and validates it. On success it stores the value for later frames and
    ''' queues a frame of the device ID, "@", the two password bytes and three zeros, with no
    ''' command byte, tagged &amp;H6A5.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim CommandIndex As Long
        Dim strSend As String = ""
        Dim intPassword As Integer = 0
        Dim stPassword As String = ""
        Dim Password As String = String.Empty

        If (Garravel.Mod_Comm.gintOnLineStatus And 1) = 0 Then Exit Sub

        Call Mod_Comm.getPassword(Password)

        If IsNumeric(Password) Then
            ' Accepts 0 to 32767, so the high byte (\ 256) is at most 127. "12.7" passes IsNumeric
            ' and the range check, and CInt rounds it to 13. "40000" and "-1" are rejected.
            If CDbl(Password) <= Short.MaxValue And CDbl(Password) >= 0 Then
                intPassword = CInt(Password)
                stPassword = Chr(intPassword \ 256) & Chr(intPassword Mod 256)
                gintSenhaCalibWTC211 = intPassword
            Else
                ' Clearing the stored password means span commands sent afterwards carry 0 in both
                ' password bytes. The message text is taken from the string table at 250 plus the
                ' language offset.
                gintSenhaCalibWTC211 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Password = String.Empty
                Exit Sub
            End If
        Else
            gintSenhaCalibWTC211 = 0
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Password = String.Empty
            Exit Sub
        End If

        CommandIndex = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(CommandIndex)

        'Protocolo
        strSend = Chr(Garravel.Mod_Comm.gbytID) & "@" & stPassword & Chr(0) & Chr(0) & Chr(0)

        ' Seven characters: ID, "@", high byte, low byte and three zeros.
        gAsyncCmmdSend(CommandIndex).Buffer = strSend
        gAsyncCmmdSend(CommandIndex).TimeOut = 1000
        gAsyncCmmdSend(CommandIndex).CommandIndex = &H6A5
    End Sub

    ''' <summary>
    ''' Save and reset stay disabled until liberarCalibração enables them for a logged-in level 0 or
    ''' 1 user.
    ''' </summary>
    Private Sub frmWTC211_Calibracao_Load_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        ' Forces a fixed window size of 824 by 613 on every load.
        Me.Size = New Drawing.Size(824, 613)
        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnADLogger.Click
        ' Opens the ADLogger form modally, so this form waits until it closes.
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the tab strip in a fixed order: serial-number tab, PT100, mV. Clearing first
    ''' prevents duplicate pages when it runs again. It also fills the serial tab's instruction
    ''' text, which tells the user to send a correct serial number before registering the
    ''' calibration in ADLogger.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabPT100)
        tabPT100.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabmV)
        tabmV.UseWaitCursor = False
        lbInfoSerial.Text =
          "O Garravel registra os valores de AD de todos os equipamentos" + vbCrLf +
          "calibrados para podermos detectar problemas com mais facilidade" + vbCrLf +
          "e melhorar o nosso processo." + vbCrLf + vbCrLf +
          "É muito importante que o número serial seja enviado corretamente" + vbCrLf +
          "para identificarmos os equipamentos irregulares." + vbCrLf + vbCrLf +
          "Atenção:" + vbCrLf + vbCrLf +
          "- Para equipamentos novos, envie o novo número serial" + vbCrLf +
          "  corretamente antes de registrar a calibração no ADLogger." + vbCrLf + vbCrLf +
          "- Para equipamentos que já possuem um número serial válido" + vbCrLf +
          "  e serão calibrados novamente, mantenha o mesmo número serial." + vbCrLf + vbCrLf +
          "- NÃO REGISTRAR COMO CORRETO quando houverem valores" + vbCrLf +
          "  de AD não aceitáveis ou problemas no equipamento." + vbCrLf + vbCrLf +
          "- NÃO REGISTRAR a calibração se o número serial do equipamento" + vbCrLf +
          "  estiver incorreto (pressione Cancelar ao final da calibração" + vbCrLf +
          "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Same rebuild as ajustaTabsInterno, but without the serial-number tab, so only PT100 and mV
    ''' are shown.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabPT100)
        tabPT100.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabmV)
        tabmV.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Level 1 gets the internal tab set and level 0 the external one. Any other level leaves the
    ''' login box showing, the calibration panel hidden and the buttons disabled.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            ' Shows the logged-in user's first name and surname joined by one space.
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub

    Private Sub btnLogin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLogin.Click
        ' Both fields must be non-empty. With And, both comparisons are evaluated, but neither has
        ' side effects.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            ' A passed check only sends the calibration password. It does not call
            ' liberarCalibração, so the panel stays hidden after this handler.
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    Private Sub cmdAbrir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAbrir.Click

    End Sub

End Class
