' Handles the CU10 4-20 mA calibration buttons and the login that unlocks the calibration panel.
' The zero and span buttons build eight-character command frames and append them to the shared
' gAsyncCmmdSend array. They do this only when polling is inactive and bit 0 of gintOnLineStatus
' is set. The read button toggles bit 64 of the same status word and swaps its caption between
' "Ler" and "Parar". The login button calls cmdSendPasswordCal after a successful credential
' check. Separately, liberarCalibração reveals the calibration group and trims tabs according to
' the logged-in level.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

#Region "2.2A_UR_Error_Cal, Zero 4-20_mA input, CU10"

    ''' <summary>
    ''' Queues two frames in order, zero calibration first and stop acquisition second, so the stop
    ''' frame always sits right after the zero frame in gAsyncCmmdSend.
    ''' </summary>
    Private Sub cmdZeroCu10_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                Handles cmdZeroCu10.Click
        Dim lcommandptr2 As Long
        Dim lcommandstr As String
        lcommandptr2 = 0
        lcommandstr = ""

        '****************************************
        '*** STEP 1 - Zero 4-20 mA input
        '****************************************
        If (gblnIsCommPolling.IsCommPoll) Then
            ' While polling is active nothing is queued; the message text is chosen by offsetting
            ' index 133 with gintLanguage.
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Bit 0 of the status word gates queuing; with it clear the click does nothing, and no
        ' message is shown.
        If (gintOnLineStatus And 1) Then
            lcommandptr2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lcommandptr2)
            ' The frame has eight characters: device ID, a fixed byte, the value split into high
            ' and low bytes, the command code, then three zero bytes. For example, a value of
            ' &H1234 gives Chr(&H12) then Chr(&H34).
            lcommandstr = Chr(gbytID) & Chr(&H40S) & Chr(gintSenhaCalibWUI211 \ &H100S) & Chr(gintSenhaCalibWUI211 Mod &H100S) & Chr(25S) & Chr(&H0S) & Chr(&H0S) & Chr(&H0S)
            gAsyncCmmdSend(lcommandptr2).Buffer = lcommandstr
            gAsyncCmmdSend(lcommandptr2).TimeOut = 1000
            gAsyncCmmdSend(lcommandptr2).CommandIndex = Commands.W_CU10_Zero_Cal

            ' Call the operation to stop Acquisition.
            lcommandptr2 = UBound(gAsyncCmmdSend) + 1
            ' The array grows by one slot per command, and ReDim Preserve keeps entries already
            ' queued. The new index is always the previous upper bound plus one.
            ReDim Preserve gAsyncCmmdSend(lcommandptr2)
            ' Same layout as the zero frame; only the command code differs.
            lcommandstr = Chr(gbytID) & Chr(&H40S) & Chr(gintSenhaCalibWUI211 \ &H100S) & Chr(gintSenhaCalibWUI211 Mod &H100S) & Chr(27S) & Chr(&H0S) & Chr(&H0S) & Chr(&H0S)
            gAsyncCmmdSend(lcommandptr2).Buffer = lcommandstr
            gAsyncCmmdSend(lcommandptr2).TimeOut = 1000
            gAsyncCmmdSend(lcommandptr2).CommandIndex = Commands.W_CU10_Stop_Acq
        End If

    End Sub


    ''' <summary>
    ''' Queues a single span frame under the same polling and online-bit conditions as the zero
    ''' button.
    ''' </summary>
    Private Sub cmdSpanCu10_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                Handles cmdSpanCu10.Click
        Dim lcommandptr2 As Long
        Dim lcommandstr As String
        lcommandptr2 = 0
        lcommandstr = ""

        '****************************************
        '*** STEP 2 - 4-20 mA input, Set High
        '****************************************
        If (gblnIsCommPolling.IsCommPoll) Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            lcommandptr2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lcommandptr2)
            lcommandstr = Chr(gbytID) & Chr(&H40S) & Chr(gintSenhaCalibWUI211 \ &H100S) & Chr(gintSenhaCalibWUI211 Mod &H100S) & Chr(26S) & Chr(&H0S) & Chr(&H0S) & Chr(&H0S)
            gAsyncCmmdSend(lcommandptr2).Buffer = lcommandstr
            gAsyncCmmdSend(lcommandptr2).TimeOut = 1000
            gAsyncCmmdSend(lcommandptr2).CommandIndex = Commands.W_CU10_Set_Span_Cal
        End If
    End Sub

    ''' <summary>
    ''' Toggles continuous reading by flipping bit 64 of gintOnLineStatus. Other bits are left
    ''' untouched by using Or and And Not.
    ''' </summary>
    Private Sub cmdLerCu10_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                Handles cmdLerCu10.Click

        ' Set on every click, whether reading starts or stops.
        fillDataGrid = 1

        ' The caption itself holds the toggle state. Under Option Compare Text and
        ' CompareMethod.Text, "ler" or "LER" also count as the start state.
        If (StrComp(cmdLerCu10.Text, "Ler", CompareMethod.Text) = 0) Then
            gintOnLineStatus = gintOnLineStatus Or 64
            cmdLerCu10.Text = "Parar"
        Else
            cmdLerCu10.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And Not 64
        End If

    End Sub

    ''' <summary>
    ''' Used for level-1 users: the file tab is removed, the serial-change tab stays, and the
    ''' explanatory text is loaded.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Remove(tabArquivo)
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
    ''' Used for level-0 users: both the serial-change and file tabs are removed.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Remove(TabTrocaSerial)
        tabCalibracao.TabPages.Remove(tabArquivo)
    End Sub

    ''' <summary>
    ''' Any loggedLevel other than 0 or 1 leaves the form unchanged. The login group stays visible
    ''' and calibration stays hidden.
    ''' </summary>
    Private Sub liberarCalibração()
        If (frmADLogger.loggedLevel = 1) Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ' InicializaTipoDM runs before the tab adjustment in both branches.
            InicializaTipoDM()
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf (frmADLogger.loggedLevel = 0) Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            InicializaTipoDM()
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Both fields must be non-empty before verificarCadastro is called. An empty entry
        ' silently does nothing.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) = True Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

#End Region

End Class
