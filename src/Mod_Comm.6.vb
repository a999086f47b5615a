' Reads holding registers from the current Modbus device in blocks and writes each register's
' value into the rows of the equipment's strNomeEqui_Modbus table in the DAO database gdbTrab; it
' also splits the firmware version string and reads the stored status-alarm values. Both update
' functions take the table name from Sub_GetIDandNomeEqui, count the table's rows to size the
' read, and build one function-3 request per block. Each request goes through
' MCO_FunboolEnvRecDado with retries, and its reply is checked with MCO_Sub_GeraCRC_TCP_Com and
' MCO_funbool_ComparaCRC. Successive register pairs are then written to rows in ascending Offset
' order. The WMB101 variant first reads two registers at the PDCI offset to get decimal-point
' counts used to scale values, while the WMP511 variant stores raw whole numbers. With Option
' Compare Text, the mnemonic comparisons made in VB code ignore case.
Option Compare Text

Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module Mod_Comm

    '----------------------------------------------------
    '----------------------------------------------------
    '----------------------------------------------------
    'WMS194
    '----------------------------------------------------
    '----------------------------------------------------
    '20161007
    '##############################################################################################
    '----------------------------------------------------
    '----------------------------------------------------

    Function Funbln_UpdateTabelaModbusCmd03_WMB101(ByRef pintTipoErro As Integer) As Boolean
        '-------------------------------------------------------------------------------
        'Função p/ atualizar dados da tabela local ref ao comando 03
        'criado em 30/09/2011
        'alterado em 20/03/2012
        'para atualizar o banco de dados apenas com as variáveis monitoradas
        'atualizado em 20/09/2013 inclusão de nova variável Mnemônico = "PDCO"
        '-------------------------------------------------------------------------------
        Dim intI As Integer
        Dim intQtdRegistros As Integer
        Dim intX As Integer
        Dim intResto As Integer
        Dim intDiv As Integer
        Dim intCycle As Integer
        Dim intSecao As Integer
        Dim intOsfsetIni As Integer
        Dim intOsfsetFim As Integer
        Dim intVlrByte As Integer
        Dim intInc As Integer
        Dim intOffset As Integer
        Dim intVlrInt As Integer
        ' Single, so that the decimal-point scaling below can hold fractions; the WMP511 variant
        ' declares this as Integer.
        Dim vlrSinal As Single

        Dim strRx As String
        Dim strOL As String
        Dim strSQL As String
        strRx = CStr(0)
        strOL = CStr(0)
        strSQL = CStr(0)
        Dim lngVlr As String
        lngVlr = CStr(0)

        Dim rst As DAO.Recordset
        Dim lintTipoVariavel As Integer
        Dim strTabela As String
        Dim lngValor As Short
        Dim lngMnemonico As String
        Dim intOffsetInf As Integer
        Dim intNumRetransmite As Integer
        Dim intStatus As Integer
        Dim intPortaCom As Integer

        Dim intID As Integer
        Dim strNomeEqui As String

        Dim intK As Integer
        Dim intDecimal1 As Integer
        Dim intDecimal2 As Integer
        Dim intPonto As Integer
        Dim lngOffset As Integer
        Dim intContaBytes As Integer
        Dim intOffsetFinal As Integer
        Dim intTextoOffset As Integer
        Dim dblTimeIni As Double
        Dim strRxCmd03 As String
        '=================================================================================================================
        Try

            ' The result stays False unless every block is read and written. A transport failure,
            ' bad CRC, error reply or exhausted retry sets pintTipoErro to 1 and returns False,
            ' while success leaves pintTipoErro as the caller set it. The timer starts before the
            ' decimal-point read, so gdblTimeCycle includes that extra exchange.
            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

            '20160720
            dblTimeIni = DateAndTime.Timer
            strRxCmd03 = ""
            ' Both counts stay 0 if the decimal-point read fails or returns fewer bytes, and a
            ' count of 0 leaves values unscaled.
            intDecimal1 = 0
            intDecimal2 = 0

            '=======================================================================================================================================================================
            'Leitura do Offset da última variável de cada equipamento para controlar

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico =  'PDCI'  ; "
            ' The PDCI row's Offset is the start register for the decimal-point read; without such
            ' a row intOffset stays 0.
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rst.EOF Then
                intOffset = rst.Fields("Offset").Value
            End If
            rst.Close()

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico =  'PDCO'  ; "
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rst.EOF Then
                intX = rst.Fields("Offset").Value
            End If
            rst.Close()

            ' Reads two registers starting at the PDCI offset. Byte 3 of the reply is the data
            ' byte count, the first three bytes (address, function, count) are cut off and the
            ' last two CRC bytes dropped.
            If (FunBlnSendGenericCmd03(intOffset, 2, strRxCmd03)) Then
                intInc = Asc(Mid$(strRxCmd03, 3, 1))
                strRxCmd03 = Mid$(strRxCmd03, 4)
                strRxCmd03 = Left$(strRxCmd03, Len(strRxCmd03) - 2)
                intVlrByte = 0
                ' intK is also bumped inside the body, so it steps over byte pairs. The first pair
                ' gives intDecimal1 and every later pair overwrites intDecimal2, so with four data
                ' bytes intDecimal2 comes from bytes 3 and 4.
                For intK = 1 To intInc
                    If intK = 1 Then
                        ' Big-endian register: first byte times gcstOLWUC401_Meter plus the second
                        ' byte.
                        intDecimal1 = Asc(Mid$(strRxCmd03, intK, 1)) * gcstOLWUC401_Meter + Asc(Mid$(strRxCmd03, intK + 1, 1))
                        intVlrByte = intVlrByte + 1
                    Else
                        intDecimal2 = Asc(Mid$(strRxCmd03, intK, 1)) * gcstOLWUC401_Meter + Asc(Mid$(strRxCmd03, intK + 1, 1))
                    End If
                    intK = intK + 1
                Next
            End If

            strSQL = "SELECT * FROM " & strNomeEqui & "_Modbus ; "
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rst.EOF Then
                rst.MoveFirst()
                ' MoveLast is needed before RecordCount because a DAO dynaset counts only rows
                ' visited so far; an empty table skips this and leaves intQtdRegistros at 0.
                rst.MoveLast()
                intQtdRegistros = rst.RecordCount 'Baixa 100 registros
            End If
            rst.Close()
            strOL = vbNullString ' Zera String
            ' The block size is gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13, called B here.
            ' 2B+5 rows give intCycle 3 and intResto 5, and exactly 2B rows give intCycle 3 and
            ' intResto 0 before the adjustment below.
            intCycle = (intQtdRegistros \ gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) + 1 'Quantidade de Ciclos de 100 registros
            intResto = intQtdRegistros Mod gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 'Resto da Divião dos registros por 100
            ' This turns an exact multiple into full blocks ending with a block of B, with no
            ' trailing empty one (2B rows become 2 cycles, intResto B). Zero rows keep one cycle
            ' with intResto 0, so a zero-length request is still sent.
            If (intResto = 0) And (intCycle <> 1) Then
                intCycle = intCycle - 1
                intResto = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
            End If

            For intI = 1 To intCycle

                ' Every cycle but the last asks for a full block, and the last asks for intResto
                ' registers. The start register (intI - 1) * B is split by \ and Mod
                ' gcstOLWUC401_Meter into the high and low address bytes.
                If intI <= intCycle - 1 Then
                    intSecao = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                    intDiv = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                    intOsfsetIni = 0
                    intOsfsetFim = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                    ' Request layout: device address gbytID, function 3, start address high and
                    ' low, then register count high (always 0 here) and low. No CRC is appended
                    ' here.
                    strOL = Chr(gbytID) & ChrW(3) & Chr(intSecao) & Chr(intDiv) & Chr(intOsfsetIni) & Chr(intOsfsetFim) 'Forma o pacote baixando 100 registros por vez
                Else
                    If (intCycle = 1) And (intResto <> 0) Then
                        intSecao = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                        intDiv = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                    Else
                        intSecao = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                        intDiv = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                    End If

                    intOsfsetIni = 0
                    intOsfsetFim = intResto
                    strOL = Chr(gbytID) & ChrW(3) & Chr(intSecao) & Chr(intDiv) & Chr(intOsfsetIni) & Chr(intOsfsetFim) 'Forma o pacote baixando o resto da divisão 

                End If

                intNumRetransmite = 0
                intStatus = 0
                intPortaCom = 0
                lngValor = 0
                vlrSinal = 0
                ' intOffsetInf rebuilds the register count from its two bytes. The expected reply
                ' length is 5 bytes (address, function, byte count, two CRC bytes) plus 2 per
                ' register, so a block of 10 registers expects 25 bytes.
                intOffsetInf = intOsfsetIni * gcstOLWUC401_Meter + intOsfsetFim
                lngValor = intOffsetInf * 2 + 5
                ' At most two attempts, with the attempt number passed to MCO_FunboolEnvRecDado. A
                ' reply of two bytes or fewer, or one whose second byte is neither the error code
                ' nor 3, falls through to the intK > 1 check and is retried once. A transport
                ' failure or CRC mismatch ends the function at once.
                For intK = 1 To 2

                    If Not MCO_FunboolEnvRecDado(intK, strOL, strRx, lngValor, False, gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Then
                        pintTipoErro = 1                                                            '---- Retorno para rotina que chamou
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Exit Function
                    End If

                    ' The CRC routine runs on the raw reply before the length check and the
                    ' comparison that follows.
                    Call MCO_Sub_GeraCRC_TCP_Com(strRx)
                    If Len(strRx) > 2 Then
                        ' Byte 2 is the function byte echoed by the device. A value equal to
                        ' gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 is the error reply and
                        ' aborts, and only 3 is parsed as data.
                        If MCO_funbool_ComparaCRC(strRx) Then
                            'erro na consulta do offset (23 - ler offset acima do permitido; 24 - ler comando maior que o permitido)
                            If Not (Asc(Mid(strRx, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12) And Asc(Mid(strRx, 2, 1)) = &H3 Then
                                ' The block's first register is also the table Offset of the first
                                ' row it fills. Half the byte count gives the last offset, so
                                ' start 0 with 20 data bytes covers offsets 0 to 9.
                                lngOffset = (intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 + 0 ' Pega Offset inicial
                                intContaBytes = Asc(Mid$(strRx, 3, 1))
                                strRx = Mid$(strRx, 4, intContaBytes)
                                intOffsetFinal = CInt((lngOffset + (intContaBytes / 2)) - 1)
                                ' Rows are paired with registers by position in ascending Offset
                                ' order, not by their Offset value. Each row gets the register at
                                ' its own Offset only when the table's offsets in this range are
                                ' contiguous.
                                strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Offset >= " & lngOffset & " AND Offset <= " & intOffsetFinal & " ORDER BY Offset ASC ;"
                                rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
                                If Not rst.EOF Then
                                    intInc = 1
                                    Do While Not rst.EOF                                        '------ Controle de teste
                                        rst.Edit()
                                        ' The length test looks at the whole payload, not at the
                                        ' bytes left. When it fails, vlrSinal keeps the previous
                                        ' row's value, or 0 for the first row of a block.
                                        If Len(strRx) >= 2 Then
                                            intVlrInt = Asc(Mid$(strRx, intInc, 1)) * gcstOLWUC401_Meter + Asc(Mid$(strRx, intInc + 1, 1))
                                            '-------------------------------------------------------------------------------------------------------------------------------------------------
                                            '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
                                            'WMS194
                                            '-------------------------------------------------------------------------------------------------------------------------------------------------
                                            'Tratamento para qdo receber do equipamento uma informação NEGATIVA
                                            '...................................................................................................................................
                                            If (intVlrInt And gcstOLMonitAllWTC211) Then
                                                ' Any bit of gcstOLMonitAllWTC211 set marks a
                                                ' negative reading, stored as minus
                                                ' (gcstOLMonitAllWMT305 - intVlrInt); otherwise the
                                                ' raw value is kept.
                                                vlrSinal = -1 * (gcstOLMonitAllWMT305 - intVlrInt)
                                            Else
                                                vlrSinal = intVlrInt
                                            End If
                                            '-------------------------------------------------------------------------------------------------------------------------------------------------
                                        End If
                                        intPonto = 0
                                        ' IHCO, ILCO and OUT take their decimal count from the
                                        ' second PDCI register, and every other flagged row takes
                                        ' it from the first. Rows without TemPontoDecimal are
                                        ' stored unscaled.
                                        If (rst.Fields("TemPontoDecimal").Value = True) Then
                                            'Calcula Decimais
                                            'Ponto de conf  é o -1.
                                            If (rst.Fields("Mnemonico").Value = "IHCO") Or (rst.Fields("Mnemonico").Value = "ILCO") Or (rst.Fields("Mnemonico").Value = "OUT") Then
                                                intPonto = intDecimal2
                                            Else
                                                intPonto = intDecimal1
                                            End If
                                            ' A count of 1 to 3 divides by 10, 100 or 1000, so raw
                                            ' 1234 with count 2 becomes 12.34. A count of 0 or any
                                            ' other value leaves the reading as received.
                                            Select Case intPonto
                                                Case 0
                                                Case 1
                                                    vlrSinal = vlrSinal / 10
                                                Case 2
                                                    vlrSinal = vlrSinal / 100
                                                Case 3
                                                    vlrSinal = vlrSinal / 1000
                                            End Select
                                        End If
                                        ' Valor is rounded to three places, and Timestamp receives
                                        ' the current time as a d/M/yy HH:mm:ss string.
                                        rst.Fields("Valor").Value = Math.Round(vlrSinal, 3)              '---- Faz replace do arquivo modbus
                                        rst.Fields("Timestamp").Value = VB6.Format(Now, "d/M/yy HH:mm:ss")

                                        ' TAMB is divided again by gcstAsyncOLSendSPLocal_WMP511
                                        ' after rounding, so its stored value is not limited to
                                        ' three decimals.
                                        If (rst.Fields("Mnemonico").Value = "TAMB") Then
                                            rst.Fields("Valor").Value = rst.Fields("Valor").Value / gcstAsyncOLSendSPLocal_WMP511
                                        End If
                                        ' Two bytes per row, matching one register per row. A row
                                        ' past the received data makes Asc see an empty string,
                                        ' which throws and ends in the Catch with error type 1.
                                        intInc = intInc + 2
                                        intTextoOffset = rst.Fields("offset").Value
                                        ' Update(1, False) commits the edited row as a regular
                                        ' update without forcing over conflicting changes.
                                        rst.Update(1, False)                                        '---- Update do arquivo
                                        rst.MoveNext()

                                    Loop
                                End If
                                rst.Close()

                                ' This leaves only the retry loop, so a good reply moves straight
                                ' on to the next block.
                                Exit For

                            ElseIf Asc(Mid(strRx, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then

                                ' The device answered with the error function byte, so retrying is
                                ' not attempted.
                                pintTipoErro = 1                                                                ' Retorno para rotina que chamou
                                System.Windows.Forms.Application.UseWaitCursor = False
                                Exit Function
                            End If
                        Else
                            ' CRC mismatch aborts without using the remaining attempt.
                            pintTipoErro = 1                                                                    ' Retorno para rotina que chamou
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Function
                        End If
                    End If

                    ' Reached only after an attempt that neither succeeded nor aborted; after the
                    ' second such attempt the function gives up.
                    If intK > 1 Then

                        pintTipoErro = 1                                                                    '---- Retorno para rotina que chamou
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Exit Function

                    End If

                Next

            Next
            '----------- Pequeno controle para verificar estado da flag.
            Funbln_UpdateTabelaModbusCmd03_WMB101 = True

            'tempo de processamento
            gdblTimeCycle = DateAndTime.Timer - dblTimeIni


            ' Success path: the result is True and gdblTimeCycle holds the elapsed seconds
            ' measured with DateAndTime.Timer.
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Function

        Catch
            ' Any exception from DAO, the send routines or Asc lands here. The result keeps its
            ' default False.
            pintTipoErro = 1                                                                        ' Retorno para rotina que chamou
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try

    End Function

    ''' <summary>
    ''' Splits gtypCmdLook.strFirmwareVersion on dots and converts the first three parts, so
    ''' "2.5.13" gives 2, 5 and 13. Parts past the third are ignored, and a missing part leaves its
    ''' argument unchanged. A part CInt cannot convert raises an exception to the caller, since
    ''' there is no handler here.
    ''' </summary>
    Sub MDC_SubGetFirmwareMajorMinorRevision(ByRef pintMajor As Integer, ByRef pintMinor As Integer, ByRef pintRevision As Integer)

        Dim strVetor() As String
        Dim intI As Integer

        '...................................................................................................
        'pegar a versão de firmware
        '...................................................................................................
        strVetor = (gtypCmdLook.strFirmwareVersion).Split("."c)
        ' The loop index picks the target argument, so the order of the parts in the string
        ' decides major, minor and revision.
        For intI = 0 To strVetor.Length - 1

            Select Case intI
                Case 0
                    pintMajor = CInt(strVetor(intI))
                Case 1
                    pintMinor = CInt(strVetor(intI))
                Case 2
                    pintRevision = CInt(strVetor(intI))
                Case Else

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Runs the same block-read cycle as the WMB101 update but stores each register as a signed
    ''' whole number, with no decimal-point read, scaling or rounding. It allows gbytNumRetrans + 1
    ''' attempts per block and parses any reply whose second byte is not the error code. It returns
    ''' True only after every block is written, and on failure sets pintTipoErro to 1 and returns
    ''' False.
    ''' </summary>
    Function FunBln_UpdateModbusTableWMP511(ByRef pintTipoErro As Integer) As Boolean
        'Função p/ atualizar dados da tabela local
        '........................................................................................
        '20160720
        'Ajustes para atualizar tabela
        '........................................................................................
        Dim intI As Integer
        Dim intQtdRegistros As Integer
        Dim intX As Integer
        Dim intResto As Integer
        Dim intDiv As Integer
        Dim intCycle As Integer
        Dim intSecao As Integer
        Dim intOsfsetIni As Integer
        Dim intOsfsetFim As Integer
        Dim intVlrByte As Integer
        Dim intInc As Integer
        Dim intOffset As Integer
        Dim intVlrInt As Integer
        Dim vlrSinal As Integer

        Dim strRx As String
        Dim strOL As String
        Dim strSQL As String
        strRx = CStr(0)
        strOL = CStr(0)
        strSQL = CStr(0)
        Dim lngVlr As String
        lngVlr = CStr(0)

        Dim rst As DAO.Recordset
        Dim lintTipoVariavel As Integer
        Dim strTabela As String
        Dim lngValor As Short
        Dim lngMnemonico As String
        Dim intOffsetInf As Integer
        Dim intNumRetransmite As Integer
        Dim intStatus As Integer
        Dim intPortaCom As Integer

        Dim intID As Integer
        Dim strNomeEqui As String

        Dim intK As Integer
        Dim lngOffset As Integer
        Dim intContaBytes As Integer
        Dim intOffsetFinal As Integer
        Dim intTextoOffset As Integer
        Dim dblTimeIni As Double
        '=================================================================================================================
        Try

            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

            ' Equipment ID 4 counts only rows with Mostrar = -1 (Access True) unless gblnSenhaOk
            ' is set, and IDs 10 to 15 count every row.
            Select Case (intID)
                Case 4
                    If gblnSenhaOk = False Then
                        '//////////////////////////////////////////////////////////////////////////////////////////////////////////
                        strSQL = "SELECT * FROM " & strNomeEqui & "_Modbus Where Mostrar = -1; "
                    Else
                        '//////////////////////////////////////////////////////////////////////////////////////////////////////////
                        strSQL = "SELECT * FROM " & strNomeEqui & "_Modbus ; "
                    End If

                Case 5, 6, 7, 8, 9

                    'WMT305
                Case 10
                    strSQL = "SELECT * FROM " & strNomeEqui & "_Modbus ; "

                    'WMC802
                Case 11
                    strSQL = "SELECT * FROM " & strNomeEqui & "_Modbus ; "

                Case 12, 13, 14, 15
                    strSQL = "SELECT * FROM " & strNomeEqui & "_Modbus ; "

            End Select

            ' The count decides how many registers are read from offset 0 upward. With the Mostrar
            ' filter, the read covers as many offsets as there are visible rows, not those rows'
            ' particular offsets.
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rst.EOF Then
                rst.MoveLast()
                intQtdRegistros = rst.RecordCount 'Baixa 100 registros
                rst.MoveFirst()
            End If
            rst.Close()
            strOL = vbNullString ' Zera String
            ' Same block split as the WMB101 update: full blocks of
            ' gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 registers, then a last block of
            ' intResto, with an exact multiple ending on a full block.
            intCycle = (intQtdRegistros \ gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) + 1 'Quantidade de Ciclos de 100 registros
            intResto = intQtdRegistros Mod gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 'Resto da Divião dos registros por 100
            If (intResto = 0) And (intCycle <> 1) Then
                intCycle = intCycle - 1
                intResto = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
            End If

            '20160720
            dblTimeIni = DateAndTime.Timer

            ' Timing started after the row count, so gdblTimeCycle covers only the block
            ' exchanges.
            For intI = 1 To intCycle

                If intI <= intCycle - 1 Then
                    intSecao = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                    intDiv = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                    intOsfsetIni = 0
                    intOsfsetFim = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                    ' Same request layout: address, function 3, start high and low, count high 0
                    ' and count low.
                    strOL = Chr(gbytID) & ChrW(3) & Chr(intSecao) & Chr(intDiv) & Chr(intOsfsetIni) & Chr(intOsfsetFim) 'Forma o pacote baixando 100 registros por vez
                Else
                    If (intCycle = 1) And (intResto <> 0) Then
                        intSecao = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                        intDiv = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                    Else
                        intSecao = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                        intDiv = ((intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                    End If

                    intOsfsetIni = 0
                    intOsfsetFim = intResto
                    strOL = Chr(gbytID) & ChrW(3) & Chr(intSecao) & Chr(intDiv) & Chr(intOsfsetIni) & Chr(intOsfsetFim) 'Forma o pacote baixando o resto da divisão 

                End If

                intNumRetransmite = 0
                intStatus = 0
                intPortaCom = 0
                lngValor = 0
                vlrSinal = 0

                intOffsetInf = intOsfsetIni * gcstOLWUC401_Meter + intOsfsetFim
                ' Expected reply length is 5 plus 2 per register, for example 25 bytes for 10
                ' registers.
                lngValor = intOffsetInf * 2 + 5
                strRx = "" ' Zera String
                ' With gbytNumRetrans at 2 there are three attempts. A short reply is retried
                ' until intK exceeds gbytNumRetrans, while a transport failure, CRC mismatch or
                ' error reply aborts at once.
                For intK = 1 To gbytNumRetrans + 1
                    If Not MCO_FunboolEnvRecDado(intK, strOL, strRx, lngValor, False, 0) Then
                        pintTipoErro = 1                                                            ' Retorno para rotina que chamou
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Exit Function
                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strRx)
                    If Len(strRx) > 2 Then
                        ' Unlike the WMB101 update, any function byte other than the error code is
                        ' parsed as data, not only 3.
                        If MCO_funbool_ComparaCRC(strRx) Then
                            'erro na consulta do offset (23 - ler offset acima do permitido; 24 - ler comando maior que o permitido)
                            If Asc(Mid(strRx, 2, 1)) <> gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then

                                ' The block's first register equals the first row's Offset, and
                                ' half the byte count sets the last Offset in the query.
                                lngOffset = (intI - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 + 0 ' Pega Offset inicial
                                intContaBytes = Asc(Mid$(strRx, 3, 1))
                                strRx = Mid$(strRx, 4, intContaBytes)
                                intOffsetFinal = CInt((lngOffset + (intContaBytes / 2)) - 1)

                                strSQL = "SELECT * FROM " & strNomeEqui & "_Modbus WHERE Offset >= " & lngOffset & " AND Offset <= " & intOffsetFinal & " ORDER BY Offset ASC ;"
                                rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
                                If Not rst.EOF Then
                                    intInc = 1
                                    Do While Not rst.EOF

                                        rst.Edit()

                                        If Len(strRx) >= 2 Then
                                            ' vlrSinal is Integer here, so the sign conversion
                                            ' below stores whole numbers only.
                                            intVlrInt = Asc(Mid$(strRx, intInc, 1)) * gcstOLWUC401_Meter + Asc(Mid$(strRx, intInc + 1, 1))
                                            '-------------------------------------------------------------------------------------------------------------------------------------------------
                                            'WMS194
                                            '-------------------------------------------------------------------------------------------------------------------------------------------------
                                            'Tratamento para qdo receber do equipamento uma informação NEGATIVA
                                            '...................................................................................................................................
                                            If (intVlrInt And gcstOLMonitAllWTC211) Then
                                                ' Any bit of gcstOLMonitAllWTC211 set means
                                                ' negative: minus (gcstOLMonitAllWMT305 -
                                                ' intVlrInt).
                                                vlrSinal = -1 * (gcstOLMonitAllWMT305 - intVlrInt)
                                            Else
                                                vlrSinal = intVlrInt
                                            End If
                                            '-------------------------------------------------------------------------------------------------------------------------------------------------
                                        End If

                                        ' Stored unscaled. If the payload is shorter than two
                                        ' bytes, the row gets the previous row's value, or 0 for
                                        ' the first row of a block.
                                        rst.Fields("Valor").Value = vlrSinal                            ' Faz replace do arquivo modbus

                                        ' Advances one register per row, so rows are matched to
                                        ' registers by position in Offset order.
                                        intInc = intInc + 2
                                        intTextoOffset = rst.Fields("offset").Value
                                        rst.Fields("Timestamp").Value = VB6.Format(Now, "d/M/yy HH:mm:ss")
                                        ' Regular DAO update of the edited row, not forced over
                                        ' conflicting changes.
                                        rst.Update(1, False)                                            ' Update do arquivo
                                        rst.MoveNext()

                                    Loop
                                End If
                                rst.Close()

                                ' Leaves only the retry loop; the outer loop continues with the
                                ' next block.
                                Exit For
                            ElseIf Asc(Mid(strRx, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then
                                pintTipoErro = 1                                                                ' Retorno para rotina que chamou
                                System.Windows.Forms.Application.UseWaitCursor = False
                                Exit Function
                            End If
                        Else
                            pintTipoErro = 1                                                                    ' Retorno para rotina que chamou
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Function
                        End If
                    End If

                    ' Reached after an attempt that neither succeeded nor aborted; once intK
                    ' passes gbytNumRetrans the function gives up with error type 1.
                    If intK > gbytNumRetrans Then
                        pintTipoErro = 1                                                                    ' Retorno para rotina que chamou
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Exit Function
                    End If

                Next

            Next

            ' Success leaves pintTipoErro as the caller set it.
            FunBln_UpdateModbusTableWMP511 = True
            System.Windows.Forms.Application.UseWaitCursor = False

            '20160720
            gdblTimeCycle = DateAndTime.Timer - dblTimeIni

        Catch
            ' Any exception, including a failed OpenRecordset or Asc on an empty string, returns
            ' False with error type 1.
            pintTipoErro = 1                                                                            ' Retorno para rotina que chamou
            FunBln_UpdateModbusTableWMP511 = False
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try

    End Function

    ''' <summary>
    ''' Copies the Valor of the STA, STR and STS rows into the three ByRef arguments. It returns
    ''' False when none of the rows exists or on any exception, and True when at least one was
    ''' found. An argument whose row is missing keeps its incoming value.
    ''' </summary>
    Function funbln_GetStatusAlarm(ByRef pintVlrSTA As Integer,
                                  ByRef pintVlrSTR As Integer,
                                  ByRef pintVlrSTS As Integer) As Boolean


        Try

            Dim strSQL As String
            Dim rst As DAO.Recordset

            Dim intID As Integer
            Dim strNomeEqui As String

            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = 'STA' or Mnemonico = 'STR' or Mnemonico = 'STS' ; "
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rst.EOF Then
                Do While Not rst.EOF
                    ' Under Option Compare Text this match ignores case. If a mnemonic appears
                    ' twice, the last row read wins.
                    Select Case rst.Fields("Mnemonico").Value
                        Case "STA"
                            pintVlrSTA = rst.Fields("Valor").Value
                        Case "STR"
                            pintVlrSTR = rst.Fields("Valor").Value
                        Case "STS"
                            pintVlrSTS = rst.Fields("Valor").Value
                    End Select
                    rst.MoveNext()
                Loop
            Else
                ' No matching row: the recordset is closed and no argument is changed.
                rst.Close()
                funbln_GetStatusAlarm = False
                Exit Function
            End If
            rst.Close()
            ' True even if only one or two of the three mnemonics were present.
            funbln_GetStatusAlarm = True

            Exit Function

        Catch ex As Exception

            ' Also taken when a Valor cannot convert to Integer, in which case arguments already
            ' assigned keep their new values.
            funbln_GetStatusAlarm = False
            Exit Function

        End Try

    End Function


End Module
