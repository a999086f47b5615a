' These handlers drive calibration for the connected unit: when bit 1 of gintOnLineStatus marks
' the link as online, they append a command to the shared gAsyncCmmdSend queue. Each command is a
' frame made of the device ID byte, "@", the calibration password as a high byte and a low byte, a
' command code, and then a payload. FunBln_WUC401_CalibrarFloat sends one frame synchronously,
' checks the reply and decodes a four-byte value, showing progress while it waits. Login through
' frmADLogger sets the user level, and liberarCalibração uses that level to choose which tabs are
' shown.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports System
Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queues command code 34 with a three-zero-byte payload as CommandIndex 329 and records
    ''' "S1_Corrente" in fstrNumSaida.
    ''' </summary>
    Private Sub cmdSpanS1AnaCorrente_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles cmdSpanS1AnaCorrente.Click

        Dim lngIndex As Long
        Dim strBuffer As String
        '
        lngIndex = 0
        strBuffer = ""

#Region "Aba Saidas"
        ' When offline, nothing is queued and the user is not told.
        If (gintOnLineStatus And 1) Then
            ' Appends one slot past the current upper bound; ReDim Preserve keeps commands that
            ' are already queued.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' The password is split big-endian, so 1234 becomes Chr(4) Chr(210), since 1234 \ 256
            ' = 4 and 1234 Mod 256 = 210.
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(34) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 329
            ' The S1/S2 span handlers set flag 64 in the shared status word; the PT100 and
            ' type-change handlers do not.
            gintOnLineStatus = gintOnLineStatus Or 64

            '
            fstrNumSaida = "S1_Corrente"

        End If

#End Region


    End Sub


    ''' <summary>
    ''' Same frame as the S1 current span, but with code 35, CommandIndex 330 and the output name
    ''' "S2_Tensão".
    ''' </summary>
    Private Sub cmdSpanS2AnaTensao_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles cmdSpanS2AnaTensao.Click

        Dim lngIndex As Long
        Dim strBuffer As String
        '
        lngIndex = 0
        strBuffer = ""


#Region "Aba Saidas"
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(35) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 330
            gintOnLineStatus = gintOnLineStatus Or 64

            '
            fstrNumSaida = "S2_Tensão"


        End If


