' Reads a transmitter's serial communication settings over Modbus and loads them into the form's
' current-value text boxes and new-value selectors. It refuses to run while polling is active.
' Otherwise it sets up and checks the serial port or connects over Ethernet, then picks, per
' model, a count of readings and the holding-register numbers for ID, baud rate, parity and
' response delay. Each reading sends a one-register read, checks the reply's CRC, exception flag
' and slave address, and decodes the 16-bit value. The baud-rate step saves the decoded index,
' which the later delay step uses to choose the delay control's minimum.
Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    Function Fun_BlnReadCommPrm(ByVal pintAddress As Integer, ByVal pintID As Integer) As Boolean
        '-------------------------------------------------------------------------------
        'Esta função bloquante tem como objetivo: ler as configurações
        'de comunicação serial de um transmissor, considerando os diversos
        'modelos de transmissores existentes, definidos pela variável pintID.
        '-------------------------------------------------------------------------------
        'Parâmetros passados:
        '           pintAddress - endereço do transmissor do qual serão lidos          
        '                         os parâmetros.
        '           pintID - modelo do transmissor do qual serão lidos os parâmetros.
        '-------------------------------------------------------------------------------

        Dim blnRet As Boolean
        Dim intI As Integer
        Dim intValorLido As Integer
        Dim intCont1 As Integer
        Dim strDadoRec As String
        Dim strComando As String
        Dim strMsgErro As String
        Dim strSql As String
        Dim rsBaudRate As DAO.Recordset
        Dim rsParidade As DAO.Recordset
        ' Holds the baud-rate table index from the second reading, with the model offset already
        ' added, so the fourth reading can derive the delay minimum from it.
        Dim intIndiceTmp As Integer
        ' Stays 0 for models that get no register map below, so the read loop then runs zero
        ' times.
        Dim intNumLeituras As Integer
        ' Register numbers are sent as a single byte through Chr, so each must be below 256.
        Dim intRegID As Integer
        Dim intRegBaudRate As Integer
        Dim intRegParidade As Integer
        Dim intRegDelay As Integer

        ' Any runtime error, including an out-of-range SelectedIndex or NumericUpDown value taken
        ' from a device reply, lands at express_err, which shows a generic message and returns
        ' False.
        On Error GoTo express_err

        ' While polling is active the function exits before touching the port, returning False.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
            Exit Function
        End If

        'configura protocolo do comm
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            ' The port string is always 8 data bits and 1 stop bit; only the parity letter follows
            ' gstrParidade, compared case-insensitively, and any value other than EVEN or ODD
            ' gives no parity.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnRet = False
        strMsgErro = vbNullString
        ' blnRet serves here as an error flag: the check sets it True and fills strMsgErro when
        ' the port is unusable.
        MCO_SubChecaPortaCom(blnRet, strMsgErro)
        If blnRet = True Then
            MsgBox(strMsgErro, MsgBoxStyle.Critical, gcstPrgExcp)
            Exit Function
        End If

        'Abre e configura porta COMM
        If gbytTipoConexao < 2 Then
            'modo serial
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            ' No message is shown here on a bad port number; the function just returns False.
            If gblnErrorPortNumber = True Then
                Exit Function
            End If
        Else
            ' Connection type 2 is Ethernet; a type above 2 opens neither link before the
            ' exchanges begin.
            If gbytTipoConexao = 2 Then
                sub_ConnectEneth()
            End If
        End If

        ' From here on, every path that leaves the function clears the wait cursor again.
        Application.UseWaitCursor = True
        strComando = vbNullString

        ' Each model maps to a count of readings and the registers read in order: ID, baud rate,
        ' parity, delay; three readings skip the delay, two also skip the parity.
        Select Case pintID

            Case 1, 5, 6 'TTSM, TTSM Flex, TTSM III, TTSM III Flex, com função especial
                intNumLeituras = 3
                intRegID = 23
                intRegBaudRate = 24
                intRegParidade = 25

            ' Models 2, 26 and 3 set no readings, so the loop is skipped and the function reports
            ' success with nothing read.
            Case 2, 26 'T2S, T2S Flex, T2S com Display, T2S Flex com Display
                'Nada a fazer aqui.

            Case 3 'T3S, T3S Flex
                'Nada a fazer aqui.

            Case 4 'T1
                intNumLeituras = 2
                intRegID = 26
                intRegBaudRate = 27

            Case 10 'T5vi
                intNumLeituras = 4
                intRegID = 11
                intRegBaudRate = 12
                intRegParidade = 13
                intRegDelay = 14

            Case 11 'T7vi
                intNumLeituras = 4
                intRegID = 12
                intRegBaudRate = 13
                intRegParidade = 14
                intRegDelay = 15

            Case 12, 13, 14, 15 'T2s/1vi/2vi, ECONO
                intNumLeituras = 4
                intRegID = 22
                intRegBaudRate = 23
                intRegParidade = 24
                intRegDelay = 25

            Case 22, 40 'T3x, set
                intNumLeituras = 4
                intRegID = 7
                intRegBaudRate = 8
                intRegParidade = 9
                intRegDelay = 10

            Case 24, 25 'TT4S, TT4S FLEX, TT7S
                intNumLeituras = 4
                intRegID = 7
                intRegBaudRate = 8
                intRegParidade = 9
                intRegDelay = 10

            Case 27 'TTSMvi
                intNumLeituras = 4
                intRegID = 7
                intRegBaudRate = 8
                intRegParidade = 9
                intRegDelay = 10

            Case 30 'ESTádio
                intNumLeituras = 4
                intRegID = 13
                intRegBaudRate = 14
                intRegParidade = 15
                intRegDelay = 16

            Case 31 'T5sm
                intNumLeituras = 4
                intRegID = 10
                intRegBaudRate = 11
                intRegParidade = 12
                intRegDelay = 13

            Case 36, 37, 38, 39, 41, 42 'TL2vi/2Flex, TL3vi/3Flex, TT4vi/4Flex, TT7vi/7Flex, VOXYS, Dinamico/EstimaX
                intNumLeituras = 4
                intRegID = 21
                intRegBaudRate = 22
                intRegParidade = 23
                ' For this group the delay register is two after parity, not one as in the other
                ' maps.
                intRegDelay = 25
        End Select
        For intCont1 = 1 To intNumLeituras
            Select Case intCont1
                Case 1, 5
                    ' Modbus request: slave address, function 3 (read holding registers), start
                    ' register as high byte 0 and the register byte, then a register count of 1.
                    strComando = Chr(pintAddress) & Chr(3) & Chr(0) & Chr(intRegID) & Chr(0) & Chr(1)
                Case 2
                    strComando = Chr(pintAddress) & Chr(3) & Chr(0) & Chr(intRegBaudRate) & Chr(0) & Chr(1)
                Case 3
                    strComando = Chr(pintAddress) & Chr(3) & Chr(0) & Chr(intRegParidade) & Chr(0) & Chr(1)
                Case 4
                    strComando = Chr(pintAddress) & Chr(3) & Chr(0) & Chr(intRegDelay) & Chr(0) & Chr(1)
            End Select
            ' A single attempt per register; intI is passed to the exchange routine and tested
            ' again after the reply.
            For intI = 1 To 1
                strDadoRec = vbNullString

                'inicio tratamento comm em modo serial ou tcp
                blnRet = MCO_FunboolEnvRecDado(intI, strComando, strDadoRec, 7, False, 500)

                'teste de erro de porta
                If blnRet = False Then
                    ' A failed exchange aborts the whole read, and values shown by earlier
                    ' readings stay on the form.
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                'coloca o processamento de mensagem do windows na fila
                'para que a mensagem acima apareça...
                If gbytTipoConexao < 2 Then
                    ' In serial mode this pumps the message queue so the form can repaint between
                    ' blocking exchanges.
                    Application.DoEvents()
                End If

                'verifica dado modo serial ou tcp(RTU, etc)
                MCO_Sub_GeraCRC_TCP_Com(strDadoRec)
                ' A reply of two bytes or fewer is reported like a CRC failure below.
                If Len(strDadoRec) > 2 Then
                    If MCO_funbool_ComparaCRC(strDadoRec) = True Then
                        'TESTA SE NÃO FOI EXCEPTION DO MODBUS
                        If Asc(Mid(strDadoRec, 2, 1)) = &H83 Then
                            ' Function code 0x83 is the Modbus exception reply to function 3, with
                            ' the high bit set; its third byte is the exception code shown to the
                            ' user.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strDadoRec, 3, 1)), MsgBoxStyle.Information)
                            lblInformacao1.Text = GetStrings(203 + gintLanguage)
                            Application.UseWaitCursor = False
                            Exit Function
                        End If
                        ' A valid reply from another address is not decoded; control falls through
                        ' to the intI check, which ends the read with an error.
                        If Asc(Mid(strDadoRec, 1, 1)) = pintAddress Then
                            If intCont1 = 1 Then
                                ' Reply bytes 4 and 5 form a big-endian 16-bit value; for example
                                ' 0x00 and 0x0A give 10, and the zero-based ID combo then selects
                                ' index 9.
                                intValorLido = Asc(Mid(strDadoRec, 4, 1)) * 256 + Asc(Mid(strDadoRec, 5, 1))
                                txtAtualIDP1.Text = intValorLido
                                ' An ID of 0 gives index -1, which clears the selection; an ID
                                ' past the end of the list raises an error handled at express_err.
                                cmbNovoIDP1.SelectedIndex = intValorLido - 1
                            ElseIf intCont1 = 2 Then
                                intValorLido = Asc(Mid(strDadoRec, 4, 1)) * 256 + Asc(Mid(strDadoRec, 5, 1))

                                'seleciona na base de dados a tx de BR relacionada,
                                'para alguns modelos é necessário somar um offset
                                If (pintID = 10 Or pintID = 11 Or (pintID >= 12 And pintID <= 15) Or pintID = 22 Or pintID = 40 Or pintID = 24 Or pintID = 25 Or pintID = 27 Or pintID = 30 Or pintID = 31 Or pintID = 36 Or pintID = 37 Or pintID = 38 Or pintID = 39 Or pintID = 41 Or pintID = 42) Then
                                    ' For these models the device counts baud rates from 0, while
                                    ' the BaudRate table's Index column starts three higher; for
                                    ' example a raw value of 2 looks up Index 5.
                                    intValorLido = intValorLido + 3
                                End If
                                intIndiceTmp = intValorLido
                                strSql = "SELECT * FROM BaudRate WHERE Index = " & intValorLido & " ; "
                                rsBaudRate = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                ' If no row matches, the current-rate text box keeps its old text,
                                ' but the combo index is still set.
                                If Not rsBaudRate.EOF Then
                                    'mostra na caixa de texto o elemento da tabela de BR
                                    txtAtualBaudRateP1.Text = rsBaudRate.Fields("Taxa").Value
                                End If
                                rsBaudRate.Close()
                                ' The combo index comes from the table index: two less for model
                                ' 4, minus 3 (the raw device code) for the offset models, and
                                ' unchanged for the rest; in the example above, Index 5 selects
                                ' combo item 2.
                                If pintID = 4 Then
                                    cmbNovoBaudRateP1.SelectedIndex = intValorLido - 2
                                ElseIf (pintID = 10 Or pintID = 11 Or (pintID >= 12 And pintID <= 15) Or pintID = 22 Or pintID = 40 Or pintID = 24 Or pintID = 25 Or pintID = 27 Or pintID = 30 Or pintID = 31 Or pintID = 36 Or pintID = 37 Or pintID = 38 Or pintID = 39 Or pintID = 41 Or pintID = 42) Then
                                    cmbNovoBaudRateP1.SelectedIndex = intValorLido - 3
                                Else
                                    cmbNovoBaudRateP1.SelectedIndex = intValorLido
                                End If
                            ElseIf intCont1 = 3 Then
                                intValorLido = Asc(Mid(strDadoRec, 4, 1)) * 256 + Asc(Mid(strDadoRec, 5, 1))
                                ' Parity is looked up by its raw value with no offset, and the
                                ' combo index equals that same value.
                                strSql = "SELECT * FROM Paridade WHERE Index = " & intValorLido & " ; "
                                rsParidade = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not rsParidade.EOF Then
                                    'mostra na caixa de texto o elemento da tabela de paridade
                                    txtAtualParidadeP1.Text = rsParidade.Fields("Paridade").Value
                                End If
                                rsParidade.Close()
                                cmbNovoParidadeP1.SelectedIndex = intValorLido
                            Else
                                intValorLido = Asc(Mid(strDadoRec, 4, 1)) * 256 + Asc(Mid(strDadoRec, 5, 1))
                                ' The delay control is only set for the offset models, and every
                                ' model that reaches this fourth reading is one of them.
                                If (pintID = 10 Or pintID = 11 Or (pintID >= 12 And pintID <= 15) Or pintID = 22 Or pintID = 40 Or pintID = 24 Or pintID = 25 Or pintID = 27 Or pintID = 30 Or pintID = 31 Or pintID = 36 Or pintID = 37 Or pintID = 38 Or pintID = 39 Or pintID = 41 Or pintID = 42) Then
                                    ' The raw baud code picks the minimum: code 0 gives 11 (5 for
                                    ' models 12 to 15), 1 gives 5, 2 gives 2, 3 gives 1, 4 gives
                                    ' 0. Minimum is set before Value so a delay below the old
                                    ' minimum is accepted; a value outside the new range raises an
                                    ' error.
                                    Select Case intIndiceTmp - 3
                                        Case 0
                                            If pintID >= 12 And pintID <= 15 Then
                                                nUDDelayRespostaP1.Minimum = 5
                                                nUDDelayRespostaP1.Value = intValorLido
                                            Else
                                                nUDDelayRespostaP1.Minimum = 11
                                                nUDDelayRespostaP1.Value = intValorLido
                                            End If
                                        Case 1
                                            nUDDelayRespostaP1.Minimum = 5
                                            nUDDelayRespostaP1.Value = intValorLido
                                        Case 2
                                            nUDDelayRespostaP1.Minimum = 2
                                            nUDDelayRespostaP1.Value = intValorLido
                                        Case 3
                                            nUDDelayRespostaP1.Minimum = 1
                                            nUDDelayRespostaP1.Value = intValorLido
                                        Case 4
                                            nUDDelayRespostaP1.Minimum = 0
                                            nUDDelayRespostaP1.Value = intValorLido
                                        Case Else
                                            ' A baud code above 4 shows the generic message and
                                            ' returns False.
                                            GoTo express_err
                                    End Select
                                End If
                                ' Shows the control's value, which is the delay just read when the
                                ' step above ran.
                                txtDR1Atual.Text = nUDDelayRespostaP1.Value
                            End If
                            ' Leaving the attempt loop skips the error block below and moves on to
                            ' the next register.
                            Exit For
                        End If
                    Else
                        ' A CRC mismatch ends the read with a message.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        lblInformacao1.Text = GetStrings(203 + gintLanguage)
                        Application.UseWaitCursor = False
                        Exit Function
                    End If
                Else
                    ' Unlike the CRC branch this one does not exit, so the intI check below also
                    ' shows the generic message before returning.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                End If
                ' intI is always 1 here, so any reply that was not decoded ends the function at
                ' this point.
                If intI > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                    Exit Function
                End If
            Next
        Next
        'mostra atualização de informação de troca acontecida
        lblInformacao1.Text = GetStrings(204 + gintLanguage)
        ' Reached only after every reading for the model was decoded, or when the model has none.
        Application.UseWaitCursor = False
        Return True

' Shared error exit; the function returns its default value, False.
express_err:
        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
        Application.UseWaitCursor = False
        Exit Function

    End Function

End Class
