' Handles access to the calibration form: logging in through the ADLogger form, queuing the
' calibration password for the device, and choosing which calibration tabs appear. A successful
' credential check calls cmdSendPasswordCal, which validates the typed password and appends a
' command to the shared gAsyncCmmdSend queue. liberarCalibração reveals the calibration group and
' picks the tab set by the logged user's level. Save and reset start disabled on load and are
' enabled only there.
Option Compare Text

Partial Public Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues the password only when bit 1 of gintOnLineStatus is set. On invalid input it zeroes
    ''' gintSenhaCalibWTC211, shows message 250 offset by gintLanguage and queues nothing.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lngLastEntry As Long
        Dim strBufferOut As String
        Dim lngPasswordCript As Integer
        Dim intSenhaCal As Integer
        Dim strSenha As String

        'Verifica se o equipamento esta conectado
        If gintOnLineStatus And 1 Then

            lngPasswordCript = 0
            intSenhaCal = 0
            strSenha = ""
            strBufferOut = ""

            'Captura a senha digitada pelo usuário e faz a verificação dos caracteres
            Dim password As String = String.Empty
            Call getPassword(password)

            If IsNumeric(password) Then
                ' The 0 to 32767 range keeps the value a non-negative Integer, so it splits
                ' cleanly into two bytes.
                If CDbl(password) <= 32767 And CDbl(password) >= 0 Then
                    intSenhaCal = password
                    ' High byte first, then low byte. For example, 1000 gives Chr(3) & Chr(232),
                    ' since 1000 \ 256 = 3 and 1000 Mod 256 = 232.
                    strBufferOut = Chr(intSenhaCal \ 256) & Chr(intSenhaCal Mod 256)
                    gintSenhaCalibWTC211 = intSenhaCal
                Else
                    gintSenhaCalibWTC211 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    password = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWTC211 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                password = String.Empty
                Exit Sub
            End If

            'Monta o comando na estrutura de dados
            lngLastEntry = UBound(gAsyncCmmdSend) + 1
            ' Preserve keeps the earlier queued commands, and the new one takes the last slot.
            ReDim Preserve gAsyncCmmdSend(lngLastEntry)

            ' The frame is the device ID byte, "@", the two password bytes, then three zero bytes.
            strSenha = Chr(gbytID) & "@" & strBufferOut & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lngLastEntry).Buffer = strSenha
            gAsyncCmmdSend(lngLastEntry).TimeOut = 1000
            ' The timeout and command index are stored with the buffer for the code that later
            ' consumes gAsyncCmmdSend.
            gAsyncCmmdSend(lngLastEntry).CommandIndex = 1701

        End If
    End Sub

    Private Sub frmWTC211_Calibracao_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        ' Save and reset stay disabled until liberarCalibração enables them for a recognised login
        ' level.
        Me.Size = New System.Drawing.Size(824, 613)
        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError
    End Sub

    Private Sub btnADLogger_Click(sender As Object, e As EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Level-1 layout: serial change, PT100 and mV tabs, plus instructions to send the correct
    ''' serial before registering the calibration in ADLogger.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        Call tabCalibracao.TabPages.Clear()

        Call tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        Call tabCalibracao.TabPages.Add(tabPT100)
        tabPT100.UseWaitCursor = False

        Call tabCalibracao.TabPages.Add(tabmV)
        tabmV.UseWaitCursor = False

        lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbNewLine & _
            "calibrados para podermos detectar problemas com mais facilidade" & vbNewLine & _
            "e melhorar o nosso processo." & vbNewLine & vbNewLine & _
            "É muito importante que o número serial seja enviado corretamente" & vbNewLine & _
            "para identificarmos os equipamentos irregulares." & vbNewLine & vbNewLine & _
            "Atenção:" & vbNewLine & vbNewLine & _
            "- Para equipamentos novos, envie o novo número serial" & vbNewLine & _
            "  corretamente antes de registrar a calibração no ADLogger." & vbNewLine & vbNewLine & _
            "- Para equipamentos que já possuem um número serial válido" & vbNewLine & _
            "  e serão calibrados novamente, mantenha o mesmo número serial." & vbNewLine & vbNewLine & _
            "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbNewLine & _
            "  de AD não aceitáveis ou problemas no equipamento." & vbNewLine & vbNewLine & _
            "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbNewLine & _
            "  estiver incorreto (pressione Cancelar ao final da calibração" & vbNewLine & _
            "  e altere o número serial antes de salvar novamente)."

    End Sub

    ''' <summary>
    ''' Level-0 layout: like the internal one, but without the serial-change tab.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        Call tabCalibracao.TabPages.Clear()

        Call tabCalibracao.TabPages.Add(tabPT100)
        tabPT100.UseWaitCursor = False

        Call tabCalibracao.TabPages.Add(tabmV)
        tabmV.UseWaitCursor = False


    End Sub

    Private Sub liberarCalibração()
        ' Any level other than 0 or 1 changes nothing, so the login group stays visible and
        ' calibration stays hidden.
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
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


    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        ' Both user and password must be non-empty. A rejected check does nothing and shows no
        ' message.
        If Not txtUsuario.Text = "" And Not txtSenha.Text = "" Then
            Dim acesso As Boolean
            acesso = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If acesso Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    Private Sub cmdAbrir_Click(sender As Object, e As EventArgs) Handles cmdAbrir.Click

    End Sub

End Class
