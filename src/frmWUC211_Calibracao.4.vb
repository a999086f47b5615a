' Handles the login and password side of the calibration form and queues device commands when the
' device is online. A login click checks the user through frmADLogger, and only on success does
' cmdSendPasswordCal read the calibration password, store it in gintSenhaCalibWUC211 and queue a
' password frame. Button2_Click later builds its frame from that stored value. Each send grows the
' shared gAsyncCmmdSend array by one entry holding the frame, a timeout and a command index.
' liberarCalibração shows the calibration controls and picks a tab set from the logged-in user's
' level.
Option Compare Text
Imports System.Math
Imports System.Threading
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging

Partial Public Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr2.Click

        Dim lintCont As Long = 0
        Dim strTexto As String = ""

        ' Only bit 0 of the online status is tested; any nonzero result of the And counts as True,
        ' so nothing is queued while that bit is clear.
        If gintOnLineStatus And 1 Then
            ' ReDim Preserve keeps the commands already queued and adds one new slot at the last
            ' index for this command.
            lintCont = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lintCont)
            ' The frame is ID byte, "@", the stored password as high then low byte, then bytes 18,
            ' 0, 0. For example, password 1234 gives Chr(4) and Chr(210), because 1234 \ 256 = 4
            ' and 1234 Mod 256 = 210.
            strTexto = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(18) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lintCont).Buffer = strTexto
            gAsyncCmmdSend(lintCont).TimeOut = 1000
            gAsyncCmmdSend(lintCont).CommandIndex = 1219
        End If

    End Sub

    Private Sub cmdSendPasswordCal()

        Dim lintCont As Long = 0
        Dim strTexto As String = ""

        If gintOnLineStatus And 1 Then
            Dim lintSenhaNums As Integer = 0
            Dim lintSenhaNumsIndex As Integer = 0
            Dim strMensagem As String = ""
            Dim strSenha As String = String.Empty
            getPassword(strSenha)

            ' The range 0 to Short.MaxValue keeps the high byte at 127 or less, so both Chr calls
            ' get valid codes. A value like 40000 is rejected, and a fractional entry such as 12.7
            ' passes the check and is rounded by CInt to 13.
            If IsNumeric(strSenha) Then
                If CDbl(strSenha) <= Short.MaxValue And CDbl(strSenha) >= 0 Then

                    lintSenhaNums = CInt(strSenha)
                    strMensagem = Chr(lintSenhaNums \ 256) & Chr(lintSenhaNums Mod 256)
                    gintSenhaCalibWUC211 = lintSenhaNums
                Else
                    ' On rejection the stored password is reset to 0, a message is shown and no
                    ' command is queued.
                    gintSenhaCalibWUC211 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    strSenha = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWUC211 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                strSenha = String.Empty
                Exit Sub
            End If

            lintCont = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lintCont)

            ' Same layout as the zero/span frame, but the password is followed by three zero
            ' bytes.
            strTexto = Chr(gbytID) & "@" & strMensagem & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCont).Buffer = strTexto
            gAsyncCmmdSend(lintCont).TimeOut = 1000
            gAsyncCmmdSend(lintCont).CommandIndex = 1205
        End If

    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' The internal tab set adds the serial-number tab first, with instructions about sending the
    ''' correct serial before registering the calibration.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False
        lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbCrLf & _
                            "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf & _
                            "e melhorar o nosso processo." & vbCrLf & vbCrLf & _
                            "É muito importante que o número serial seja enviado corretamente" & vbCrLf & _
                            "para identificarmos os equipamentos irregulares." & vbCrLf & vbCrLf & _
                            "Atenção:" & vbCrLf & vbCrLf & _
                            "- Para equipamentos novos, envie o novo número serial" & vbCrLf & _
                            "  corretamente antes de registrar a calibração no ADLogger." & vbCrLf & vbCrLf & _
                            "- Para equipamentos que já possuem um número serial válido" & vbCrLf & _
                            "  e serão calibrados novamente, mantenha o mesmo número serial." & vbCrLf & vbCrLf & _
                            "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbCrLf & _
                            "  de AD não aceitáveis ou problemas no equipamento." & vbCrLf & vbCrLf & _
                            "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbCrLf & _
                            "  estiver incorreto (pressione Cancelar ao final da calibração" & vbCrLf & _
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

        ' Levels 1 and 0 differ only in which tab set is loaded. Any other level leaves the login
        ' panel visible and the calibration controls unchanged.
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If

    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim verificacao As Boolean
        ' If either the user or password box is empty, the credentials are not checked and no
        ' password is sent.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            verificacao = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If verificacao = True Then cmdSendPasswordCal()
        End If
    End Sub

    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
    End Sub

End Class
