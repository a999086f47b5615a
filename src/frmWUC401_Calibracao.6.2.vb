' Builds command frames for a device and queues them, reads one calibration value synchronously,
' and sets up the calibration tabs by login level. Each queuing handler runs only when bit 0 of
' gintOnLineStatus is set. It appends an entry to the shared global gAsyncCmmdSend array: gbytID,
' "@", gintSenhaCalibWUC401 as high and low bytes, a command byte and a three-byte payload. Three
' handlers also set bit 64 of gintOnLineStatus and record the requested output in fstrNumSaida.
' FunBln_WUC401_CalibrarFloat sends a buffer and waits for the reply, checks its CRC and decodes a
' 4-byte float.
Option Compare Text
Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form


    '' Indica se o status da entrada / saída analogica está OK ou ERRO
    Public Function FunBln_CheckStatusSAna(ByVal pbytNSaida As Byte, ByVal pbytV_C As Byte) As Boolean
        ' Declared Single despite its prefix; it is only compared against 0 and 1.
        Dim bytstatus As Single
        Dim intid As Integer = 0
        Dim strEquip As String = ""
        ' Fills intid and strEquip by reference; strEquip chooses the table, so the query reads
        ' "[<strEquip>_Modbus]".
        Call Sub_GetIDandNomeEqui(intid, strEquip)
        Dim strSql As String = "SELECT * FROM [" & strEquip & "_Modbus]" & " WHERE Mnemonico = 'STSAN' ;"
        ' CSng raises on a non-numeric result; this function has no error handler.
        bytstatus = CSng(MDBFunObj_GetValueFromMBTable(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico"))
        ' For output 1 the result is True when (pbytV_C = 1 and status = 0) or (pbytV_C <> 1 and
        ' status = 1). For example, (1, 1) with status 0 gives True, while (1, 2) with status 0
        ' gives False.
        If pbytNSaida = 1 Then '' Saída analógica 1
            If pbytV_C = 1 Then
                If bytstatus = 0 Then '' Saída analógica 1 - Corrente
                    FunBln_CheckStatusSAna = True
                Else
                    FunBln_CheckStatusSAna = False
                End If
            Else
                If bytstatus = 1 Then '' Saída analógica 1 - Tensão
                    FunBln_CheckStatusSAna = True
                Else
                    FunBln_CheckStatusSAna = False
                End If
            End If
        Else '' Saída analógica 2
            ' For any output number other than 1 the status read above is ignored, and the result
            ' depends only on pbytV_C being 2.
            If pbytV_C = 2 Then
                FunBln_CheckStatusSAna = True
            Else
                FunBln_CheckStatusSAna = False
            End If
        End If
    End Function


    Private Sub cmdSpanS1AnaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS1AnaCorrente.Click
        '' Calibração da S1 Analógica (corrente)
        Dim lngARRCount As Long
        Dim strMsg As String = ""

        ' The Integer mask converts to Boolean, so any nonzero bit 0 counts as online; offline
        ' clicks queue nothing.
        If gintOnLineStatus And 1 Then
            ' Grows the queue by one entry. The array must already be allocated, because UBound on
            ' an unallocated array throws.
            lngARRCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngARRCount)
            ' Frame: ID, "@", high byte, low byte, command 34, then three NULs. For example, a
            ' value of 4660 (&H1234) gives Chr(&H12) Chr(&H34).
            strMsg = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(34) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngARRCount).Buffer = strMsg
            gAsyncCmmdSend(lngARRCount).TimeOut = 1000
            ' The command bytes 34, 35 and 36 map to CommandIndex 329, 330 and 331 across the span
            ' handlers.
            gAsyncCmmdSend(lngARRCount).CommandIndex = 329
            ' Or keeps the other status bits and sets bit 64; the PT100 and type-change handlers
            ' do not set it.
            gintOnLineStatus = gintOnLineStatus Or 64
            ' Records which output was requested, alongside bit 64.
            fstrNumSaida = "S1_Corrente"


        End If
    End Sub

    Private Sub cmdSpanS2AnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS2AnaTensao.Click
        '' IDEM cmdSpanS2AnaCorrente_Click(), PORÉM PARA TENSÃO DE SAÍDA P/ S2 ANALÓGICA

        Dim lngARRCount As Long
        Dim strMsg As String = ""

        If gintOnLineStatus And 1 Then
            lngARRCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngARRCount)
            ' Same frame as the S1 current handler, with command byte 35.
            strMsg = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(35) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngARRCount).Buffer = strMsg
            gAsyncCmmdSend(lngARRCount).TimeOut = 1000
            gAsyncCmmdSend(lngARRCount).CommandIndex = 330
            gintOnLineStatus = gintOnLineStatus Or 64
            fstrNumSaida = "S2_Tensão"


        End If
    End Sub

    Private Sub cmdPT100_1Temp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click
        Dim lngARRCount As Long
        Dim strMsg As String = ""
        Dim strTemp As String = ""
        Dim intTemp As Integer = 0

        If gintOnLineStatus And 1 Then
            ' Empty and non-numeric input both show message 250 + gintLanguage and return before
            ' anything is queued.
            If Me.txtPT100_1Temp_In.Text.Length > 0 Then
                If IsNumeric(Me.txtPT100_1Temp_In.Text) = False Then
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' Sends the temperature in tenths as two bytes, high byte first. For example, 25.3
                ' becomes 253, sent as Chr(0) Chr(253); a negative value goes out as its 16-bit
                ' two's complement, so -25.3 is sent as Chr(255) Chr(3).
                intTemp = CInt(CSng(txtPT100_1Temp_In.Text) * 10) And &HFFFF
                strTemp = Chr(intTemp \ 256) & Chr(intTemp Mod 256)
            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            lngARRCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngARRCount)
            ' Command 37 is followed by one NUL and the two temperature bytes, filling the same
            ' 8-byte frame length as the other commands.
            strMsg = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(37) & vbNullChar & strTemp

            gAsyncCmmdSend(lngARRCount).Buffer = strMsg
            gAsyncCmmdSend(lngARRCount).TimeOut = 1000
            ' Unlike the span handlers, this leaves bit 64 and fstrNumSaida unchanged.
            gAsyncCmmdSend(lngARRCount).CommandIndex = 332

            '' Atualização dos dados na interface - Aguarda .SC
            Me.txtPT100_1Temp_Out.Text = String.Empty

        End If
    End Sub


    ''' <summary>
    ''' Returns True only on the success path at the end. Every other exit, including runtime
    ''' errors, returns False, and psngValue is set only on success.
    ''' </summary>
    Public Function FunBln_WUC401_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim bytI As Integer = 0
        Dim strRXData As String = ""
        Dim arrRxByte(3) As Byte
        Dim lngBytProgCount As Long

        ' Set first so that each early Exit Function reports failure.
        FunBln_WUC401_CalibrarFloat = False

        '' Mensagem piscando "aguardando"
        Application.UseWaitCursor = True

        ' Any runtime error from here on jumps to Err_Hand, which hides the progress UI and
        ' returns False without a message.
        On Error GoTo Err_Hand
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)

        ''Define o min e o max
        frmMain.sbStatusBar_Panel3.Minimum = 0
        ' A 0..1 range, because exactly one request is made.
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        ''Inicialização do loop de leitura
        lngBytProgCount = 0

        ''Feedback Visual - Leds de Recepção / Transmissão
        sub_RxTxImg(False)
        lngBytProgCount = lngBytProgCount + 1
        sub_UpdatePrgBar(lngBytProgCount, False)
        frmMain.sbStatusBar_Panel3.Value = lngBytProgCount
        ' Expected reply length passed to MCO_FunboolEnvRecDado: 8 data bytes plus 1 status byte.
        Dim intChkSumDataLen As Short = 0
        ''Formato de trama.
        ''Data + Status Reg.
        intChkSumDataLen = 8 + 1 '' 8 + 1 = status
        ''-----------------------------------------------------------------------------

        strRXData = ""
        '' Faz a chamada da função que envia o comando e recebe os dados
        For bytI = 1 To 1
            ' The loop runs once. A failed or cancelled exchange closes the progress UI and
            ' returns False without a message.
            If Not MCO_FunboolEnvRecDado(bytI, pstrBuffer, strRXData, intChkSumDataLen, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function ''Deu Erro ou Foi Cancelado
            Else
                ' DoEvents runs only for gbytTipoConexao values below 2.
                If gbytTipoConexao < 2 Then Application.DoEvents() '' Solução de bug da Tela
            End If
            '' Valida CheckSum
            Call MCO_Sub_GeraCRC_TCP_Com(strRXData)
            ' A reply of 2 characters or fewer skips decoding and falls through to the no-response
            ' message below.
            If Len(strRXData) > 2 Then
                If MCO_funbool_ComparaCRC(strRXData) = True Then
                    ' A second byte of &HC0 marks an error reply. That branch returns False
                    ' silently, with no retry and no message.
                    If Asc(Mid(strRXData, 2, 1)) <> &HC0 Then
                        ''Status Reg.
                        arrRxByte(0) = Asc(Mid(strRXData, 6, 1))
                        arrRxByte(1) = Asc(Mid(strRXData, 7, 1))
                        arrRxByte(2) = Asc(Mid(strRXData, 8, 1))
                        arrRxByte(3) = Asc(Mid(strRXData, 9, 1))
                        ' Characters 6 to 9 (1-based Mid) are passed as the four bytes, and the
                        ' converter fills psngValue by reference.
                        Call FunBln_Convert_4BytesToFloat(arrRxByte, psngValue)
                        ' Scales the decoded float, so 4.125 becomes 4125.
                        psngValue = psngValue * 1000 '' Para ajustar o problema do ponto no valor lido do AD ao ler o equipamento (esse método lia valor float)
                        ' Leaving the loop here skips the no-response block and reaches the
                        ' success path.
                        Exit For
                    ElseIf Asc(Mid(strRXData, 2, 1)) = &HC0 Then '' Não deixa fazer a segunda tentativa caso receba o erro de MODBUS
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' CRC mismatch: shows message 106 + gintLanguage and returns False.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information) '' "Erro de recepção dos dados !!"
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' bytI is always 1 here, so reaching this line means no usable reply was decoded;
            ' shows message 99 + gintLanguage.
            If bytI > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information) '' "Não houve resposta do microcomputador !!"
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        ' Reached only through Exit For after a decoded value.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC401_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function

