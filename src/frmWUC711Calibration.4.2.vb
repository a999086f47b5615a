' Runs a five-step zero calibration exchange with a module through Mod_Comm. Each analog range's
' zero reading goes into one of four text boxes, coloured by whether it falls in an accepted
' window. FunBln_WUI211_CalibrarZero opens the progress form, reads the firmware version and
' clears the boxes. For each step it builds a frame from gbytID, "@", the two bytes of
' gintSenhaCalibWUI211 and the step number, sends it and waits for an 11-byte reply, which is
' checked for length, CRC and a reject code before its signed 16-bit value is decoded. Every exit
' closes the progress form, hides the status bar panel and resets the wait cursor, and only a
' complete run returns True.
Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pintTimeOut is passed to every send/receive call as its wait limit. The result stays at its
    ''' default False on every early exit and in the error handler, so False means the calibration
    ''' did not finish.
    ''' </summary>
    Public Function FunBln_WUI211_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        'Objetivo:   Calibrar Zero da leitura analogica de todas as entradas

        'Variaveis
        Dim intCont As Integer = 0
        Dim strFrameAux As String = ""

        System.Windows.Forms.Application.UseWaitCursor = True ' CURSOR AMPULHETA
        ' Any runtime error jumps to the handler at the end, which undoes the UI state. One
        ' example is a reply longer than two but shorter than nine characters, where Mid$ returns
        ' empty and Asc fails.
        On Error GoTo Erro_FunBln_WUI211_CalibrarZero

        'exibe a barra de progresso 
        frmPrgBar.Show()

        Mod_Comm.sub_EnableImg(True)

        'coloca em primeiro plano para o usuario visualizar
        frmPrgBar.imgRXOff.BringToFront()

        'Inicializa configuracoes da barra progresso
        Mod_Comm.sub_SettingPartProg(1, 1)

        With frmMain

            ' The gauge range 0..1 matches the single progress unit set by sub_SettingPartProg(1,
            ' 1); it is not advanced per step.
            .sbStatusBar_Panel3.Minimum = 0
            .sbStatusBar_Panel3.Maximum = 1

            'Pega versao do firmware
            Dim intLen As Integer = 0
            Dim intVer As Integer = 0
            Dim intMk As Integer = 0  'makeup
            'ESTA FUNÇÃO NÃO RETORNA TRUE OU FALSE, ENTÃO NÃO TEM VALIDEZ COMO CONDIÇÃO IF
            Mod_Comm.FunGetFirmwareVersion(intLen, intVer, intMk)

            .sbStatusBar_Panel3.Visible = True

        End With 'frmmain

        'Inicializa barra de progresso
        Dim lngBarProgCont As Long = 0
        Mod_Comm.sub_RxTxImg(False)

        ' The counter becomes 1, the gauge maximum, so both bars show full before any frame is
        ' sent.
        lngBarProgCont = lngBarProgCont + 1
        Mod_Comm.sub_UpdatePrgBar(CInt(lngBarProgCont), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngBarProgCont)

        'Envia "senha". O modulo retorna um ACK 
        Dim bytDadoLengthAck As Short = 0
        Dim pintEnvioPasso As Integer = 0
        Dim strFrame As String = ""

        'limpa os campos antes de iniciar
        Me.txtZero44mV.Text = Nothing
        Me.txtZero88mV.Text = Nothing
        Me.txtZero5V.Text = Nothing
        Me.txtZero10V.Text = Nothing

        ' Steps 1, 2, 4 and 5 each fetch one range's zero. Step 3 builds no frame and only pauses,
        ' so strFrame still holds step 2's frame when it is sent, and its reply matches no case in
        ' the Select below.
        For pintEnvioPasso = 1 To 5

            ''tempo de 100ms entre cada envio 
            Threading.Thread.Sleep(100)

            Select Case pintEnvioPasso
                Case 1
                    ' Frame layout is ID byte, "@", password high byte and low byte (\ 256 and Mod
                    ' 256, e.g. 0x1234 gives 0x12 then 0x34), the step number, then three zero
                    ' bytes.
                    strFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(1) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                Case 2
                    strFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(2) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                    ' MCO_Sub_Pausa(3, Nothing) adds a wait on top of the 100 ms sleep before the
                    ' send, for steps 2 to 5.
                    Call Mod_Comm.MCO_Sub_Pausa(3, Nothing)
                Case 3
                    Call Mod_Comm.MCO_Sub_Pausa(3, Nothing)
                Case 4
                    strFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(4) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                    Call Mod_Comm.MCO_Sub_Pausa(3, Nothing)

                Case 5
                    strFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(5) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                    Call Mod_Comm.MCO_Sub_Pausa(3, Nothing)

            End Select

            ' Every step expects an 11-byte (0x0B) reply; this length is handed to the
            ' send/receive call.
            bytDadoLengthAck = 11 '0x0b
            ''zera string do frame
            strFrameAux = ""

            ''Zera contador de tentativas...
            intCont = 1
            ' With intCont starting at 1 and the test <= 1, the body runs exactly once, giving one
            ' attempt per step with 1 as the first argument of the send.
            Do While intCont <= 1

                ''Envia o Frame e aguarda resposta...
                If Mod_Comm.MCO_FunboolEnvRecDado(CByte(intCont), strFrame, strFrameAux, bytDadoLengthAck, False, pintTimeOut) = False Then
                    ' A failed send or timeout ends the calibration with no message, and the
                    ' function returns False.
                    frmPrgBar.Close()                  'fecha barra de progresso
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    'se for porta tcp/ip manda mensagem para aliviar o sistema
                    If gbytTipoConexao < 2 Then
                        ' When gbytTipoConexao is below 2, DoEvents lets the forms repaint between
                        ' steps.
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End If

                'verifica crc
                Call MCO_Sub_GeraCRC_TCP_Com(strFrameAux)
                ' A reply of two characters or fewer is treated as having no CRC and goes to the
                ' message in the outer Else.
                If Len(strFrameAux) > 2 Then  'checa se tem crc
                    If MCO_funbool_ComparaCRC(strFrameAux) Then
                        ' Byte 2 of the reply equal to &HC0 marks the module refusing the step.
                        ' Any other value is decoded as a result.
                        If (Asc(Mid$(strFrameAux, 2, 1))) <> &HC0 Then
                            Dim bytAux As Integer = 0
                            Select Case pintEnvioPasso
                                Case 1
                                    ' Bytes 8 and 9 form a big-endian 16-bit value. For example,
                                    ' 0x00 then 0x06 gives 6, which lies in the 2..10 window, so
                                    ' txtZero10V turns DefColorOK.
                                    bytAux = CInt(Asc(Mid$(strFrameAux, 8, 1))) * 256 + CInt(Asc(Mid$(strFrameAux, 9, 1)))
                                    If bytAux < &H8000 Then
                                        If (bytAux < 2 Or bytAux > 10) Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = bytAux.ToString
                                    Else 'maior que 32768 ( SINAL negativo)                           
                                        ' Values of 0x8000 and above are two's-complement
                                        ' negatives: 0xFFFE = 65534 gives (65536 - 65534) * -1 =
                                        ' -2. Every window starts at 0 or above, so a negative
                                        ' reading is always coloured DefColorError but is still
                                        ' shown.
                                        bytAux = (65536 - bytAux) * (-1)
                                        If (bytAux < 2 Or bytAux > 10) Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = bytAux.ToString
                                    End If

                                Case 2
                                    bytAux = CInt(Asc(Mid$(strFrameAux, 8, 1))) * 256 + CInt(Asc(Mid$(strFrameAux, 9, 1)))
                                    If bytAux < &H8000 Then
                                        ' Same decoding as step 1; the accepted window for this
                                        ' box is 2..25.
                                        If (bytAux < 2 Or bytAux > 25) Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = bytAux.ToString
                                    Else 'maior que 32768 ( SINAL negativo)                           
                                        bytAux = (65536 - bytAux) * (-1)
                                        If (bytAux < 2 Or bytAux > 25) Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = bytAux.ToString
                                    End If

                                Case 4
                                    bytAux = CInt(Asc(Mid$(strFrameAux, 8, 1))) * 256 + CInt(Asc(Mid$(strFrameAux, 9, 1)))

                                    If bytAux < &H8000 Then

                                        ' Same decoding; the accepted window for this box is
                                        ' 8..79.
                                        If (bytAux < 8 Or bytAux > 79) Then
                                            txtZero88mV.BackColor = DefColorError
                                        Else
                                            txtZero88mV.BackColor = DefColorOK
                                        End If
                                        txtZero88mV.Text = bytAux.ToString
                                    Else 'maior que 32768 ( SINAL negativo)                           
                                        bytAux = (65536 - bytAux) * (-1)
                                        If (bytAux < 8 Or bytAux > 79) Then
                                            txtZero88mV.BackColor = DefColorError
                                        Else
                                            txtZero88mV.BackColor = DefColorOK
                                        End If
                                        txtZero88mV.Text = bytAux.ToString
                                    End If

                                Case 5
                                    bytAux = CInt(Asc(Mid$(strFrameAux, 8, 1))) * 256 + CInt(Asc(Mid$(strFrameAux, 9, 1)))
                                    If bytAux < &H8000 Then

                                        ' Window 0..148. On this non-negative branch, only values
                                        ' above 148 can be flagged.
                                        If (bytAux < 0 Or bytAux > 148) Then
                                            txtZero44mV.BackColor = DefColorError
                                        Else
                                            txtZero44mV.BackColor = DefColorOK
                                        End If
                                        txtZero44mV.Text = bytAux.ToString
                                    Else 'maior que 32768 ( SINAL negativo)                           
                                        bytAux = (65536 - bytAux) * (-1)
                                        If (bytAux < 0 Or bytAux > 148) Then
                                            txtZero44mV.BackColor = DefColorError
                                        Else
                                            txtZero44mV.BackColor = DefColorOK
                                        End If
                                        txtZero44mV.Text = bytAux.ToString
                                    End If
                            End Select

                        Else
                            'caso o modulo nao estiver OK
                            If (Asc(Mid$(strFrameAux, 2, 1))) = &HC0 Then
                                ' A rejected step stops the run without a message. Boxes filled by
                                ' earlier steps keep their values and colours.
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()                  'fecha barra de progresso
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If

                    Else
                        ' CRC mismatch: GetStrings index 106 is offset by gintLanguage to pick the
                        ' message in the current language.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()                  'fecha barra de progresso
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' intCont is at least 1 inside the loop, so this test always holds. A short
                    ' reply always ends the run with message 99 plus the language offset.
                    If intCont > 0 Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()                  'fecha barra de progresso
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                intCont = intCont + 1
            Loop

        Next pintEnvioPasso

        frmPrgBar.Close()                  'fecha barra de progresso
        frmMain.sbStatusBar_Panel3.Visible = False

        ' Reached only after all five steps pass the send, length, CRC and reject checks. A
        ' reading outside its window is coloured as an error but does not make the result False.
        FunBln_WUI211_CalibrarZero = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function


' Error handler: it tidies the same UI state as the other exits, and the result stays False.
Erro_FunBln_WUI211_CalibrarZero:
        frmPrgBar.Close()                  'fecha barra de progresso
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

    End Function

    Public Sub Sub_EnableButtons(ByVal pintIndex As Integer)

    End Sub

End Class
