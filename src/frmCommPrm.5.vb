' Lets the user change a device's communication settings (its bus address, baud rate, parity and,
' for some device families, response delay) over a serial or Ethernet link using Modbus-style
' frames. Fun_Bln_ChangeCommPrm reads the new values from the form's combo boxes and delay
' spinner, and picks a frame layout and a sequence of steps from pintID. It sends each frame
' through MCO_FunboolEnvRecDado and checks the reply's CRC and exception flag. On success it
' copies the new values into the "current" text boxes and the shared globals gbytID, gstrParidade
' and gstrBaudRate. The combo box handlers block typing, keep the two new-ID combos in step and,
' for equipment type 2, recompute the delay spinner's minimum and default whenever a new baud rate
' is picked.
Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every step got a reply with a valid CRC and no exception flag; every
    ''' other path, including the LevantaErro handler, keeps the False set at the start. pintID
    ''' selects the device family and so the validation, the frame layout and the steps. pintAddress
    ''' is the frame's slave address only for IDs 24, 25, 30 and 31; the others send to gbytID.
    ''' </summary>
    Public Function Fun_Bln_ChangeCommPrm(ByVal pintAddress As Integer, ByVal pintID As Integer) As Boolean
        'Vars Locais
        Dim lintAddress As Integer
        Dim lintID As Integer
        Dim lintBaudRate As Integer
        Dim lintParity As Integer
        Dim lintSeq As Integer
        Dim lstrResponse As String
        Dim lstrOut As String
        Dim lstrTemp As String
        Dim larrRecCod(3) As Byte
        Dim lbytCont As Byte
        Dim lintCont As Integer
        Dim lintCounter As Integer
        Dim lintDelay As Integer

        Dim lblnRes As Boolean

        Dim DR1 As Short
        Dim fatordelay As Integer

        Fun_Bln_ChangeCommPrm = False

        ' Nothing is sent while gblnIsCommPolling reports polling; the function shows a message
        ' and returns False.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
            Exit Function
        End If

        ' From here on, any runtime error jumps to LevantaErro, which shows a message, restores
        ' the cursor and returns False.
        On Error GoTo LevantaErro

        Dim lbytRet As String = String.Empty
        Dim lblnRet As Boolean = False
        Dim lintComport As Integer = 0
        Dim lstrMensagem As String = String.Empty
        Dim lstrMsg As String
        Dim strRecModBusRTU As String = String.Empty
        lstrMsg = Nothing
        strRecModBusRTU = Nothing

        'Checa qual é o tipo de paridade 
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        lblInformacao1.Text = vbNullString

        lblnRet = False
        lbytRet = Nothing

        'Verifica o status do comport
        MCO_SubChecaPortaCom(lblnRet, lbytRet)
        If lblnRet Then
            'Mostra mensagem de erro
            MsgBox(lbytRet, MsgBoxStyle.Critical, gcstPrgExcp)
            Application.UseWaitCursor = False
            Exit Function
        End If

        'Faz as configurações da porta
        If gbytTipoConexao < 2 Then

            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            ' A bad port number ends the function here with False, before the wait cursor is
            ' switched on.
            If gblnErrorPortNumber Then
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then
            sub_ConnectEneth()
        End If

        Application.UseWaitCursor = True

        'Executa o comando para efetuar a troca do ID do equipamento
        gbytID = Me.txtAtualIDP1.Text
        lintAddress = Me.cmbNovoIDP1.SelectedIndex + 1
        lintBaudRate = Me.cmbNovoBaudRateP1.SelectedIndex
        lintParity = Me.cmbNovoParidadeP1.SelectedIndex
        Select Case pintID
            ' These families send address, baud rate and parity, so all three selections must be
            ' made before anything is sent.
            Case 1, 5, 6 '08h, 05h e 06h
                If lintBaudRate = -1 Or lintParity = -1 Or lintAddress = 0 Then
                    MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                'pega a posição
                lintBaudRate = Me.cmbNovoBaudRateP1.SelectedIndex
                lintParity = cmbNovoParidadeP1.SelectedIndex


            Case 2, 26  '09h e 1Ah
                'faz nada
            Case 3 '0Bh
                'faz nada

            Case 4 '0Ah
                ' Family 4 checks only address and baud. Its baud index is later shifted by two
                ' before sending, so index 1 goes out as 3.
                If lintBaudRate = -1 Or lintAddress = 0 Then
                    MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                'pega a posição
                lintBaudRate = Me.cmbNovoBaudRateP1.SelectedIndex + 2

            Case 10, 11, 12, 13, 14, 15, 22, 24, 25, 27, 30, 31, 40
                ' Parity is not checked for these families although it is sent. The delay factor
                ' comes from the raw baud index and the spinner value through
                ' FunGetFatorDelayWMB101.
                If lintBaudRate = -1 Or lintAddress = 0 Then
                    MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                'pega a posição
                lintParity = cmbNovoParidadeP1.SelectedIndex
                lintBaudRate = Me.cmbNovoBaudRateP1.SelectedIndex

                DR1 = CShort(Me.nUDDelayRespostaP1.Value)

                fatordelay = FunGetFatorDelayWMB101(lintBaudRate, DR1)

                ' A factor of -1 goes to the error handler, so nothing is sent and the function
                ' returns False.
                If fatordelay = -1 Then

                    GoTo LevantaErro

                End If

            Case 19, 34
                'faz nada
        End Select


        'seleciona o tipo de Protocolo
        strRecModBusRTU = Nothing
        ' 16 is the function code placed in the second byte of each step 1 frame; the reply check
        ' compares the reply's second byte against it plus 128.
        lintSeq = 16

        Select Case pintID
            ' Each value goes out as two characters, high byte first via \ 256 and then low byte
            ' via Mod 256. Address 300, for example, becomes Chr(1) followed by Chr(44).
            Case 1, 5, 6 '08h, 05h e 06h
                'funcao 08h, 05h e 06h
                'recList 
                strRecModBusRTU = Chr(gbytID) & Chr(lintSeq) & "" & Chr(lintAddress \ 256) & Chr(lintAddress Mod 256) & Chr(lintBaudRate \ 256) & Chr(lintBaudRate Mod 256) & Chr(lintParity \ 256) & Chr(lintParity Mod 256)
            Case 2, 26 '09h
                'funcao 09h
                'recList 

            Case 3 '0Bh
                'funcao 0Bh
                'recList 

            Case 4 '0Ah
                'funcao 0Ah
                'recList
                strRecModBusRTU = Chr(gbytID) & Chr(lintSeq) & "" & Chr(lintAddress \ 256) & Chr(lintAddress Mod 256) & Chr(lintBaudRate \ 256) & Chr(lintBaudRate Mod 256)

            ' Families 10, 11, 30 and 31 use the full write-multiple-registers layout. It holds a
            ' starting register (0x000B here; 0x000C, 0x000D and 0x000A for the others), a count
            ' of 4 registers and a byte count of 8. Address, baud, parity and delay factor follow
            ' as four 16-bit values.
            Case 10 '10h
                'funcao 10h
                'recList

                strRecModBusRTU = Chr(gbytID) + Chr(lintSeq) + Chr(&H0) + Chr(&HB) + Chr(&H0) + Chr(&H4) + Chr(&H8) + Chr(lintAddress \ 256) + Chr(lintAddress Mod 256) + Chr(lintBaudRate \ 256) + Chr(lintBaudRate Mod 256) + Chr(lintParity \ 256) + Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            Case 11 '11h
                'funcao 11h
                'recList
                strRecModBusRTU = Chr(gbytID) + Chr(lintSeq) + Chr(&H0) + Chr(&HC) + Chr(&H0) + Chr(&H4) + Chr(&H8) + Chr(lintAddress \ 256) + Chr(lintAddress Mod 256) + Chr(lintBaudRate \ 256) + Chr(lintBaudRate Mod 256) + Chr(lintParity \ 256) + Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            ' Families 12 to 15, 22, 27 and 40 put the four values directly after the slave
            ' address and function code, with no register or count fields.
            Case 12 '12h, 13h, 14h, 15h e 16h
                'funcao 12h
                'recList
                strRecModBusRTU = Chr(gbytID) & Chr(lintSeq) & "" & Chr(lintAddress \ 256) & Chr(lintAddress Mod 256) & Chr(lintBaudRate \ 256) & Chr(lintBaudRate Mod 256) & Chr(lintParity \ 256) & Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            Case 13, 14, 15
                'funcao 13, 14 e 15
                'recList
                strRecModBusRTU = Chr(gbytID) & Chr(lintSeq) & "" & Chr(lintAddress \ 256) & Chr(lintAddress Mod 256) & Chr(lintBaudRate \ 256) & Chr(lintBaudRate Mod 256) & Chr(lintParity \ 256) & Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            Case 22, 40 '16h e 28h - AF
                'funcao 12h
                'recList
                strRecModBusRTU = Chr(gbytID) & Chr(lintSeq) & "" & Chr(lintAddress \ 256) & Chr(lintAddress Mod 256) & Chr(lintBaudRate \ 256) & Chr(lintBaudRate Mod 256) & Chr(lintParity \ 256) & Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            ' Same layout as the previous families, but sent to pintAddress instead of gbytID.
            Case 24, 25 '18h e 19h
                'funcao 18h e 19h
                'recList
                strRecModBusRTU = Chr(pintAddress) & Chr(lintSeq) & "" & Chr(lintAddress \ 256) & Chr(lintAddress Mod 256) & Chr(lintBaudRate \ 256) & Chr(lintBaudRate Mod 256) & Chr(lintParity \ 256) & Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            Case 27 '1B
                'funcao 1B
                'recList
                strRecModBusRTU = Chr(gbytID) & Chr(lintSeq) & "" & Chr(lintAddress \ 256) & Chr(lintAddress Mod 256) & Chr(lintBaudRate \ 256) & Chr(lintBaudRate Mod 256) & Chr(lintParity \ 256) & Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            ' Sent to pintAddress, with starting register 0x000D and the same count and byte count
            ' fields as family 10.
            Case 30 '1Eh
                'funcao 1Eh
                'recList
                strRecModBusRTU = Chr(pintAddress) + Chr(lintSeq) + Chr(&H0) + Chr(&HD) + Chr(&H0) + Chr(&H4) + Chr(&H8) + Chr(lintAddress \ 256) + Chr(lintAddress Mod 256) + Chr(lintBaudRate \ 256) + Chr(lintBaudRate Mod 256) + Chr(lintParity \ 256) + Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            Case 31 '1Fh
                'funcao 1Fh
                'recList
                strRecModBusRTU = Chr(pintAddress) + Chr(lintSeq) + Chr(&H0) + Chr(&HA) + Chr(&H0) + Chr(&H4) + Chr(&H8) + Chr(lintAddress \ 256) + Chr(lintAddress Mod 256) + Chr(lintBaudRate \ 256) + Chr(lintBaudRate Mod 256) + Chr(lintParity \ 256) + Chr(lintParity Mod 256) + Chr(fatordelay \ 256) + Chr(fatordelay Mod 256)

            Case 7
                'funcao 11H
                'recList
            Case 8
                'funcao 0CH
                'recList
            Case 9
                'funcao 20h
                'recList
            Case 16
                'funcao 0Dh
                'recList

            Case 17
                'funcao 17h
                'recList

            Case 18
                'funcao 18h
                'recList

            Case 19
                'funcao 23h
                'recList
            Case 20
                'funcao 21h
                'recList
            Case 21
                'funcao 26h
                'recList
            Case 23
                'funcao 16h
                'recList
            Case 28
                'funcao 1Ch
                'recList
            Case 29
                'funcao 37h
                'recList
        End Select

        ' lintInicio and lintFim select the steps the loop below runs. Step 1 sends the frame
        ' built above; steps 2 and 3 each build their own frame.
        Dim lintRec As Integer = 0
        Dim lintRes As Integer = 0
        Dim lintCRC As Integer = 0
        Dim lintPos As Integer = 0
        Dim lintInicio As Integer = 0
        Dim lintFim As Integer = 0
        Select Case pintID
            Case 1, 5, 6 '08h, 05h e 06h
                lintRec = 1
                lintRes = 0
                lintPos = 1
                lintInicio = 1
                lintFim = 1

            Case 2, 26 '09h

            Case 3 '0Bh


            ' Family 4 runs two steps: one register write for the address and one for the baud
            ' rate.
            Case 4 '0Ah
                lintInicio = 2
                lintFim = 3
                lintRec = 3
                lintRes = 0
                lintPos = 1


            Case 10, 11, 12, 13, 14, 15, 22, 24, 25, 27, 30, 31, 40 '10h a 15h e 28h
                lintRec = 1
                lintRes = 0
                lintPos = 1
                lintInicio = 1
                lintFim = 1

            Case 7
                'funcao 11H
                'recList
            Case 8
                'funcao 0CH
                'recList
            Case 9
                'funcao 20h
                'recList

            Case 16
                'funcao 0Dh
                'recList

            Case 17
                'funcao 17h
                'recList

            Case 18
                'funcao 18h
                'recList

            Case 19
                'funcao 23h
                'recList
            Case 20
                'funcao 21h
                'recList
            Case 21
                'funcao 26h
                'recList
            Case 23
                'funcao 16h
                'recList
            Case 28
                'funcao 1Ch
                'recList
            Case 29
                'funcao 37h
                'recList
        End Select

        ' Each pass sends one frame and waits for its reply. A failed step exits the whole
        ' function, so step 3 runs only when step 2 succeeded.
        For lintInicio = lintInicio To lintFim
            Select Case lintInicio

                Case 1


                ' Step 2 switches to function code 6 (write single register) and writes the new
                ' address to register 0x001A of the device at gbytID.
                Case 2
                    lintSeq = 6
                    'funcao 0Ah
                    'recList
                    strRecModBusRTU = Chr(gbytID) + Chr(lintSeq) + Chr(&H0) + Chr(&H1A) + Chr(lintAddress \ 256) + Chr(lintAddress Mod 256)


                ' Step 3 writes the shifted baud index to register 0x001B. This frame goes to
                ' lintAddress, the ID written in step 2, not to gbytID.
                Case 3
                    lintSeq = 6
                    'funcao 0Bh
                    'recList
                    strRecModBusRTU = Chr(lintAddress) + Chr(lintSeq) + Chr(&H0) + Chr(&H1B) + Chr(lintBaudRate \ 256) + Chr(lintBaudRate Mod 256)

            End Select

            'Envia os dados sequencial
            For lintCont = 1 To 1
                'Envia o dado para porta serial
                lstrOut = vbNullString
                ' The inner loop runs exactly once per step. A False return from
                ' MCO_FunboolEnvRecDado aborts with a communication error and leaves the result
                ' False; otherwise any reply arrives in lstrOut.
                lIntCounter = 500
                If Not MCO_FunboolEnvRecDado(lintCont, strRecModBusRTU, lstrOut, 8, False, lIntCounter) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                ' DoEvents lets the form process pending messages between serial exchanges; it is
                ' skipped for Ethernet.
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If

                'checa a quantidade minima de bytes com crc
                'Faz a validação do crc
                MCO_Sub_GeraCRC_TCP_Com(lstrOut)

                'Checa o numero minimo de bytes
                If Len(lstrOut) > 2 Then
                    'Checa o crc com os bytes
                    If MCO_funbool_ComparaCRC(lstrOut) Then
                        'faz o tratamento do byte da resposta
                        If Asc(Mid(lstrOut, 2, 1)) <> lintSeq + 128 Then
                            ' A reply whose second byte equals the function code plus 128 is a
                            ' Modbus exception; any other reply with a valid CRC counts as
                            ' success. With code 16 the exception byte is 144; with code 6 in
                            ' steps 2 and 3 it is 134.
                            Select Case lintInicio
                                Case 1
                                    'mostra a informação que o ID foi trocado
                                    Me.lblInformacao1.Text = GetStrings(199 + gintLanguage)
                                    ' Success on step 1 copies the new address, parity and baud
                                    ' into the "current" boxes and the globals, so the next port
                                    ' setup in this form uses the new settings.
                                    txtAtualIDP1.Text = lintAddress
                                    txtAtualParidadeP1.Text = MDB_FunStrParidade(lintParity)

                                    ' For these families the baud combo index is offset by 3
                                    ' before MDB_FunStrBaudRate converts it, so index 1 is looked
                                    ' up as 4. Families 1, 5 and 6 use the index as it is.
                                    If pintID = 10 Or pintID = 11 Or (pintID >= 12 And pintID <= 15) Or pintID = 22 Or pintID = 40 Or pintID = 24 Or pintID = 25 Or pintID = 27 Or pintID = 30 Or pintID = 31 Then
                                        lintBaudRate += 3
                                    End If

                                    txtAtualBaudRateP1.Text = MDB_FunStrBaudRate(lintBaudRate)
                                    gstrParidade = txtAtualParidadeP1.Text
                                    gstrBaudRate = txtAtualBaudRateP1.Text

                                    If pintID = 10 Or pintID = 11 Or (pintID >= 12 And pintID <= 15) Or pintID = 22 Or pintID = 40 Or pintID = 24 Or pintID = 25 Or pintID = 27 Or pintID = 30 Or pintID = 31 Then
                                        'mostra delay
                                        txtDR1Atual.Text = CInt(DR1)
                                    End If

                                    ' Exit For leaves only the inner lintCont loop and skips the
                                    ' gbytID refresh below; the outer loop then ends because step
                                    ' 1 is its last step.
                                    Exit For

                                Case 2
                                    ' Step 2 updates only the displayed ID. It then falls through
                                    ' to the gbytID line, which makes the new address the current
                                    ' target.
                                    If pintID = 4 Then
                                        txtAtualIDP1.Text = lintAddress
                                    End If

                                ' Step 3 is the last step for family 4, so the success message is
                                ' shown only after both register writes were accepted.
                                Case 3
                                    'mostra a informação que o ID foi trocado
                                    Me.lblInformacao1.Text = GetStrings(199 + gintLanguage)

                                    If pintID = 4 Then
                                        txtAtualBaudRateP1.Text = MDB_FunStrBaudRate(lintBaudRate)
                                    End If

                                    Exit For
                            End Select

                            ' Reached by step 2, because steps 1 and 3 leave the inner loop with
                            ' Exit For before this line.
                            gbytID = Me.txtAtualIDP1.Text

                        ElseIf Asc(Mid(lstrOut, 2, 1)) = lintSeq + 128 Then
                            'mensagem de excessão
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrOut, 3, 1)) & ". " & GetStrings(200 + gintLanguage), MsgBoxStyle.Information)
                            ' The exception code is the reply's third byte and is shown as a
                            ' number in the message; the function returns False.
                            Me.lblInformacao1.Text = GetStrings(200 + gintLanguage)
                            Application.UseWaitCursor = False

                            Exit Function
                        End If
                    Else
                        ' On a CRC mismatch the reply is discarded and the function returns False
                        ' without updating any current value.
                        MsgBox(GetStrings(201 + gintLanguage), MsgBoxStyle.Information)
                        Me.lblInformacao1.Text = GetStrings(200 + gintLanguage)
                        Application.UseWaitCursor = False
                        Exit Function
                    End If
                End If
                'Fim Valida os dados com o crc
                'sem resposta (dois bytes ou menos) -> atualiza a tela
                If Len(lstrOut) <= 2 Then
                    ' A reply of two characters or fewer skips the CRC check above and is treated
                    ' as no response.
                    MsgBox(GetStrings(202 + gintLanguage))
                    Me.lblInformacao1.Text = GetStrings(202 + gintLanguage)
                    Application.UseWaitCursor = False
                    Exit Function
                End If
            Next

        Next

        ' Reached only when every step's reply passed the length, CRC and exception checks.
        Fun_Bln_ChangeCommPrm = True
        Application.UseWaitCursor = False

        Exit Function