' Same cleanup as the other failure exits, leaving the return value False.
Err_Hand:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function


    End Function

    Private Sub cmdSpanS2AnaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS2AnaCorrente.Click


        '' IDEM cmdSpanS2AnaTensao_Click(), PORÉM PARA CORRENTE DE SAÍDA P/ S2 ANALÓGICA
        Dim lngARRCount As Long
        Dim strMsg As String = ""

        If gintOnLineStatus And 1 Then
            lngARRCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngARRCount)
            ' Same frame as the other span handlers, with command byte 36.
            strMsg = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(36) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngARRCount).Buffer = strMsg
            gAsyncCmmdSend(lngARRCount).TimeOut = 1000
            gAsyncCmmdSend(lngARRCount).CommandIndex = 331
            gintOnLineStatus = gintOnLineStatus Or 64
            fstrNumSaida = "S2_Corrente"

        End If
    End Sub

    Private Sub tabGeral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGeral.Click

    End Sub

    Private Sub cmdZero_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZero.MouseClick

    End Sub

    Private Sub cmdSendCmdTrocaWUC401_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdTrocaWUC401.Click
        Dim lngARRCount As Long
        Dim strMsg As String = ""
        Dim option_code As Integer = 0

        If gintOnLineStatus And 1 Then
            lngARRCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngARRCount)

            ' If none of the first three options is checked the code is 15, so the code is always
            ' 12 to 15.
            If optWUC401_AI.Checked = True Then
                option_code = 12
            ElseIf optWUC401_AV.Checked = True Then
                option_code = 13
            ElseIf optWUC401_BI.Checked = True Then
                option_code = 14
            Else
                option_code = 15
            End If


            ' Command 25 with a NUL and the option code as two bytes, high first; for example, 14
            ' is sent as Chr(0) Chr(14).
            strMsg = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(25) & vbNullChar & Chr(option_code \ 256) & Chr(option_code Mod 256)
            gAsyncCmmdSend(lngARRCount).Buffer = strMsg
            gAsyncCmmdSend(lngARRCount).TimeOut = 1000
            ' This handler neither sets bit 64 nor records fstrNumSaida.
            gAsyncCmmdSend(lngARRCount).CommandIndex = 333

        End If
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        ' Modal: the calibration form waits until that dialog closes.
        frmADLogger.ShowDialog()
    End Sub

    '' Arruma Layout Interno
    Private Sub ajustaTabsInterno()
        ' Clearing first lets the Add order set the tab order; this layout shows TabTrocaSerial
        ' first, then tabGeral and tabMudarWUC401.
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabMudarWUC401)
        tabMudarWUC401.UseWaitCursor = False
        lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbCr & vbLf & _
            "calibrados para podermos detectar problemas com mais facilidade" & vbCr & vbLf & _
            "e melhorar o nosso processo." & vbCr & vbLf & vbCr & vbLf & _
            "É muito importante que o número serial seja enviado corretamente" & vbCr & vbLf & _
            "para identificarmos os equipamentos irregulares." & vbCr & vbLf & vbCr & vbLf & _
            "Atenção:" & vbCr & vbLf & vbCr & vbLf & _
            "- Para equipamentos novos, envie o novo número serial" & vbCr & vbLf & _
            "  corretamente antes de registrar a calibração no ADLogger." & vbCr & vbLf & vbCr & vbLf & _
            "- Para equipamentos que já possuem um número serial válido" & vbCr & vbLf & _
            "  e serão calibrados novamente, mantenha o mesmo número serial." & vbCr & vbLf & vbCr & vbLf & _
            "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbCr & vbLf & _
            "  de AD não aceitáveis ou problemas no equipamento." & vbCr & vbLf & vbCr & vbLf & _
            "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbCr & vbLf & _
            "  estiver incorreto (pressione Cancelar ao final da calibração" & vbCr & vbLf & _
            "  e altere o número serial antes de salvar novamente)."
    End Sub

    '' Arruma Layout Externo
    Private Sub ajustaTabsExterno()
        ' This layout has two tabs and leaves out TabTrocaSerial.
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabMudarWUC401)
        tabMudarWUC401.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
    End Sub


    '' Ajusta interface após login
    Private Sub liberarCalibração()
        ' Level 1 uses the internal layout and level 0 the external one. Any other level leaves
        ' the form unchanged, with the calibration group still hidden.
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub


    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Both fields must be non-empty before verificarCadastro is called.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) = True Then
                ' A successful check calls cmdSendPasswordCal; this handler does not call
                ' liberarCalibração itself.
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click

    End Sub

End Class
