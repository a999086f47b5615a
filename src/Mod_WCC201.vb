' Moves a WCC201 device's register configuration between the device and local Access tables over a
' Modbus-style link, either serial or Ethernet. Upload reads every register listed in the
' equipment's _Modbus table from the device, in blocks of up to 100. It stores the raw 16-bit
' words, then copies them into the matching _Config rows and rescales them by the device's
' decimal-point setting. Download goes the other way: writable _Config rows are turned back into
' raw words, grouped into runs of consecutive offsets, and written one function-16 frame per run,
' followed by a frame carrying the configuration name and date. Every function takes the table
' prefix from Sub_GetIDandNomeEqui, and each device exchange retries only when a reply is too
' short to check.
Option Compare Text

Imports System.Data.OleDb
Imports System.Threading

Module Mod_WCC201

    ''' <summary>
    ''' Copies each _Modbus row's raw Valor into the _Config row with the same Modbus_End, then
    ''' turns it into an engineering value. Returns True unless an exception occurs, and an empty
    ''' _Modbus table also gives True. pintPontoDecimal is the decimal-point count read from the
    ''' device. Only 0 to 3 are handled; any other value leaves rows flagged Tempontodecimal holding
    ''' the copied raw word, unscaled and unrounded.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWCC201(ByVal pintPontoDecimal As Integer) As Boolean

        Dim rst_WCC201_Modbus As DAO.Recordset = Nothing
        Dim rst_WCC201_Config As DAO.Recordset = Nothing
        Try
            Mod_Funbool_UpdateUploadWCC201 = True

            Dim msDado As String = ""
            Dim lngContaNumReg As Integer = 0
            Dim strNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(lngContaNumReg, strNomeEqui)

            ' Type 2 is a DAO dynaset. Rows are visited in the table's own order, and each one
            ' drives a single lookup in _Config.
            rst_WCC201_Modbus = gdbTrab.OpenRecordset(strNomeEqui & "_Modbus", 2)

            If Not (rst_WCC201_Modbus.EOF) Then
                Do While Not rst_WCC201_Modbus.EOF


                    ' Modbus_End is spliced into the SQL unquoted, so a null value breaks the
                    ' query and the function returns False. A _Modbus row with no matching _Config
                    ' row is skipped, and only the first match is updated.
                    rst_WCC201_Config = gdbTrab.OpenRecordset("SELECT * FROM [" & strNomeEqui & "_Config] " & _
                    "WHERE Modbus_End = " & rst_WCC201_Modbus.Fields("Modbus_End").Value & ";", 2)

                    If Not rst_WCC201_Config.EOF Then
                        rst_WCC201_Config.Edit()
                        ' The raw word is written first, so that every branch below reads and
                        ' rewrites the same field.
                        rst_WCC201_Config.Fields("Valor").Value = rst_WCC201_Modbus.Fields("Valor").Value
                        ' Rows flagged Tempontodecimal are divided by 10 to the power of the
                        ' decimal setting; all other rows only get the sign handling.
                        If rst_WCC201_Config.Fields("Tempontodecimal").Value Then
                            Select Case pintPontoDecimal
                                Case 0
                                    If rst_WCC201_Config.Fields("Valor").Value < 32767 Then
                                        rst_WCC201_Config.Fields("Valor").Value = rst_WCC201_Config.Fields("Valor").Value / 1
                                    Else
                                        ' With no decimals these two steps give back the raw word
                                        ' unchanged, e.g. 65526 -> -10 -> 65526.
                                        rst_WCC201_Config.Fields("Valor").Value = (-1) * ((65536 - rst_WCC201_Config.Fields("Valor").Value) / 1)
                                        rst_WCC201_Config.Fields("Valor").Value = 65536 - rst_WCC201_Config.Fields("Valor").Value * (-1)
                                    End If
                                    ' Rounding to the decimal count trims residue left by the
                                    ' division.
                                    rst_WCC201_Config.Fields("Valor").Value = Math.Round(rst_WCC201_Config.Fields("Valor").Value, 0)

                                Case 1
                                    ' With one decimal, raw 65526 (minus 10) gives -1 on the next
                                    ' line and 65536 - 1 = 65535 on the line after. Raw 65531
                                    ' gives -0.5 and then 65535.5. A negative engineering value is
                                    ' therefore stored as 65536 minus its magnitude, and the
                                    ' download code turns that back into the original word.
                                    If rst_WCC201_Config.Fields("Valor").Value < 32767 Then
                                        rst_WCC201_Config.Fields("Valor").Value = rst_WCC201_Config.Fields("Valor").Value / 10
                                    Else
                                        rst_WCC201_Config.Fields("Valor").Value = (-1) * ((65536 - rst_WCC201_Config.Fields("Valor").Value) / 10)
                                        rst_WCC201_Config.Fields("Valor").Value = 65536 - rst_WCC201_Config.Fields("Valor").Value * (-1)
                                    End If
                                    rst_WCC201_Config.Fields("Valor").Value = Math.Round(rst_WCC201_Config.Fields("Valor").Value, 1)

                                Case 2
                                    ' Same scheme with 100; raw 1234 becomes 12.34, kept to two
                                    ' places.
                                    If rst_WCC201_Config.Fields("Valor").Value < 32767 Then
                                        rst_WCC201_Config.Fields("Valor").Value = rst_WCC201_Config.Fields("Valor").Value / 100
                                    Else
                                        rst_WCC201_Config.Fields("Valor").Value = (-1) * ((65536 - rst_WCC201_Config.Fields("Valor").Value) / 100)
                                        rst_WCC201_Config.Fields("Valor").Value = 65536 - rst_WCC201_Config.Fields("Valor").Value * (-1)
                                    End If
                                    rst_WCC201_Config.Fields("Valor").Value = Math.Round(rst_WCC201_Config.Fields("Valor").Value, 2)

                                Case 3
                                    ' Same scheme with 1000; raw 1234 becomes 1.234.
                                    If rst_WCC201_Config.Fields("Valor").Value < 32767 Then
                                        rst_WCC201_Config.Fields("Valor").Value = rst_WCC201_Config.Fields("Valor").Value / 1000
                                    Else
                                        rst_WCC201_Config.Fields("Valor").Value = (-1) * ((65536 - rst_WCC201_Config.Fields("Valor").Value) / 1000)
                                        rst_WCC201_Config.Fields("Valor").Value = 65536 - rst_WCC201_Config.Fields("Valor").Value * (-1)
                                    End If
                                    rst_WCC201_Config.Fields("Valor").Value = Math.Round(rst_WCC201_Config.Fields("Valor").Value, 3)

                            End Select
                        Else
                            ' Rows without a decimal point go through the same sign steps with a
                            ' divisor of 1, so the word is left as read, then rounded to a whole
                            ' number.
                            If rst_WCC201_Config.Fields("Valor").Value < 32767 Then
                                rst_WCC201_Config.Fields("Valor").Value = rst_WCC201_Config.Fields("Valor").Value / 1
                            Else
                                rst_WCC201_Config.Fields("Valor").Value = (-1) * (65536 - rst_WCC201_Config.Fields("Valor").Value)
                                rst_WCC201_Config.Fields("Valor").Value = 65536 - rst_WCC201_Config.Fields("Valor").Value * (-1)
                            End If
                            rst_WCC201_Config.Fields("Valor").Value = Math.Round(rst_WCC201_Config.Fields("Valor").Value, 0)
                        End If

                        ' Update commits the Edit; without it the change would be dropped when the
                        ' recordset is closed below.
                        rst_WCC201_Config.Update()
                    End If
                    rst_WCC201_Config.Close()
                    ' Clearing the reference after each close means the handler below only closes
                    ' a recordset that is still open.
                    rst_WCC201_Config = Nothing

                    rst_WCC201_Modbus.MoveNext()
                Loop
            End If

            rst_WCC201_Modbus.Close()
            rst_WCC201_Modbus = Nothing

        Catch Excep As Exception
            ' Any failure ends the whole pass, but _Config rows already updated keep their new
            ' values, because each Update was committed on its own.
            Mod_Funbool_UpdateUploadWCC201 = False
            If rst_WCC201_Config IsNot Nothing Then rst_WCC201_Config.Close()
            If rst_WCC201_Modbus IsNot Nothing Then rst_WCC201_Modbus.Close()

            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Writes psngValue as text into Valor of every _Config row whose Mnemonico matches, doubling
    ''' single quotes so the mnemonic stays one SQL literal. Returns 1 when the statement runs, even
    ''' if no row matched, and 0 when it throws. CStr formats the number using the current culture.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigWCC201(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try
            Dim lngNumReg As Integer = 0
            Dim strNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(lngNumReg, strNomeEqui)

            MDBFunInt_UpdateConfigWCC201 = 1
            gdbTrab.Execute("UPDATE [" & strNomeEqui & "_Config] SET Valor = '" & CStr(psngValue) & _
            "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch Excep As Exception
            MDBFunInt_UpdateConfigWCC201 = 0

            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Sends every writable _Config value to the device, then tells it which configuration name and
    ''' date was loaded. Returns True only after every register block and the final name frame are
    ''' acknowledged. A communication error, exception reply, bad CRC, exhausted retries or runtime
    ''' error shows a message, closes the progress form and returns False.
    ''' </summary>
    Public Function FunBln_DownConfigWCC201() As Boolean

        Dim blnNoError As Boolean = False
        Dim lngTentativa As Integer = 0
        Dim lngCont As Integer = 0
        Dim intConfPontoDecimal As Integer = 0
        Dim intOffset_aux As String = 0
        Dim strMsg As String = 0
        Dim strBufferOut As String = 0
        Dim strFullBuffer As String = 0
        Dim strDownSql As String = 0
        Dim strBufferIn As String = 0
        Dim rstConfig As DAO.Recordset
        Dim lngNumReg As Integer = 0
        Dim strNomeEqui As String = ""

        ' Any runtime error below, including DAO and Asc failures, jumps to ErrHandler at the end.
        On Error GoTo ErrHandler
        FunBln_DownConfigWCC201 = False
        Application.UseWaitCursor = True

        'Parâmetro que guarda a confoguracao que foi ou não enviada para o equipamento
        Dim strConfiguration As String = ""
        Dim strDateTimeConfig As String = ""
        Dim strConfigDataTimeUpload As String = ""
        Dim intNumCarConfig As Integer = 0

        ' The combined name and date is written to the device only after every register block has
        ' succeeded.
        Call Sub_GetConfigurationNameAndDataTime(strConfiguration, strDateTimeConfig)
        strConfigDataTimeUpload = strConfiguration & strDateTimeConfig 'Parametro que será verificada com EEPROM

        Call Sub_GetIDandNomeEqui(lngNumReg, strNomeEqui)

        ' Escrita = -1 is Access's True, so only writable rows are sent. Ordering by Offset is
        ' what lets the loop below detect consecutive runs.
        strDownSql = "SELECT * FROM [" & strNomeEqui & "_Config] Where Escrita = -1 " & _
        "ORDER BY Offset ASC; "

        'int offset inicial e numero de registros para o download
        intNumCarConfig = 2

        'Execução com um MoveLast e um MoveFirst
        Dim intBytesToReceive As Short = 0
        ' DAO reports the full RecordCount of a dynaset only after MoveLast, hence the move to the
        ' end and back.
        rstConfig = gdbTrab.OpenRecordset(strDownSql, 2)
        Dim intRecCount As Integer = 0

        If Not rstConfig.EOF Then
            rstConfig.MoveLast()
            intRecCount = rstConfig.RecordCount
            rstConfig.MoveFirst()
        End If
        rstConfig.Close()
        rstConfig = Nothing

        Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        strDownSql = "SELECT * FROM [" & strNomeEqui & "_Config] " & _
        "WHERE Mnemonico = 'ENGDP' ;"
        Dim engDP As Single
        ' The ENGDP row of _Config gives the multiplier for rows flagged TemPontoDecimal; only 0
        ' to 3 select a multiplier.
        engDP = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strDownSql, "Mnemonico")
        Dim intValue As Integer = 0

        ' Holds one element per run of consecutive offsets. Each element is a 2-byte big-endian
        ' start offset followed by 2 bytes per register value.
        Dim arrString(0) As String

        strDownSql = "SELECT * FROM " & strNomeEqui & "_Config Where Escrita = -1 " & _
        "ORDER BY Offset ASC; "

        rstConfig = gdbTrab.OpenRecordset(strDownSql, 2)

        Dim blnPrimeira As Boolean = True
        Dim IntCont As Integer = 0
        Dim IntCont2 As Integer = 0
        Dim intValueOffset As Integer = 0

        strBufferIn = ""

        While Not rstConfig.EOF
            ' Reloaded on every row, so by the gap check below it holds the current row's offset.
            intValueOffset = rstConfig.Fields("Offset").Value

            If intValueOffset = 20 Then
                intValueOffset = 20
            End If

            'Necessário ter na tabela [_config] o valor do modelo do equipamento.
            If Not IsDBNull(rstConfig.Fields("Valor").Value) Then
                intValue = rstConfig.Fields("Valor").Value
            Else
                intValue = 0
            End If
            If IsDBNull(rstConfig.Fields("Valor").Value) Then
            ElseIf rstConfig.Fields("Valor").Value < 32768 Then

                If rstConfig.Fields("TemPontoDecimal").Value Then
                    Select Case engDP
                        Case 0
                            intValue = rstConfig.Fields("Valor").Value * 1
                        Case 1
                            intValue = rstConfig.Fields("Valor").Value * 10
                        Case 2
                            intValue = rstConfig.Fields("Valor").Value * 100
                        Case 3
                            intValue = rstConfig.Fields("Valor").Value * 1000
                    End Select
                Else
                    intValue = rstConfig.Fields("Valor").Value
                End If
            Else
                ' Values at or above 32768 use the upload's negative encoding. With ENGDP 1, a
                ' stored 65535.5 gives decValue -0.5, then -5, then 65536 - 5 = 65531, the 16-bit
                ' form of -5.
                Dim decValue As Decimal = 0
                decValue = (65536 - rstConfig.Fields("Valor").Value) * (-1)
                If rstConfig.Fields("TemPontoDecimal").Value Then
                    Select Case engDP
                        Case 0
                            intValue = CInt(decValue * 1)
                        Case 1
                            intValue = CInt(decValue * 10)
                        Case 2
                            intValue = CInt(decValue * 100)
                        Case 3
                            intValue = CInt(decValue * 1000)
                    End Select
                    intValue = 65536 - intValue * (-1)
                Else
                    intValue = decValue
                    intValue = 65536 - intValue * (-1)
                End If
            End If
            ' A negative value entered directly, e.g. -5 with no decimal point, becomes its
            ' two's-complement word 65531 here.
            If intValue < 0 Then
                intValue = intValue + 65536
            End If

            ' The first row opens the first run with its start offset.
            If blnPrimeira Then
                blnPrimeira = False
                strBufferIn = Chr(intValueOffset \ 256) & Chr(intValueOffset Mod 256)
            End If

            ' Each value is appended high byte first, so a value of 300 adds Chr(1) & Chr(44).
            strBufferIn = strBufferIn & Chr(intValue \ 256) & Chr(intValue Mod 256)

            ' The current run is stored back on every row, so the element always holds the run
            ' built so far.
            arrString(IntCont2) = strBufferIn

            rstConfig.MoveNext()

            'Não pode ser EOF, vai entrar nas rotinas do ( Asc((Mid(strBufferIn, 1, 1)) * 256 + (Mid(strBufferIn, 2, 1))))
            'Do Mid() sem conteudo!

            If rstConfig.EOF Then


                ' Leaving at EOF keeps the gap check below from reading Offset past the last row.
                Exit While
            End If

            ' A gap starts a new run. With offsets 10, 11, 12 and 20 the array ends with two
            ' elements: one holds 10 plus three values, the other 20 plus one value.
            If intValueOffset <> (rstConfig.Fields("Offset").Value - 1) Then

                IntCont2 += 1
                ReDim Preserve arrString(IntCont2)

                strBufferIn = Nothing
                intValueOffset = rstConfig.Fields("Offset").Value
                strBufferIn = Chr(intValueOffset \ 256) & Chr(intValueOffset Mod 256)

            End If

        End While
        rstConfig.Close()
        rstConfig = Nothing


        'Exemplo de Mensagem: ID + [WRITEMULTIPLES (10hex)] + [INIOFFSET (aadH aadL)] + [NUMREGISTERS (In2h in2L)] (Qtidade de bytes a serem escritos) + (Data 1째REGISTER) + (2째REGISTER)+....+(ENDDATA)
        'TotalBytes:9+2°RegAddressH+2°RegAddressL+NumBytes+CRC1+CRC2 = ID:\10:2°RegAddressH:2°RegAddressL:NumBytes:NumBytes+CRC1+CRC2

        sub_SettingPartProg(1, IntCont2 + intNumCarConfig)

        'após o calculo NÃO DEIXE O PROGRAMA ESPERANDO NA MESMA FUNÇÃO, INICIE UMA TROCA DE MSG COM O EQUIPAMENTO
        frmMain.sbStatusBar_Panel3.Minimum = 0
        ' The range counts IntCont2 + 1 register frames plus the final name frame, which is why
        ' intNumCarConfig is 2. With two runs, IntCont2 is 1 and the bar goes to 3.
        frmMain.sbStatusBar_Panel3.Maximum = IntCont2 + intNumCarConfig
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim LngCount As Long = 0

        'Segundo Contador criado apartir de 20/02/11 pois quando apareceu um arquivo de configuração errado
        'o Contador que servia para a barra de rolagem por chamar a sub_updatedprgbar() duas vezes dava erro de [8.xx]
        'sendo que o limite máximo era de 255
        For IntCont = 0 To IntCont2

            Call sub_RxTxImg(False)

            LngCount += 1
            sub_UpdatePrgBar(LngCount, False)
            frmMain.sbStatusBar_Panel3.Value = LngCount
            ' Lets pending window messages, such as progress repaints, run between frames.
            Application.DoEvents()

            strFullBuffer = ""

            'tipo (10)/intOffset_ini(aaH aaL)/numByteswrite(aaH aaL)/numBytesWrite()/strBufferTosend
            Dim intRecArray As Integer = 0
            Dim intOffsetToWrite As Integer = 0
            Dim intByteToWrite As Integer = 0


            ' The start offset is read back from the first two bytes of the run. With no writable
            ' rows the single element is empty, Asc fails here and control goes to ErrHandler.
            intOffsetToWrite = (Asc(Mid(arrString(IntCont), 1, 1)) * 256) + (Asc(Mid(arrString(IntCont), 2, 1)))

            'Como cada Offset possui 2 bytes, divide por 2
            intRecArray = CInt(Len(arrString(IntCont)) / 2 - 1)

            ' A run of 2 + 2n characters gives a register count of n, and the byte count sent is
            ' 2n.
            intByteToWrite = intRecArray * 2
            ' The frame is [ID][16][startH][startL][countH][countL][byte count][values], which is
            ' Modbus function 16, write multiple registers. The start offset is dropped from the
            ' data by taking characters from the third onward.
            strFullBuffer = Chr(gbytID) & Chr(16) & Chr(intOffsetToWrite \ 256) & Chr(intOffsetToWrite Mod 256) & Chr(intRecArray \ 256) & Chr(intRecArray Mod 256) & Chr(intByteToWrite) & Mid(arrString(IntCont), 3)

            'Não coloquei (+2 pois no download de config não possui [CRC]))

            'Não coloquei (+2 pois no download de config não possui [CRC]))
            'Recebe [ID][10][StartAddrH][startAddrL][NumRegH][NumRegL] [CRCH] [CRCL]
            intBytesToReceive = 8

            ' A 10 ms pause separates consecutive frames.
            Thread.Sleep(10)

            strMsg = ""


            ' Attempts run from 1 to gbytNumRetrans + 1. A failed send or receive aborts at once.
            ' Only a reply of two characters or fewer leads to another attempt, and after the last
            ' attempt the download gives up.
            For lngTentativa = 1 To gbytNumRetrans + 1
                If Not MCO_FunboolEnvRecDado(CByte(lngTentativa), strFullBuffer, strMsg, intBytesToReceive, False, 100) Then

                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage)) ' "Erro de comunicação!", vbCritical, "Erro!"
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False


                    Exit Function
                End If
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If
                'Recebendo dados 
                Call MCO_Sub_GeraCRC_TCP_Com(strMsg)
                ' A reply of two characters or fewer cannot carry a CRC and counts as no answer.
                If Len(strMsg) > 2 Then

                    If MCO_funbool_ComparaCRC(strMsg) Then
                        ' 144 is 16 with the high bit set, the Modbus exception reply to a write;
                        ' its third byte is the exception code shown to the user.
                        If Asc((Mid(strMsg, 2, 1))) = 144 Then

                            If Asc((Mid(strMsg, 2, 1))) = 144 Then

                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc((Mid(strMsg, 3, 1))) & "" & vbNullString, vbInformation)
                            End If

                            Application.UseWaitCursor = False
                            'Saindo do loop da transmissão e recepção de dados
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function
                        Else
                            ' A checked reply that is not an exception confirms the block, and the
                            ' loop moves on to the next run.
                            Exit For
                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False
                        'Saindo do loop da transmissão e recepção de dados
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False


                        Exit Function
                    End If
                End If

                If lngTentativa > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    'Saindo do loop da transmissão e recepção de dados
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function

                End If

            Next

        Next


        LngCount += 1
        sub_UpdatePrgBar(LngCount, False)
        frmMain.sbStatusBar_Panel3.Value = LngCount

        Dim intVersionA As Integer = 0
        Dim intVersionB As Integer = 0
        Dim intNumReg As Integer = 0
        Dim blnFirmVersion As Boolean = False

        ' The firmware version picks which frame carries the name and date.
        blnFirmVersion = FunGetFirmwareVersion(intVersionA, intVersionB, intNumReg)

        'Se Firmware acima das versões 1.0
        If (intVersionA > 1) Or ((intVersionA = 1) And (intVersionB >= 0)) Then
            ' Newer firmware gets the string as a function-16 write to the address made of two
            ' bytes of 170. Half the string's length is the register count, the full length is the
            ' byte count, and the reply is expected in 6 bytes.
            strFullBuffer = Chr(gbytID) & Chr(16) & Chr(170) & Chr(170) & Chr(Len(strConfigDataTimeUpload) / 2 / 256) & Chr(Len(strConfigDataTimeUpload) / 2 Mod 256) & Chr(Len(strConfigDataTimeUpload)) & strConfigDataTimeUpload
            intBytesToReceive = 6
        Else
            ' Older firmware gets function code "A" followed by the raw string and answers in 4
            ' bytes.
            strFullBuffer = Chr(gbytID) & "A" & strConfigDataTimeUpload
            intBytesToReceive = 4
        End If

        Dim bytFuncCode As Integer = 0

        strMsg = ""

        For lngTentativa = 1 To gbytNumRetrans + 1
            If Not MCO_FunboolEnvRecDado(CByte(lngTentativa), strFullBuffer, strMsg, intBytesToReceive, False, 0) Then

                MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage)) ' "Erro de comunicação!", vbCritical, "Erro!"
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False


                Exit Function
            End If
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If
            'Recebendo dados 
            Call MCO_Sub_GeraCRC_TCP_Com(strMsg)
            If Len(strMsg) > 2 Then

                If MCO_funbool_ComparaCRC(strMsg) Then
                    ' 193 is "A" (65) with the high bit set, the exception reply to the older
                    ' frame; 144 is the exception reply to the function-16 frame.
                    If Asc((Mid(strMsg, 2, 1))) = 193 Or Asc((Mid(strMsg, 2, 1))) = 144 Then

                        If Asc((Mid(strMsg, 2, 1))) = 193 Or Asc((Mid(strMsg, 2, 1))) = 144 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc((Mid(strMsg, 3, 1))) & "" & vbNullString, vbInformation)
                            Application.UseWaitCursor = False
                            'Saindo do loop da transmissão e recepção de dados
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function
                        End If
                    Else
                        ' A valid reply that is not an exception ends the retries, and the
                        ' download counts as done.
                        Exit For
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    'Saindo do loop da transmissão e recepção de dados
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function

                End If
            End If
            If lngTentativa > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function

            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        ' True is set only here, after both phases have succeeded.
        FunBln_DownConfigWCC201 = True

        Application.UseWaitCursor = False
        Exit Function