#End Region


    End Sub


    ''' <summary>
    ''' Queues the PT100 1 temperature calibration, code 37, with the entered value in tenths of a
    ''' degree as a two-byte big-endian payload, sent as CommandIndex 332.
    ''' </summary>
    Private Sub cmdPT100_1Temp_Click_1(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click

        Dim lngIndex As Long
        Dim strBuffer As String
        Dim sngValuePT100_1Temp As Single
        '
        lngIndex = 0
        strBuffer = ""

        ' Offline clicks do nothing; the entry is not even validated.
        If (gintOnLineStatus And 1) Then
            sngValuePT100_1Temp = 0
            Dim strBufferPt100_1 As String = ""
            Dim lngVarLong1 As Integer = 0

            ' Empty text and non-numeric text both show message 250 for the current language and
            ' queue nothing.
            If txtPT100_1Temp_In.Text.Length > 0 Then
                If Not IsNumeric(txtPT100_1Temp_In.Text) Then
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                sngValuePT100_1Temp = txtPT100_1Temp_In.Text
                ' valores para calibrar entrada de temperatura do PT100 1
                sngValuePT100_1Temp = sngValuePT100_1Temp * 10

                ' Assigning the Single to an Integer rounds it. A negative value goes out as its
                ' 16-bit two's complement, so -25.3 is sent as Chr(255) Chr(3).
                lngVarLong1 = sngValuePT100_1Temp
                ' Masking keeps only 16 bits, so 25.3 goes out as 253, that is Chr(0) Chr(253).
                ' Values above 6553.5 wrap around: 7000.0 gives 70000, which becomes 4464.
                lngVarLong1 = lngVarLong1 And &HFFFF
                strBufferPt100_1 &= Chr(lngVarLong1 \ 256)
                strBufferPt100_1 &= Chr(lngVarLong1 Mod 256)
            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Chr(0) sits between the code and the two value bytes, so this frame has the same
            ' length as the span frames.
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(37) & Chr(0) & strBufferPt100_1
            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 332
            ' The output box is cleared when the command is queued, not when a reply arrives.
            txtPT100_1Temp_Out.Text = String.Empty

        End If

    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once and waits for a reply. It returns True with psngValue set only when
    ''' the reply has a valid CRC and a response code that is neither ACK nor NACK. Every other
    ''' outcome returns False: a send failure, NACK, a CRC mismatch (message 106), a short or ACK
    ''' reply (message 99), or a runtime error.
    ''' </summary>
    Function FunBln_WUC401_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, _
                                       Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim blnTemp As Boolean
        Dim intCount As Integer
        Dim intNumBytes As Integer
        Dim bytArrayBytes(3) As Byte
        Dim strBuffer As String
        Dim strHoraMinSeg As String
        Dim strData As String
        Dim strTexto As String
        '
        FunBln_WUC401_CalibrarFloat = False
        blnTemp = False
        intCount = 0
        strBuffer = ""
        strHoraMinSeg = ""
        strData = ""
        strTexto = ""


        ' The wait cursor, frmPrgBar and the status panel are undone on every exit path below,
        ' including the error handler.
        System.Windows.Forms.Application.UseWaitCursor = True


        '
        On Error GoTo Err_frmMain_CmdGetInputsBits



        Call frmPrgBar.Show()

        sub_EnableImg(True)


        ' Imagens
        frmPrgBar.imgRXOff.BringToFront()


        Call sub_SettingPartProg(1, 1)

        ' The panel range is 0 to 1 and it is set to 1 before sending, so it shows one step for
        ' the single exchange.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True


        Dim pauxcont As Long
        pauxcont = 0
        sub_RxTxImg(False)
        pauxcont = pauxcont + 1

        sub_UpdatePrgBar((pauxcont))


        frmMain.sbStatusBar_Panel3.Value = (pauxcont)


        '
        Dim bytQtdEndSend As Byte
        Dim intQtdEndRespList As Integer

        ' inicializacao var para  o block DO
        ' bytQtdEndSend = quantidade de bytes (NumerodeEndereco * QtdCampos(xyz)) a enviar
        bytQtdEndSend = 0

        intQtdEndRespList = 0


        ' 9 is passed to MCO_FunboolEnvRecDado as the byte count; the decode below reads reply
        ' positions up to 9.
        bytQtdEndSend = 9
        strBuffer = ""
        intCount = 1

        ' usada para contar o num bytes recebidos na inf
        intNumBytes = 0

        ' The body runs at most once: each branch leaves either the loop or the function before
        ' the increment.
        Do While intCount <= 1
            '
            If (Not (MCO_FunboolEnvRecDado(CByte(intCount), pstrBuffer, strBuffer, bytQtdEndSend, bOpenCloseFile:=False, pintTimeOut:=pintTimeOut))) Then

                Call frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            Else
                ' DoEvents keeps the form responsive, but only for connection types below 2.
                If (gbytTipoConexao < 2) Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                ' verifica se foi o retorno de ack
                Call MCO_Sub_GeraCRC_TCP_Com(strBuffer)

                ' Replies of two characters or fewer, and ACK replies with a valid CRC, fall
                ' through to the message 99 branch and return False.
                If Len(strBuffer) > 2 Then
                    '
                    If MCO_funbool_ComparaCRC(strBuffer) Then
                        ' The second character is the response code. It is compared numerically
                        ' against the ACK and NACK constants; any other code counts as a data
                        ' reply.
                        If (Not ((Asc(Mid$(strBuffer, 2, 1)) = Val(gcstrOnLineRetCmmdACK))) And Not (CLng(Asc(Mid$(strBuffer, 2, 1))) = CLng(gcstrOnLineRetCmmdNACK))) Then

                            ' Positions 6 to 9 (1-based) are copied in the order received, and
                            ' FunBln_Convert_4BytesToFloat decides how they are read.
                            bytArrayBytes(0) = Asc(Mid$(strBuffer, 6, 1))
                            bytArrayBytes(1) = Asc(Mid$(strBuffer, 7, 1))
                            bytArrayBytes(2) = Asc(Mid$(strBuffer, 8, 1))
                            bytArrayBytes(3) = Asc(Mid$(strBuffer, 9, 1))

                            Call FunBln_Convert_4BytesToFloat(bytArrayBytes, psngValue)

                            ' For example, a decoded 0.0042 becomes 4.2.
                            psngValue = psngValue * 1000   '1000 é para passar o valor de A para mA . Para saber se esta correto o set point solicitado

                            Exit Do
                        End If

                        ' NACK returns False without any message, unlike the CRC and
                        ' unexpected-reply paths.
                        If Asc(Mid$(strBuffer, 2, 1)) = Val(gcstrOnLineRetCmmdNACK) Then

                            System.Windows.Forms.Application.UseWaitCursor = False

                            Call frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function

                        End If
                        '
                    Else
                        '
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        '
                        System.Windows.Forms.Application.UseWaitCursor = False

                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function
                        '
                    End If

                End If
                '
                If intCount > 0 Then
                    '
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    '
                    System.Windows.Forms.Application.UseWaitCursor = False

                    Call frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function
                End If
            End If
            '
            intCount = intCount + 1
            '
        Loop


        '

        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False


        ' Only reached through Exit Do after a successful decode.
        FunBln_WUC401_CalibrarFloat = True
        System.Windows.Forms.Application.UseWaitCursor = False



        Exit Function

' Any runtime error lands here. The result stays False from its first assignment, and the UI is
' restored without a message.
Err_frmMain_CmdGetInputsBits:

        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        System.Windows.Forms.Application.UseWaitCursor = False


    End Function

    ''' <summary>
    ''' Same frame as the other span handlers, with code 36, CommandIndex 331 and the output name
    ''' "S2_Corrente".
    ''' </summary>
    Private Sub cmdSpanS2AnaCorrente_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles cmdSpanS2AnaCorrente.Click
        Dim lngIndex As Long
        Dim strBuffer As String
        '
        lngIndex = 0
        strBuffer = ""
#Region "Aba Saidas"
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(36) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 331
            gintOnLineStatus = gintOnLineStatus Or 64

            '
            fstrNumSaida = "S2_Corrente"
        End If
#End Region

    End Sub

    Private Sub tabGeral_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tabGeral.Click
    End Sub


    Private Sub cmdZero_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZero.MouseClick

    End Sub




    ''' <summary>
    ''' Queues command 25 with the selected type as a two-byte payload, sent as CommandIndex 333.
    ''' Option AV gives 13, which goes out as Chr(0) Chr(13). When none of the first three options
    ''' is checked, 15 is sent.
    ''' </summary>
    Private Sub cmdSendCmdTrocaWUC401_Click(sender As System.Object, e As System.EventArgs) Handles cmdSendCmdTrocaWUC401.Click
        Dim lngIndex As Long
        Dim strBuffer As String
        '
        lngIndex = 0
        strBuffer = ""
#Region "Aba Saidas"
        ' Online check as in the other handlers; flag 64 is not set here.
        If (gintOnLineStatus And 1) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            Dim intCodigo As Integer = 0
            If optWUC401_AI.Checked Then
                intCodigo = 12
            ElseIf optWUC401_AV.Checked Then
                intCodigo = 13
            ElseIf optWUC401_BI.Checked Then
                intCodigo = 14
            Else
                intCodigo = 15
            End If
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(25) & Chr(0) & Chr(intCodigo \ 256) & Chr(intCodigo Mod 256)
            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 333
        End If
#End Region
    End Sub

    ''' <summary>
    ''' Modal: this handler blocks until the ADLogger form closes.
    ''' </summary>
    Private Sub btnADLogger_Click(sender As System.Object, e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub


    ''' <summary>
    ''' Clearing first lets repeated calls rebuild the tabs without duplicates. Adding order sets
    ''' tab order: serial number, general, type change. It also fills lbInfoSerial with the
    ''' instructions for registering the serial number.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabMudarWUC401)
        tabMudarWUC401.UseWaitCursor = False

        lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & System.Environment.NewLine & "calibrados para podermos detectar problemas com mais facilidade" & System.Environment.NewLine & "e melhorar o nosso processo." & System.Environment.NewLine & System.Environment.NewLine & "É muito importante que o número serial seja enviado corretamente" & System.Environment.NewLine & "para identificarmos os equipamentos irregulares." & System.Environment.NewLine & System.Environment.NewLine & "Atenção:" & System.Environment.NewLine & System.Environment.NewLine & "- Para equipamentos novos, envie o novo número serial" & System.Environment.NewLine & "  corretamente antes de registrar a calibração no ADLogger." & System.Environment.NewLine & System.Environment.NewLine & "- Para equipamentos que já possuem um número serial válido" & System.Environment.NewLine & "  e serão calibrados novamente, mantenha o mesmo número serial." & System.Environment.NewLine & System.Environment.NewLine & "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & System.Environment.NewLine & "  de AD não aceitáveis ou problemas no equipamento." & System.Environment.NewLine & System.Environment.NewLine & "- NÃO REGISTRAR a calibração se o número serial do equipamento" & System.Environment.NewLine & "  estiver incorreto (pressione Cancelar ao final da calibração" & System.Environment.NewLine & "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Shows only the type-change and general tabs, with no serial-number tab, in that order.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabMudarWUC401)
        tabMudarWUC401.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Level 1 gets the three-tab layout and level 0 gets the two-tab layout; both enable saving
    ''' and show the calibration group. Any other level leaves the form as it is, with the login
    ''' group still visible.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Both fields must be non-empty. A failed verification does nothing visible here; a successful
    ''' one calls cmdSendPasswordCal.
    ''' </summary>
    Private Sub btnLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            Dim resultado As Boolean = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If resultado Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click


    End Sub
End Class
