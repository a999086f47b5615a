' Polls a Modbus device with function 3 and writes the register values into that device's
' "<name>_Modbus" table in gdbTrab. Funbln_UpdateTabelaModbusCmd03 opens the serial, modem or
' Ethernet link and first reads the model's decimal-place registers into intRecebido. It then
' counts the table rows to poll and requests them in packets of at most
' gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 registers, matching each validated reply to rows
' by Offset. Funbln_UpdateTabelaModbusCmd1B only delegates to it. Option Compare Text makes the
' mnemonic string comparisons below case-insensitive.
Option Compare Text

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module Mod_Comm


    ''' <summary>
    ''' Returns True only after every packet has been read and stored. Any failure returns False
    ''' with pintTipoErro set to 1. The failures are the port check, port number, send or receive,
    ''' repeated bad replies and runtime errors. The device ID comes from gbytID, and retries come
    ''' from gbytNumRetrans.
    ''' </summary>
    Public Function Funbln_UpdateTabelaModbusCmd03(ByRef pintTipoErro As Integer) As Boolean

        ' False is set first, so every early Exit Function and the error handler report failure
        ' without assigning the result again.
        Funbln_UpdateTabelaModbusCmd03 = False

        Dim blnretErro As Boolean
        Dim i As Integer
        Dim strmsg As String = CStr(0)
        Dim strresp As String = CStr(0)
        Dim intIndice As Integer
        Dim strsql As String = CStr(0)
        Dim TabMod As DAO.Recordset
        Dim intQtdRegs As Integer
        Dim intQtdPacotes As Integer
        Dim intQtdUltimoPacote As Integer
        Dim intCont1 As Integer
        Dim intCont2 As Integer
        Dim intPosIni As Integer
        Dim intOffSet01 As Integer
        Dim bytQtdBytes01 As Integer
        Dim intOffSet02 As Integer
        Dim bytQtdBytes02 As Integer
        Dim intend As Integer

        Dim NumEqui As Integer
        Dim NomeEqui As String = ""

        Dim intValor As Integer

        Dim bytTentativas As Integer
        Dim intPosicaoTamanho As Integer

        Dim intNew_Time As Integer


        On Error GoTo Erro_Rotina

        ' The parity setting chooses the frame string passed to MCO_AjustaPorta: even, odd, or
        ' none for any other value, each with 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnretErro = False
        ' If the port check fails, the function returns before any link setup. It also clears the
        ' wait cursor and the polling flag.
        Call MCO_SubChecaPortaCom(blnretErro, Nothing)
        If blnretErro Then
            pintTipoErro = 1 ' acabou o time out
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        ' Values below 2 get a serial port setup, and 2 gets an Ethernet connection. Any other
        ' value goes straight on with no link preparation.
        If gbytTipoConexao < 2 Then 'Serial ou Modem
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then
                pintTipoErro = 1
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then 'Ethernet
            sub_ConnectEneth()
        End If

        Call Sub_GetIDandNomeEqui(NumEqui, NomeEqui)

        ' bytTentativas is used as the number of decimal-place registers requested below and as
        ' the upper bound of intRecebido. A model not listed here leaves it at 0.
        Select Case NumEqui
            Case 1, 6
                bytTentativas = gcstAsyncOLSendSPLocal_WMP511
            Case 2, 26
                bytTentativas = 16
            Case 5
                bytTentativas = 16
            Case 10 To 15
                bytTentativas = 1
            Case 19, 34
                bytTentativas = 1
            Case 22, 40
                bytTentativas = 1
            Case 24, 25
                bytTentativas = 1
            Case 27
                bytTentativas = 1
            Case 30
                bytTentativas = 1
            Case 31
                bytTentativas = 5
            Case 36 To 39, 41, 42
                bytTentativas = 1
        End Select

        ' Compensar o tempo de leitura para compor o próximo pedido antes de ter timeout
        Dim ciclo_inicio As Double
        ' Start of the timed cycle. The elapsed seconds are stored in gdblTimeCycle only on the
        ' success path.
        ciclo_inicio = DateAndTime.Timer


        '''Carrega tabela com os offsets do menu de config
        Dim intRecebido(bytTentativas) As Integer
        Dim st_Retorno As String
        st_Retorno = String.Empty

        ' Picks the mnemonic whose Offset is the first decimal-place register for this model, with
        ' 'PD01' as the default. If no row matches, lngoffSetModbus stays 0.
        If NumEqui = 19 Or NumEqui = gcstAsyncOLSendCalibWUI211SpanSAnaTensao Then
            strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico =  'PDMA'  ; "

        ElseIf NumEqui = gcstAsyncOLSendCalibWUI211Span88mV Or NumEqui = gcstAsyncOLSendCmdCalibrarZeroSAna Then
            strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "

        ElseIf NumEqui = gcstAsyncOLSendCalibWUI211ZeroPT100_350mV Then
            strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "

        ElseIf NumEqui = 30 Then
            strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "

        ElseIf NumEqui = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA Then
            strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico =  'PD0'  ; "

        ElseIf NumEqui = gcstAsyncOLSendCalibWUI211Span44mV Or NumEqui = 25 Then
            strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "
        Else
            strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico =  'PD01'  ; "
        End If

        ' A single lookup is needed here. Only the Offset field of the first matching row is used.
        TabMod = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim lngoffSetModbus As Integer
        lngoffSetModbus = 0

        If Not TabMod.EOF Then
            lngoffSetModbus = TabMod.Fields("Offset").Value
        End If
        TabMod.Close()
        '''

        If NumEqui = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA Then

            ' For this model the five registers PD0 to PD4 are read one at a time. Their values
            ' fill intRecebido(1) to intRecebido(5) in order, so PD0 ends up at index 1.
            Dim Indice_PD As Integer
            Indice_PD = 0
            For intIndice = 0 To 4
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico =  'PD" & intIndice & "'"
                TabMod = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' If a PD row is missing, the previous lngoffSetModbus is kept and that register
                ' is read again.
                If Not TabMod.EOF Then
                    lngoffSetModbus = TabMod.Fields("Offset").Value
                End If
                TabMod.Close()


                If FunBlnSendGenericCmd03(lngoffSetModbus, 1, st_Retorno) Then
                    ' The third reply byte is the data byte count. Cutting off the first three
                    ' bytes and the trailing two CRC bytes leaves only the register data.
                    intend = Asc(Mid(st_Retorno, 3, 1))
                    st_Retorno = Mid$(st_Retorno, 4)
                    st_Retorno = Left$(st_Retorno, Len(st_Retorno) - 2)

                    ' Each register is two bytes: the first times gcstOLWUC401_Meter plus the
                    ' second. For example, a byte count of 4 runs the loop with i = 1 and then 3,
                    ' which stores two registers.
                    For i = 1 To intend Step 2
                        Dim intValorRegistro As Integer
                        intValorRegistro = Asc(Mid(st_Retorno, i, 1)) * gcstOLWUC401_Meter + Asc(Mid(st_Retorno, i + 1, 1))

                        Indice_PD = Indice_PD + 1
                        intRecebido(Indice_PD) = intValorRegistro
                    Next
                End If
            Next

        Else
            ' Here all bytTentativas registers are read in one request starting at the looked-up
            ' offset. They are stored from intRecebido(1) upward in reply order.
            If FunBlnSendGenericCmd03(lngoffSetModbus, bytTentativas, st_Retorno) Then

                intend = Asc(Mid(st_Retorno, 3, 1))
                st_Retorno = Mid$(st_Retorno, 4)
                st_Retorno = Left$(st_Retorno, Len(st_Retorno) - 2)

                Dim Indice_Unico As Integer
                Indice_Unico = 0
                For i = 1 To intend Step 2

                    Dim intValorRegistro As Integer
                    intValorRegistro = Asc(Mid(st_Retorno, i, 1)) * gcstOLWUC401_Meter + Asc(Mid(st_Retorno, i + 1, 1))

                    Indice_Unico = Indice_Unico + 1
                    intRecebido(Indice_Unico) = intValorRegistro

                Next i
            End If
        End If

        '''Monta select do modbus dos pontos a serem lidos
        Select Case NumEqui
            Case 1, 5, 6
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] Order by Offset ASC ; "
            Case 2, 26
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] Order by Offset ASC ; "
            Case 4
                strsql = "SELECT * FROM " & NomeEqui & "_Modbus Where Mostrar = -1 Order by Offset ASC; "
            Case 10
                strsql = "SELECT * FROM " & NomeEqui & "_Modbus Order by Offset ASC; "
            Case 11
                strsql = "SELECT * FROM " & NomeEqui & "_Modbus Order by Offset ASC; "
            Case 12 To 15
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] Order by Offset ASC; "
            Case 19, 34
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 22, 40
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 24, 25
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 27
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 30
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 31
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 36 To 39, 41, 42
                strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
        End Select

        TabMod = Mod_General.gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' DAO reports a dynaset's RecordCount only for rows already visited. MoveLast makes the
        ' count cover the whole result.
        If Not TabMod.EOF Then
            TabMod.MoveFirst()
            TabMod.MoveLast()
            intQtdRegs = TabMod.RecordCount
        End If

        ' On an empty result MoveFirst raises a DAO error. Control then jumps to Erro_Rotina,
        ' which returns False with pintTipoErro 1.
        TabMod.MoveFirst()
        strmsg = vbNullString

        '''Calcula qtd de pacotes
        intQtdPacotes = intQtdRegs \ gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 + 1
        intQtdUltimoPacote = intQtdRegs Mod gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13


        ' A zero remainder is moved into a full last packet unless there is only one packet. So an
        ' empty table still gives one request, for 0 registers.
        If intQtdUltimoPacote = 0 And Not intQtdPacotes = 1 Then
            intQtdPacotes = intQtdPacotes - 1
            intQtdUltimoPacote = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
        End If
        '''

        '''Monta o comando a ser enviado
        For intCont1 = 1 To intQtdPacotes
            ' Every packet except the last asks for K registers. Its start address is (packet - 1)
            ' * K, split into two bytes by gcstOLWUC401_Meter. The request is ID, function 3,
            ' start high, start low, count high (always 0 here) and count low.
            If intCont1 <= intQtdPacotes - 1 Then
                intOffSet02 = ((intCont1 - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                intOffSet01 = ((intCont1 - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                bytQtdBytes02 = 0
                bytQtdBytes01 = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                strmsg = Chr(gbytID) & Chr(3) & Chr(intOffSet02) & Chr(intOffSet01) & Chr(bytQtdBytes02) & Chr(bytQtdBytes01)
            Else
                ' Both branches use the same start address as a full packet. Only the register
                ' count changes, to intQtdUltimoPacote.
                If intQtdPacotes = 1 And Not intQtdUltimoPacote = 0 Then
                    intOffSet02 = (intCont1 - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 \ gcstOLWUC401_Meter
                    intOffSet01 = (intCont1 - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 Mod gcstOLWUC401_Meter
                Else
                    intOffSet02 = (intCont1 - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 \ gcstOLWUC401_Meter
                    intOffSet01 = (intCont1 - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 Mod gcstOLWUC401_Meter
                End If
                bytQtdBytes02 = 0
                bytQtdBytes01 = intQtdUltimoPacote

                strmsg = Chr(gbytID) & Chr(3) & Chr(intOffSet02) & Chr(intOffSet01) & Chr(bytQtdBytes02) & Chr(bytQtdBytes01)

            End If
            Dim bytQtdBytes As Short
            bytQtdBytes = 0
            Dim v_str_resp As Single

            v_str_resp = 0

            ' A function-3 reply is the ID, function and byte-count bytes, then two bytes per
            ' register, then two CRC bytes. For 4 registers this gives 4*2+5 = 13 bytes.
            bytQtdBytes = ((bytQtdBytes02 * gcstOLWUC401_Meter) + bytQtdBytes01) * 2 + 5

            ' Allows up to gbytNumRetrans+1 attempts per packet, with the attempt number passed to
            ' MCO_FunboolEnvRecDado. A send or receive failure ends the function at once, without
            ' retrying.
            For i = 1 To gbytNumRetrans + 1
                blnretErro = MCO_FunboolEnvRecDado(i, strmsg, strresp, bytQtdBytes, False, 500)
                If Not blnretErro Then
                    pintTipoErro = 1
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                MCO_Sub_GeraCRC_TCP_Com(strresp)
                ' A reply of two bytes or fewer is ignored, and the loop moves on to the next
                ' attempt.
                If Len(strresp) > 2 Then
                    If MCO_funbool_ComparaCRC(strresp) Then
                        ' Not binds tighter than And here, so the test is: the function byte is
                        ' not gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 and it is 3. Only then
                        ' is the data parsed.
                        If Not Asc(Mid(strresp, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 And Asc(Mid(strresp, 2, 1)) = 3 Then
                            ' The packet's first Offset plus half the byte count minus one gives
                            ' its last Offset. For example, start 0 with 8 data bytes covers
                            ' Offsets 0 to 3.
                            intPosIni = ((intCont1 - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                            intend = Asc(Mid(strresp, 3, 1))
                            strresp = Mid(strresp, 4, intend)
                            intPosicaoTamanho = intPosIni + intend / 2 - 1
                            ' This range query has no Pertence or Mostrar filter, so every row in
                            ' the range is written. Rows are matched to registers in Offset order,
                            ' two bytes per row. This holds only when each Offset in the range has
                            ' exactly one row.
                            strsql = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Offset >= " & intPosIni & " AND Offset <= " & intPosicaoTamanho & " ORDER BY Offset ASC ;"

                            TabMod = Mod_General.gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If Not TabMod.EOF Then
                                intCont2 = 1
                                Do Until TabMod.EOF
                                    ' Each row is opened for editing here and committed by the
                                    ' Update call further down in the same loop pass.
                                    TabMod.Edit()
                                    ' strresp does not shrink as rows advance, so this test is
                                    ' about the whole packet: a single register is two bytes.
                                    If Len(strresp) >= 2 Then
                                        intValor = Asc(Mid(strresp, intCont2, 1)) * gcstOLWUC401_Meter + Asc(Mid(strresp, intCont2 + 1, 1))

                                        ' A raw word with any bit of gcstOLMonitAllWTC211 set is
                                        ' taken as negative and stored as raw minus
                                        ' gcstOLMonitAllWMT305. Some per-model mnemonics keep the
                                        ' raw word instead. Words without such bits are stored as
                                        ' they are.
                                        If (intValor And gcstOLMonitAllWTC211) <> 0 Then

                                            If NumEqui = gcstAsyncOLSendSPLocal_WMP511 Then
                                                If TabMod.Fields("Mnemonico").Value = "TOT_OUT1" Or TabMod.Fields("Mnemonico").Value = "TOT_OUT2" Or _
                                                    TabMod.Fields("Mnemonico").Value = "SPT1_W1" Or TabMod.Fields("Mnemonico").Value = "SPT1_W2" Or _
                                                    TabMod.Fields("Mnemonico").Value = "SPT2_W1" Or TabMod.Fields("Mnemonico").Value = "SPT2_W2" Then
                                                    v_str_resp = intValor
                                                Else
                                                    v_str_resp = -1 * (gcstOLMonitAllWMT305 - intValor)
                                                End If
                                            Else
                                                v_str_resp = -1 * (gcstOLMonitAllWMT305 - intValor)
                                            End If

                                            If NumEqui = 30 Then
                                                If TabMod.Fields("Mnemonico").Value = "SALAR" Then
                                                    v_str_resp = intValor
                                                Else
                                                    v_str_resp = -1 * (gcstOLMonitAllWMT305 - intValor)
                                                End If
                                            End If


                                            ' The first block sets the signed value for any model;
                                            ' the blocks for model 30 and this one change it only for
                                            ' their own raw words.
                                            If NumEqui = gcstAsyncOLSendCmdCalibrarZeroSAna Then
                                                Dim mnemonico_alarme As String
                                                mnemonico_alarme = TabMod.Fields("Mnemonico").Value
                                                If TabMod.Fields("Mnemonico").Value = "ACUML" Or TabMod.Fields("Mnemonico").Value = "ACUMH" Or _
                                                    TabMod.Fields("Mnemonico").Value = "PARCL" Or _
                                                    TabMod.Fields("Mnemonico").Value = "PARCH" Then


                                                    v_str_resp = intValor

                                                Else
                                                    v_str_resp = -1 * (gcstOLMonitAllWMT305 - intValor)
                                                End If
                                            End If

                                        Else
                                            v_str_resp = intValor
                                        End If
                                    End If

                                    ' Decimal scaling applies only to rows flagged
                                    ' TemPontoDecimal. The divisor is the decimal count read into
                                    ' intRecebido before polling.
                                    If TabMod.Fields("TemPontoDecimal").Value = True Then

                                        If NumEqui = 1 Or NumEqui = 5 Or NumEqui = 6 Or NumEqui = 2 _
                                            Or NumEqui = gcstAsyncOLSendCalibWUI211Span5V _
                                            Or NumEqui = gcstAsyncOLSendSPLocal_WMP511 _
                                            Or NumEqui = gcstAsyncOLSendUploadWUI211 _
                                            Or (NumEqui >= gcstAsyncOLSendCmdCalibrarZeroAD And NumEqui <= gcstAsyncOLSendCmdCalibrarSpanAD1) _
                                            Or NumEqui = 19 _
                                            Or NumEqui = gcstAsyncOLSendCalibWUI211SpanSAnaTensao _
                                            Or NumEqui = gcstAsyncOLSendCalibWUI211Span88mV _
                                            Or NumEqui = gcstAsyncOLSendCalibWUI211Span44mV _
                                            Or NumEqui = 25 _
                                            Or NumEqui = gcstAsyncOLSendCalibWUI211ZeroPT100_350mV _
                                            Or NumEqui = 30 _
                                            Or NumEqui = gcstAsyncOLSendWUI211TensaoRefAD _
                                            Or NumEqui = gcstAsyncOLSendCalibWUI211Salvar _
                                            Or NumEqui = gcstAsyncOLSendCmdWUI211ResetRele1 _
                                            Or NumEqui = gcstAsyncOLSendCmdWUI211ResetRele2 _
                                            Or NumEqui = gcstAsyncOLSendCmdCalibrarZeroSAna _
                                            Or NumEqui = gcstAsyncOLSendCmdCalibrarSpanSAna _
                                            Or NumEqui = gcstAsyncOLSendCmdCalibrarLerSerial Then
                                            Dim Indice_Canal As Integer = 0
                                            ' For these models the first decimal-place register
                                            ' sets the scaling for every flagged row. For other
                                            ' models in the outer list, the row's Canal field
                                            ' chooses the register, and it must lie within the
                                            ' bounds of intRecebido.
                                            If (NumEqui >= gcstAsyncOLSendSPLocal_WMP511 And NumEqui <= gcstAsyncOLSendCmdCalibrarSpanAD1) _
                                                Or NumEqui = 19 _
                                                Or NumEqui = gcstAsyncOLSendCalibWUI211SpanSAnaTensao _
                                                Or NumEqui = gcstAsyncOLSendCalibWUI211Span88mV _
                                                Or NumEqui = gcstAsyncOLSendCalibWUI211Span44mV _
                                                Or NumEqui = 25 _
                                                Or NumEqui = gcstAsyncOLSendCalibWUI211ZeroPT100_350mV _
                                                Or NumEqui = 30 _
                                                Or NumEqui = gcstAsyncOLSendWUI211TensaoRefAD _
                                                Or NumEqui = gcstAsyncOLSendCalibWUI211Salvar _
                                                Or NumEqui = gcstAsyncOLSendCmdWUI211ResetRele1 _
                                                Or NumEqui = gcstAsyncOLSendCmdWUI211ResetRele2 _
                                                Or NumEqui = gcstAsyncOLSendCmdCalibrarZeroSAna _
                                                Or NumEqui = gcstAsyncOLSendCmdCalibrarSpanSAna _
                                                Or NumEqui = gcstAsyncOLSendCmdCalibrarLerSerial _
                                                Then
                                                Indice_Canal = 1
                                            Else
                                                If NumEqui = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA Then
                                                    Indice_Canal = 5
                                                Else
                                                    Indice_Canal = TabMod.Fields("Canal").Value
                                                End If
                                            End If
                                            'fator de calibracao na telas de set pnt dependendo do modelo e do fator
                                            Select Case intRecebido(Indice_Canal)

                                                Case 0
                                                    'Nada acontece

                                                Case 1
                                                    v_str_resp = v_str_resp / 10

                                                Case 2
                                                    v_str_resp = v_str_resp / 100

                                                Case 3
                                                    v_str_resp = v_str_resp / 1000

                                            End Select
                                            '''
                                        ElseIf NumEqui = 19 Or NumEqui = gcstAsyncOLSendCalibWUI211SpanSAnaTensao Then
                                            'fator de calibracao
                                            If TabMod.Fields("Mnemonico").Value = "ENGH" Or TabMod.Fields("Mnemonico").Value = "ENGL" Then
                                                Select Case intRecebido(1)
                                                    Case 0
                                                        'Nada acontece

                                                    Case 1
                                                        v_str_resp = v_str_resp / 10

                                                    Case 2
                                                        v_str_resp = v_str_resp / 100

                                                    Case 3
                                                        v_str_resp = v_str_resp / 1000

                                                End Select
                                            End If


                                        ElseIf NumEqui = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA Then

                                            'fator de calibracao na telas de set pnt dependendo do modelo e do fator
                                            Dim Casas_Canal As Integer = 0
                                            ' The row's Offset chooses which of the five PD
                                            ' registers sets its decimal count. For example,
                                            ' Offset 0 uses intRecebido(1), Offset 1 uses
                                            ' intRecebido(2), and so on up to Offset 4, which uses
                                            ' intRecebido(5). An Offset matching none of the
                                            ' groups keeps Casas_Canal at 0, so the value is not
                                            ' scaled.
                                            If (TabMod.Fields("offset").Value >= gcstAsyncOLSendCmdCalibrarZeroAD1 And TabMod.Fields("offset").Value <= gcstAsyncOLSendCalibWUI211Span44mV) _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendWUI211CorrPT100mAC13 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C6 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211SpanPT100_75mV_Linha _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C4 _
                                                Or TabMod.Fields("offset").Value = 0 Then
                                                Casas_Canal = intRecebido(1)

                                            ElseIf (TabMod.Fields("offset").Value >= 25 And TabMod.Fields("offset").Value <= 32) _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendWUI211CorrPT100mAC14 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C7 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211PT100Temp _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C5 _
                                                Or TabMod.Fields("offset").Value = 1 Then
                                                Casas_Canal = intRecebido(2)

                                            ElseIf (TabMod.Fields("offset").Value >= gcstAsyncOLSendCalibWUI211SpanSAnaCorrente And TabMod.Fields("offset").Value <= gcstAsyncOLSendCmdCalibrarZeroSAna) _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendWUI211CorrPT100mAC15 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C8 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCmdModbus03 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C6 _
                                                Or TabMod.Fields("offset").Value = 2 Then
                                                Casas_Canal = intRecebido(3)

                                            ElseIf (TabMod.Fields("offset").Value >= gcstAsyncOLSendCmdCalibrarSpanSAna And TabMod.Fields("offset").Value <= gcstAsyncOLSendWUI211CorrPT100mAC5) _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendWUI211CorrPT100mAC16 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C9 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendcmd11 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C7 _
                                                Or TabMod.Fields("offset").Value = 3 Then
                                                Casas_Canal = intRecebido(4)

                                            ElseIf (TabMod.Fields("offset").Value >= gcstAsyncOLSendWUI211CorrPT100mAC6 And TabMod.Fields("offset").Value <= gcstAsyncOLSendWUI211CorrPT100mAC9) _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendDMFile _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C10 _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendWUI211TrocaSerial _
                                                Or TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C8 _
                                                Or TabMod.Fields("offset").Value = 4 Then
                                                Casas_Canal = intRecebido(5)

                                                If TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C10 Then
                                                    TabMod.Fields("offset").Value = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C10
                                                End If

                                            End If

                                            Select Case Casas_Canal
                                                Case 0
                                                    'Nada acontece

                                                Case 1
                                                    v_str_resp = v_str_resp / 10

                                                Case 2
                                                    v_str_resp = v_str_resp / 100

                                                Case 3
                                                    v_str_resp = v_str_resp / 1000

                                            End Select

                                        End If

                                    End If

                                    ' Math.Round rounds to 3 places with the .NET default midpoint
                                    ' rule, which rounds to the even digit.
                                    TabMod.Fields("Valor").Value = Math.Round(v_str_resp, 3)

                                    ' The timestamp is stored as text in the d/M/yy HH:mm:ss
                                    ' layout, set once per row at write time.
                                    TabMod.Fields("Timestamp").Value = VB6.Format(Date.Now(), "d/M/yy HH:mm:ss")

                                    ' TAMB is divided by gcstAsyncOLSendSPLocal_WMP511 after the
                                    ' 3-place rounding, so its stored value may carry more places.
                                    If TabMod.Fields("Mnemonico").Value = "TAMB" Then
                                        TabMod.Fields("Valor").Value = TabMod.Fields("Valor").Value / gcstAsyncOLSendSPLocal_WMP511
                                    End If

                                    ' Moves to the next register's two bytes for the next row.
                                    intCont2 = intCont2 + 2
                                    intNew_Time = TabMod.Fields("offset").Value

                                    ' Commits the edit begun at the top of this pass before moving
                                    ' to the next row.
                                    TabMod.Update()
                                    TabMod.MoveNext()
                                Loop
                            End If
                            TabMod.Close()
                            ' Leaves only the retry loop for this packet, so the outer loop goes
                            ' on to the next packet.
                            Exit For

                        Else
                            ' A reply whose function byte equals
                            ' gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 ends the whole poll.
                            ' Any other function byte falls through to the next attempt.
                            If Asc(Mid(strresp, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then

                                pintTipoErro = 1 ' acabou o time out
                                Application.UseWaitCursor = False
                                Exit Function
                            End If
                        End If
                    Else
                        ' A CRC mismatch records the error but does not return. The next attempt
                        ' is still made, and the function ends only once the attempts run out.
                        pintTipoErro = 1

                    End If
                End If
                ' Reached only when this attempt did not parse the packet. After the last allowed
                ' attempt the poll ends as a time-out.
                If i > gbytNumRetrans Then
                    pintTipoErro = 1 ' acabou o time out
                    Application.UseWaitCursor = False
                    Exit Function
                End If
            Next i
        Next intCont1

        ' Set only after all packets have been stored.
        Funbln_UpdateTabelaModbusCmd03 = True


        ' Compensar o tempo de leitura para compor o próximo pedido antes de ter timeout
        gdblTimeCycle = DateAndTime.Timer - ciclo_inicio

        Application.UseWaitCursor = False

        Exit Function
Erro_Rotina:
        ' A runtime error anywhere above lands here. The result is still the False set at entry.
        pintTipoErro = 1
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Poll of the device's _Modbus table that tmrOnLineComm_Tick runs on worker 1B (serial link,
    ''' WUC711/712 and WUI211 from firmware 2.4). The table is filled by the same register reads as
    ''' Funbln_UpdateTabelaModbusCmd03, with the same codes in pintTipoErro (1: port or time-out).
    ''' </summary>
    Public Function Funbln_UpdateTabelaModbusCmd1B(ByRef pintTipoErro As Integer) As Boolean
        ' The result, pintTipoErro, the wait cursor and gdblTimeCycle all come only from the
        ' delegated call.
        Funbln_UpdateTabelaModbusCmd1B = Funbln_UpdateTabelaModbusCmd03(pintTipoErro)
    End Function


End Module