ErrHandler:
        ' rstConfig may already be closed and set to Nothing, which this test allows for.
        If rstConfig IsNot Nothing Then rstConfig.Close()
        MsgBox(GetStrings(99 + gintLanguage))
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Asks an open WCC201 configuration form to save its fields to the database. The name test
    ''' runs over every open form, and the save is called through the default instance
    ''' frmWCC201_Config.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWCC201()

        'Para nao gerar erro, modificar a forma que cada tela deve tratar o valor com ponto flutuante,
        'ou seja, verificar se VALOR passado é decimal para o metodo get e dar casting para declimal/integer...
        For Each frm As Form In My.Application.OpenForms

            Select Case frm.Name
                Case "frmWCC201_Config"
                    With frmWCC201_Config
                        .FunBlnSalvarConfigDB_WCC201()
                    End With
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Reads every register listed in _Modbus from the device, stores the raw words there, then
    ''' runs Mod_Funbool_UpdateUploadWCC201 to fill _Config. Returns True only when all blocks were
    ''' read and that pass succeeded. Exception replies, bad CRCs and exhausted retries log both
    ''' frames, show a message and return False.
    ''' </summary>
    Public Function FunBlnUploadConfigWCC201() As Boolean

        Dim lngTentativa As Integer = 0
        Dim lngContaNumReg As Integer = 0
        Dim lngTotalReg As Integer = 0
        Dim lngNumDivs As Integer = 0
        Dim lngNumRestantes As Integer = 0
        Dim intIndice As Integer = 0
        Dim intStartReadDataH As Integer = 0
        Dim intStartReadDataL As Integer = 0
        Dim intEndReadDataH As Integer = 0
        Dim intEndReadDataL As Integer = 0
        Dim intAddrToWrite As Integer = 0
        Dim strBufferOut As String = String.Empty
        Dim strBufferIn As String = String.Empty
        Dim rst_WCC201_Modbus As DAO.Recordset
        Dim lngNumReg As Integer = 0
        Dim strNomeEqui As String = ""
        Dim ConfPontodecimal As Integer = 0
        Dim strSQL As String = String.Empty
        Dim strCommMsg As String = String.Empty

        FunBlnUploadConfigWCC201 = False
        gblnUpload = True

        'Se temos Paridade [PAR+EVEN]
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
            'Se temos Paridade [PAR+ODD]
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
            'Se não temos Paridade [PAR+NONE]
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim blnPortError As Boolean = False
        strCommMsg = Nothing
        MCO_SubChecaPortaCom(blnPortError, strCommMsg)

        If blnPortError Then
            MsgBox(strCommMsg, vbCritical, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        ' Values below 2 mean a serial link, opened with the settings above; 2 means Ethernet. Any
        ' other value connects nothing here.
        If gbytTipoConexao < 2 Then
            'Conectando a porta COM
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If

        ElseIf gbytTipoConexao = 2 Then 'conexão por ethernet
            sub_ConnectEneth()
        End If

        Application.UseWaitCursor = True
        frmPrgBar.Show()

        If MGE_CheckIsFormOpened("frmWCC201_Config") Then
            frmWCC201_Config.Close()
        End If

        sub_EnableImg(True)
        frmPrgBar.Show()

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        frmMain.sbStatusBar_Panel3.Visible = True

        Call Sub_GetIDandNomeEqui(lngNumReg, strNomeEqui)

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] ORDER BY Offset ASC; "
        rst_WCC201_Modbus = gdbTrab.OpenRecordset(strSQL, 2)

        ' MoveLast makes DAO report the full RecordCount, which becomes the number of registers to
        ' read.
        If Not rst_WCC201_Modbus.EOF Then
            rst_WCC201_Modbus.MoveFirst()
            rst_WCC201_Modbus.MoveLast()
            lngTotalReg = rst_WCC201_Modbus.RecordCount
            rst_WCC201_Modbus.MoveFirst()
        End If

        rst_WCC201_Modbus.Close()

        strBufferOut = Nothing

        ' Registers are read in blocks of 100. 250 rows give 3 blocks with 50 left for the last.
        ' 200 rows give 3, reduced to 2 full blocks below. 0 rows leave one block asking for 0
        ' registers.
        lngNumDivs = lngTotalReg \ 100 + 1
        lngNumRestantes = lngTotalReg Mod 100

        Call sub_SettingPartProg(2, lngNumDivs)

        'after calulation, you don't keep your program stoped, you start one serial comm
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = lngNumDivs

        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)


        If lngNumRestantes = 0 And lngNumDivs <> 1 Then
            lngNumDivs -= 1
        End If

        For intIndice = 1 To lngNumDivs

            ' Every block but the last asks for 100 registers from (index - 1) * 100, so table
            ' offsets must match device addresses from 0 upward.
            If intIndice <= lngNumDivs - 1 Then
                intStartReadDataH = ((intIndice - 1) * 100) \ 256
                intStartReadDataL = ((intIndice - 1) * 100) Mod 256

                intEndReadDataH = 0
                intEndReadDataL = 100

                ' The frame is [ID][3][startH][startL][countH][countL], Modbus function 3, read
                ' holding registers.
                strBufferOut = Chr(gbytID) & Chr(3) & Chr(intStartReadDataH) & Chr(intStartReadDataL) & Chr(intEndReadDataH) & Chr(intEndReadDataL)
            Else

                If lngNumDivs = 1 And lngNumRestantes <> 0 Then
                    intStartReadDataH = ((intIndice - 1) * 100) \ 256
                    intStartReadDataL = ((intIndice - 1) * 100) Mod 256
                Else
                    intStartReadDataH = ((intIndice - 1) * 100) \ 256
                    intStartReadDataL = ((intIndice - 1) * 100) Mod 256
                End If

                intEndReadDataH = 0
                intEndReadDataL = lngNumRestantes
                ' A total that is a whole multiple of 100 leaves no remainder, so the last block
                ' is full.
                If lngNumRestantes = 0 And lngTotalReg > 0 Then intEndReadDataL = 100

                strBufferOut = Chr(gbytID) & Chr(3) & Chr(intStartReadDataH) & Chr(intStartReadDataL) & Chr(intEndReadDataH) & Chr(intEndReadDataL)
            End If

            ' Expected reply length: ID, function, byte count, two bytes per register and two CRC
            ' bytes, so 100 registers give 205.
            Dim intBytesToReceive As Short = (intEndReadDataH * 256 + intEndReadDataL) * 2 + 5


            lngContaNumReg += 1
            sub_UpdatePrgBar(lngContaNumReg, False)
            frmMain.sbStatusBar_Panel3.Value = lngContaNumReg

            For lngTentativa = 1 To gbytNumRetrans + 1
                strBufferIn = Nothing
                Call sub_RxTxImg(False)

                ' A failed send or receive aborts at once; a reply too short to check falls
                ' through to the next attempt.
                If Not MCO_FunboolEnvRecDado(CByte(lngTentativa), strBufferOut, strBufferIn, intBytesToReceive, False, 100) Then
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
                If Len(strBufferIn) > 2 Then
                    If MCO_funbool_ComparaCRC(strBufferIn) Then
                        ' 131 is 3 with the high bit set, the exception reply to a read; any other
                        ' function byte is treated as data.
                        If Asc((Mid(strBufferIn, 2, 1))) <> 131 Then

                            Dim lngStartReadDataTmp As Integer = (intIndice - 1) * 100
                            ' The third byte is the data byte count, and the data starts at the
                            ' fourth.
                            Dim lngNumBytesRead As Integer = Asc((Mid(strBufferIn, 3, 1)))
                            Dim lngEndReadData As Integer = 0

                            strBufferIn = Mid(strBufferIn, 4, lngNumBytesRead)

                            ' The last offset covered is start + byte count / 2 - 1, e.g. 200
                            ' bytes in block 2 cover offsets 100 to 199.
                            lngEndReadData = lngStartReadDataTmp + (lngNumBytesRead / 2 - 1)

                            ' Rows are filled in offset order from successive byte pairs, so the
                            ' range must hold one row per offset for each value to land on its own
                            ' register.
                            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Offset >= " & lngStartReadDataTmp & _
                            " AND Offset <= " & lngEndReadData & " ORDER BY Offset ASC ;"

                            rst_WCC201_Modbus = gdbTrab.OpenRecordset(strSQL, 2)

                            Dim lngCont As Integer = 0
                            Dim intValue As Integer = 0

                            If Not rst_WCC201_Modbus.EOF Then
                                lngCont = 1
                                Do While Not rst_WCC201_Modbus.EOF
                                    rst_WCC201_Modbus.Edit()

                                    'Variavel encontrada para verificação do ponto decimal, variável não exportada para o banco de dados!
                                    If StrComp(rst_WCC201_Modbus.Fields("Mnemonico").Value, "ENGDP", vbTextCompare) = 0 Then
                                        ' ENGDP's raw word is kept aside to scale the _Config
                                        ' values once all blocks are in. It stays 0 if no ENGDP
                                        ' row is read.
                                        ConfPontodecimal = CInt((Asc((Mid(strBufferIn, lngCont, 1))) * 256) + (Asc((Mid(strBufferIn, lngCont + 1, 1)))))
                                    End If

                                    ' Each register is rebuilt big-endian, e.g. bytes 1 and 44
                                    ' give 300, and stored raw; sign and decimals are handled
                                    ' later in _Config.
                                    intValue = CInt((Asc((Mid(strBufferIn, lngCont, 1))) * 256) + (Asc((Mid(strBufferIn, lngCont + 1, 1)))))
                                    rst_WCC201_Modbus.Fields("Valor").Value = intValue

                                    lngCont += 2

                                    rst_WCC201_Modbus.Update()
                                    rst_WCC201_Modbus.MoveNext()
                                Loop
                            End If
                            rst_WCC201_Modbus.Close()

                            ' A stored block ends the retries for this block.
                            Exit For
                        End If

                        If Asc((Mid(strBufferIn, 2, 1))) = 131 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & vbLf & vbCr & "" & "Upload de configuração cancelado!", vbCritical)
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            ' Both frames are logged through DebugBin before leaving.
                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                            Exit Function
                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), vbCritical)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                        Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                        Exit Function
                    End If
                End If

                If lngTentativa > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), vbCritical)
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                    Exit Function
                End If

            Next

        Next

        ' Runs only after every block has succeeded, since it copies the _Modbus words just stored
        ' and scales them with ENGDP from this same read.
        If Not Mod_Funbool_UpdateUploadWCC201(ConfPontodecimal) Then
            MsgBox(GetStrings(110 + gintLanguage), vbCritical)
            frmMain.sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigWCC201 = False
        Else
            FunBlnUploadConfigWCC201 = True
        End If

        frmMain.stBarLblOnOff.Text = "Offline"
        frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
    End Function

    ''' <summary>
    ''' Returns the Offset of the first _Config row whose Mnemonico matches. Returns -1 when that
    ''' Offset is null, when no row matches, or on any error. Uses its own OLE DB connection to
    ''' Trab.mdb.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetWCC201(ByVal pstrMnemonico As String) As Integer

        Dim conntwcc201_2 As New OleDbConnection
        Dim cmdwcc201_2 As New OleDbCommand
        Dim rdrwcc201_2 As OleDbDataReader = Nothing
        Try
            Dim lngNumReg As Integer = 0
            Dim strNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(lngNumReg, strNomeEqui)

            ' The Jet 4.0 provider exists only for 32-bit processes.
            conntwcc201_2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
            "Data Source = " & gstrAppPathDB & "Trab.mdb"

            Dim intTest As System.Data.ConnectionState = conntwcc201_2.State

            If conntwcc201_2.State = ConnectionState.Closed Then
                conntwcc201_2.Open()
            End If

            cmdwcc201_2.Connection = conntwcc201_2
            cmdwcc201_2.CommandText = "SELECT * FROM [" & strNomeEqui & "_Config] " & _
            "WHERE Mnemonico = ?; "
            ' OLE DB binds ? markers by position, so the parameter name plays no part. Passing the
            ' mnemonic as a parameter keeps quotes in it from breaking the query.
            cmdwcc201_2.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)

            rdrwcc201_2 = cmdwcc201_2.ExecuteReader

            ' Read's result is not checked: with no match, reading Offset throws and the Catch
            ' returns -1.
            rdrwcc201_2.Read()

            If Not IsDBNull(rdrwcc201_2("Offset")) Then
                MDBFunInt_GetOffsetWCC201 = rdrwcc201_2("Offset")
            Else
                MDBFunInt_GetOffsetWCC201 = -1
            End If

            rdrwcc201_2.Close()
            cmdwcc201_2.Dispose()
            conntwcc201_2.Dispose()

        Catch ex As Exception
            MDBFunInt_GetOffsetWCC201 = -1
            If rdrwcc201_2 IsNot Nothing Then rdrwcc201_2.Close()
            ' The command and connection are disposed on both paths, which releases the database
            ' file.
            cmdwcc201_2.Dispose()
            conntwcc201_2.Dispose()

            Exit Function
        End Try
    End Function
End Module