' Handles both runtime errors and a delay factor of -1; it restores the cursor and leaves the
' result False.
LevantaErro:
        'Trata o erro
        MsgBox(GetStrings(202 + gintLanguage))
        Me.lblInformacao1.Text = GetStrings(199 + gintLanguage)

        Application.UseWaitCursor = False

        Exit Function
    End Function


    ''' <summary>
    ''' Discarding every keystroke makes the combo selectable only from its list, so SelectedIndex
    ''' is always a list index or -1.
    ''' </summary>
    Private Sub cmbNovoIDP1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoIDP1.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

    ''' <summary>
    ''' The two new-ID combos mirror each other. The echo stops because a ComboBox raises
    ''' SelectedIndexChanged only when the index actually changes.
    ''' </summary>
    Private Sub cmbNovoIDP1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoIDP1.SelectedIndexChanged
        Me.cmbNovoIDP2.SelectedIndex = Me.cmbNovoIDP1.SelectedIndex
    End Sub

    Private Sub cmbNovoIDP2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoIDP2.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub cmbNovoIDP2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoIDP2.SelectedIndexChanged
        Me.cmbNovoIDP1.SelectedIndex = Me.cmbNovoIDP2.SelectedIndex

    End Sub

    Private Sub cmbNovoBaudRateP1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoBaudRateP1.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

    ''' <summary>
    ''' Runs only for equipment type 2 and not while fblnFlagDoNothing is set. It resets the delay
    ''' spinner to a baud-dependent minimum plus a factor computed from the current baud and delay
    ''' text boxes.
    ''' </summary>
    Private Sub cmbNovoBaudRateP1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoBaudRateP1.SelectedIndexChanged
        If gtypCmdLook.intTipoEquipamento = 2 Then
            If fblnFlagDoNothing Then
                Exit Sub
            End If

            Try
                Dim intFabricante As Integer = 0
                Dim intVersaoFW As Integer = 0
                Dim intLetraFW As Integer = 0
                Dim blnRes = False

                blnRes = FunGetFirmwareVersion(intFabricante, intVersaoFW, intLetraFW)

                ' CInt throws if either text box is empty or not numeric. The Catch turns that
                ' into an error message and leaves the spinner unchanged.
                Dim intBaudRateAtual As Integer = CInt(Me.txtAtualBaudRateP1.Text)
                Dim intDelayRespAtual As Integer = CInt(Me.txtDR1Atual.Text)
                Dim intBaudRateSelecionado As Integer = Me.cmbNovoBaudRateP1.SelectedIndex
                Dim intFatorDelay As Integer = 0

                ' Firmware version 1 or later adds the factor to a minimum of 2, 3, 4 or 5 for
                ' indices 3 and up, 2, 1 and 0. With factor 1 and index 2 the value is 4.
                If intVersaoFW >= 1 Then
                    intFatorDelay = FunGetFatorDelayV1(intBaudRateAtual, intDelayRespAtual)

                    ' Minimum is set before Value. A Value below the new Minimum, as with a
                    ' negative factor, raises an exception that lands in the Catch.
                    If intBaudRateSelecionado >= 3 Then
                        ' 57600+
                        Me.nUDDelayRespostaP1.Minimum = 2
                        Me.nUDDelayRespostaP1.Value = CDec(intFatorDelay + 2)
                    ElseIf intBaudRateSelecionado = 2 Then
                        ' 38400
                        Me.nUDDelayRespostaP1.Minimum = 3
                        Me.nUDDelayRespostaP1.Value = CDec(intFatorDelay + 3)
                    ElseIf intBaudRateSelecionado = 1 Then
                        ' 19200
                        Me.nUDDelayRespostaP1.Minimum = 4
                        Me.nUDDelayRespostaP1.Value = CDec(intFatorDelay + 4)
                    ElseIf intBaudRateSelecionado = 0 Then
                        ' 9600
                        Me.nUDDelayRespostaP1.Minimum = 5
                        Me.nUDDelayRespostaP1.Value = CDec(intFatorDelay + 5)
                    End If

                Else
                    ' Older firmware uses (k + factor) * 3 with k = 1, 2, 3 or 5 for indices 3 and
                    ' up, 2, 1 and 0. So index 1 with factor 0 gives 9, equal to its minimum.
                    intFatorDelay = FunGetFatorDelay(intBaudRateAtual, intDelayRespAtual)
                    If intBaudRateSelecionado >= 3 Then '>= 57600
                        Me.nUDDelayRespostaP1.Minimum = 3
                        Me.nUDDelayRespostaP1.Value = CDec((1 + intFatorDelay) * 3)
                    ElseIf intBaudRateSelecionado = 2 Then '38400
                        Me.nUDDelayRespostaP1.Minimum = 6
                        Me.nUDDelayRespostaP1.Value = CDec((2 + intFatorDelay) * 3)
                    ElseIf intBaudRateSelecionado = 1 Then '19200
                        Me.nUDDelayRespostaP1.Minimum = 9
                        Me.nUDDelayRespostaP1.Value = CDec((3 + intFatorDelay) * 3)
                    ElseIf intBaudRateSelecionado = 0 Then '= 9600
                        Me.nUDDelayRespostaP1.Minimum = 15
                        Me.nUDDelayRespostaP1.Value = CDec((5 + intFatorDelay) * 3)
                    End If
                End If

            Catch ex As Exception
                MsgBox("Error interno!", MsgBoxStyle.Critical, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Blocks typing in the same way as the other combos, so the second baud combo also changes
    ''' only through its list.
    ''' </summary>
    Private Sub cmbNovoBaudRateP2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoBaudRateP2.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

End Class
