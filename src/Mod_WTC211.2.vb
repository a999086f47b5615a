' Moves WTC211 transmitter configuration between the device and the working database over Modbus.
' FunBlnUploadConfigWTC211 reads holding registers in pages of 100 with function 3 and stores them
' as raw 16-bit words in the <name>_Modbus table. Mod_Funbool_UpdateUploadWTC211 then turns those
' words into signed, decimal-scaled values in WTC211_Config. FunBln_DownConfigWTC211 runs the
' other way: it scales writable <name>_Config rows back to raw words, groups consecutive offsets
' into function 16 write frames, and finally writes the configuration name and time stamp. Both
' transfers share gdbTrab, gbytID, gbytNumRetrans and the progress form, and stop at the first
' failed exchange. Option Compare Text makes = and default string comparisons in this module
' case-insensitive.
Option Compare Text

Module Mod_WTC211
#Region "FunBln_UpdateUploadWTC211"
    ''' <summary>
    ''' Copies each raw register value from WTC211_Modbus into the WTC211_Config row with the same
    ''' Modbus_End. For fields with a decimal point, it divides by 10 to the power of their
    ''' channel's decimal point (pintPontoDecimal if none). Returns False if any step throws.
    ''' </summary>
    Function Mod_Funbool_UpdateUploadWTC211(ByVal pintPontoDecimal As Integer) As Boolean
        ' Any exception, such as a missing field or a failed Edit or Update, jumps to the Catch
        ' and returns False. Rows already saved by Update before that point keep their new values,
        ' because no transaction wraps the loop.
        Try

            Dim Laux As Integer

            Mod_Funbool_UpdateUploadWTC211 = True
            Dim mRs As DAO.Recordset
            Dim mRsConfig As DAO.Recordset
            Dim mQdfPD As DAO.QueryDef
            Dim mRsPD As DAO.Recordset

            ' The raw table drives the loop. Each raw row is paired with the config row whose
            ' Modbus_End equals its own.
            mRs = gdbTrab.OpenRecordset("WTC211_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' The parameter query is prepared once and reused for each row. It reads the channel's
            ' PD entry from the raw WTC211_Modbus table, not from the converted config table.
            mQdfPD = gdbTrab.CreateQueryDef("", "PARAMETERS pMne Text ( 255 ); SELECT Valor FROM WTC211_Modbus WHERE Mnemonico = pMne ;")
            If Not mRs.EOF Then
                Do While Not mRs.EOF
                    ' Modbus_End is concatenated without quotes, so it must be numeric for the SQL
                    ' to parse. When several config rows share one Modbus_End, only the first of
                    ' them is edited.
                    mRsConfig = gdbTrab.OpenRecordset("SELECT * FROM WTC211_Config WHERE Modbus_End = " & mRs!Modbus_End & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If Not mRsConfig.EOF Then
                        mRsConfig.Edit()
                        mRsConfig!Valor = mRs!Valor
                        If mRsConfig!Tempontodecimal Then
                            ' Laux starts at the caller's default, so a channel with no PD row
                            ' falls back to it. The upload passes the PD0 word it read from the
                            ' device.
                            Laux = pintPontoDecimal
                            ' The row's channel has its own decimal point (PD0 to PD4, by Canal).
                            mQdfPD.Parameters("pMne").Value = "PD" & (mRs!Canal - 1)
                            mRsPD = mQdfPD.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                            If Not mRsPD.EOF Then Laux = mRsPD!Valor
                            mRsPD.Close()
                            ' Every case applies the same 16-bit two's complement rule, then
                            ' divides by 10^Laux and rounds to Laux places. With Laux = 1, raw
                            ' 65436 gives -(65536 - 65436) / 10 = -10.0, and raw 1234 gives 123.4.
                            ' A Laux outside 0 to 4 matches no case, so the raw unsigned word is
                            ' stored unchanged.
                            Select Case Laux
                                Case 0
                                    ' Raw words below 32768 are taken as positive: 12345 with two
                                    ' decimals becomes 123.45.
                                    If mRsConfig!Valor < (32768) Then
                                        mRsConfig!Valor = mRsConfig!Valor / 1
                                    Else
                                        'Cálculo para valores negativos
                                        mRsConfig!Valor = (-1) * (((65536) - (mRsConfig!Valor)) / 1)
                                    End If
                                    mRsConfig!Valor = System.Math.Round(mRsConfig!Valor, 0)

                                Case 1
                                    If mRsConfig!Valor < (32768) Then
                                        mRsConfig!Valor = mRsConfig!Valor / 10
                                    Else
                                        'Cálculo para valores negativos
                                        mRsConfig!Valor = (-1) * (((65536) - (mRsConfig!Valor)) / 10)
                                    End If
                                    mRsConfig!Valor = System.Math.Round(mRsConfig!Valor, 1)

                                Case 2
                                    If mRsConfig!Valor < (32768) Then
                                        mRsConfig!Valor = mRsConfig!Valor / 100
                                    Else
                                        'Cálculo para valores negativos
                                        mRsConfig!Valor = (-1) * (((65536) - (mRsConfig!Valor)) / 100)
                                    End If
                                    mRsConfig!Valor = System.Math.Round(mRsConfig!Valor, 2)

                                Case 3
                                    If mRsConfig!Valor < (32768) Then
                                        mRsConfig!Valor = mRsConfig!Valor / 1000
                                    Else
                                        'Cálculo para valores negativos
                                        mRsConfig!Valor = (-1) * (((65536) - (mRsConfig!Valor)) / 1000)
                                    End If
                                    mRsConfig!Valor = System.Math.Round(mRsConfig!Valor, 3)

                                Case 4
                                    If mRsConfig!Valor < (32768) Then
                                        mRsConfig!Valor = mRsConfig!Valor / 10000
                                    Else
                                        'Cálculo para valores negativos
                                        mRsConfig!Valor = (-1) * (((65536) - (mRsConfig!Valor)) / 10000)
                                    End If
                                    mRsConfig!Valor = System.Math.Round(mRsConfig!Valor, 4)

                            End Select
                        Else
                            ' Fields without a decimal point get only the sign conversion and
                            ' rounding: raw 65535 becomes -1 and raw 100 stays 100.
                            If mRsConfig!Valor < (32768) Then
                                mRsConfig!Valor = mRsConfig!Valor / 1
                            Else
                                'Cálculo para valores negativos
                                mRsConfig!Valor = (-1) * ((65536) - (mRsConfig!Valor))
                            End If
                            mRsConfig!Valor = System.Math.Round(mRsConfig!Valor, 0)
                        End If
                        'Grava dados
                        mRsConfig.Update()
                        'Fecha tabela
                        mRsConfig.Close()
                    Else
                        ' With no config row for this Modbus_End, the empty recordset is closed
                        ' and the raw value is not copied anywhere.
                        mRsConfig.Close()
                    End If
                    'move a buffer. 
                    mRs.MoveNext()
                Loop
            End If
            'Fecha tabela
            mRs.Close()

        Catch ex As Exception
            Mod_Funbool_UpdateUploadWTC211 = False
        End Try

    End Function

#End Region

#Region "Update Config WTC211"
    ''' <summary>
    ''' Writes psngValue into Valor of every WTC211_Config row with the given Mnemonico and returns
    ''' 1, or returns 0 when Execute throws. Single quotes in the mnemonic are doubled so it stays
    ''' one SQL literal. The value is sent as text from CStr, so its decimal separator follows the
    ''' current culture. A mnemonic that matches no row updates nothing and still returns 1.
    ''' </summary>
    Function MDBFunInt_UpdateConfigWTC211(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        Try
            MDBFunInt_UpdateConfigWTC211 = 1
            gdbTrab.Execute("UPDATE WTC211_Config SET Valor = '" & CStr(psngValue) & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            MDBFunInt_UpdateConfigWTC211 = 0
        End Try
    End Function
#End Region

#Region "FunBln_DownConfigWTC211"
    ''' <summary>
    ''' Sends the writable configuration to the device. It returns True only when every register
    ''' frame and the final name and time frame were accepted. It returns False after any abort
    ''' (send failure, CRC failure, exception reply, attempts used up) or after a runtime error
    ''' handled by ErroDown.
    ''' </summary>
    Function FunBln_DownConfigWTC211() As Boolean
        Dim intAddr As Integer = 0
        Dim strStart As String = CStr(0)
        Dim strReadOnly As String = CStr(0)
        Dim strMsgRecv As String = CStr(0)
        Dim strFim As String = CStr(0)
        Dim intLoop As Integer = 0
        Dim strTXRXBuffer As String = ""

        Dim intMaxRetry As Integer
        Dim intIDEnable As Integer
        Dim retransmissao As Integer
        Dim strNomeEqui As String
        Dim intTotalRecords As Integer
        Dim intRetrans As Integer
        Dim intNumBytes As Integer

        Dim mRsEscrita As DAO.Recordset
        Dim strSQLConfig As String

        ' Errors raised below, such as a null Offset or a DAO failure, jump to ErroDown. That
        ' handler shows message 99 and closes the progress UI, and the result stays False from the
        ' next line.
        On Error GoTo ErroDown

        FunBln_DownConfigWTC211 = False

        System.Windows.Forms.Application.UseWaitCursor = True

        Dim strConfigurationName As String = ""
        Dim strDateTime As String = ""
        Dim strVersionAndDateTime As String = ""
        Dim lngFirmwareVersion As Integer = 0
        ' The name and time stamp are built before any transfer, but they are sent only in the
        ' last frame, after all registers have been written.
        Sub_GetConfigurationNameAndDataTime(strConfigurationName, strDateTime)
        strVersionAndDateTime = strConfigurationName + strDateTime

        ' intIDEnable decides which decimal-point scheme is used below. strNomeEqui prefixes every
        ' table name, so the queries follow whatever <name>_Config table the equipment uses.
        Sub_GetIDandNomeEqui(intIDEnable, strNomeEqui)

        strSQLConfig = "SELECT * FROM " + strNomeEqui + "_Config Where Escrita = -1 ORDER BY Offset ASC; "

        ' intMaxRetry is not used as an attempt limit. It only sizes the progress bar further
        ' down.
        intMaxRetry = 2
        Dim nTipoFim As Int16 = 0
        'Conta o número de registros válidos na tabela(Todos com Escrita = -1)
        mRsEscrita = gdbTrab.OpenRecordset(strSQLConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not mRsEscrita.EOF Then
            mRsEscrita.MoveLast(0)
            intTotalRecords = mRsEscrita.RecordCount()
            mRsEscrita.MoveFirst()
        End If
        mRsEscrita.Close()

        Dim sngPontoDecimal As Single = 0

        System.Windows.Forms.Application.UseWaitCursor = True

        Call frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        Dim lintLoopAux As Integer = 5
        ' The array is declared 0 to 5, but only indexes 0 to 4 are filled, one per PD mnemonic.
        Dim intPontoDecimal(lintLoopAux) As Integer
        Dim pd As String = String.Empty


        gdbTrab.OpenRecordset(strSQLConfig, DAO.RecordsetTypeEnum.dbOpenDynaset).Close()
        'Retorna parâmetro de ponto decimal para uso do cálculo.
        If intIDEnable = 31 Then

            For intLoop = 0 To 4

                Const Sql As String = "SELECT * FROM [{0}_Config] WHERE Mnemonico =  'PD{1}'"
                strSQLConfig = String.Format(Sql, strNomeEqui, intLoop)

                intPontoDecimal(intLoop) = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLConfig, "Mnemonico")

            Next
        Else
            strSQLConfig = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PD0' ;"
            sngPontoDecimal = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLConfig, "Mnemonico")
        End If


        'Declarando variável que setará offsets de ponto decimal a cada página lida para ajustes de leitura.
        Dim slngValorPD As Single = 0

        Dim bufferID() As String
        ReDim bufferID(0)

        ' This is the same query as the row count above: writable rows in ascending Offset. The
        ' grouping below depends on that order to find runs of consecutive registers.
        strSQLConfig = "SELECT * FROM " + strNomeEqui + "_Config Where Escrita = -1 ORDER BY Offset ASC; "
        mRsEscrita = gdbTrab.OpenRecordset(strSQLConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim firstTime As Boolean = True
        'Inicializa contador de buffer(bufferID)
        Dim intBufID As Integer = 0
        'Local var to get offset
        Dim intOffset As Integer = 0

        'Retorna um buffer para cada offset que deve ser gravado.
        Do While (Not mRsEscrita.EOF)

            'Retorna Offset para uso no envio de mensagens
            intOffset = mRsEscrita.Fields("Offset").Value

            'Verifica se o campo Valor está nulo
            If Not IsDBNull(mRsEscrita.Fields("Valor").Value) Then
                slngValorPD = mRsEscrita.Fields("Valor").Value
            Else
                slngValorPD = 0
            End If

            'Armazena o valor de acordo com o valor do DB
            If IsDBNull(mRsEscrita.Fields("Valor").Value) Then
                slngValorPD = 0
            ElseIf (mRsEscrita.Fields("Valor").Value) < (32768) Then
                ' Config holds signed engineering values. A stored value of 32768 or more is
                ' treated as an unsigned word and folded to its negative, so 65436 becomes -100
                ' before scaling.
                slngValorPD = mRsEscrita.Fields("Valor").Value
            Else
                slngValorPD = ((65536) - (mRsEscrita.Fields("Valor").Value)) * (-1)
            End If

            'Verifica se existe ponto decimal. Caso True, ajusta o valor que será escrito.
            If mRsEscrita.Fields("TemPontoDecimal").Value Then
                ' For ID 31 the register offset selects the channel. Offsets 14-24 plus 0, 56, 66,
                ' 81 and 91 use PD0. The blocks 25-32, 33-40, 41-48 and 49-52, each with its
                ' matching single offsets, use PD1 to PD4. An offset in none of these lists keeps
                ' resolution 0 and is sent unscaled.
                If intIDEnable = 31 Then
                    Dim resolution As Integer = 0
                    If (mRsEscrita.Fields("offset").Value >= 14 And mRsEscrita.Fields("offset").Value <= 24) Or mRsEscrita.Fields("offset").Value = 56 Or mRsEscrita.Fields("offset").Value = 66 Or mRsEscrita.Fields("offset").Value = 81 Or mRsEscrita.Fields("offset").Value = 91 Or mRsEscrita.Fields("offset").Value = 0 Then
                        resolution = intPontoDecimal(0)
                    ElseIf (mRsEscrita.Fields("offset").Value >= 25 And mRsEscrita.Fields("offset").Value <= 32) Or mRsEscrita.Fields("offset").Value = 57 Or mRsEscrita.Fields("offset").Value = 67 Or mRsEscrita.Fields("offset").Value = 82 Or mRsEscrita.Fields("offset").Value = 92 Or mRsEscrita.Fields("offset").Value = 1 Then
                        resolution = intPontoDecimal(1)
                    ElseIf (mRsEscrita.Fields("offset").Value >= 33 And mRsEscrita.Fields("offset").Value <= 40) Or mRsEscrita.Fields("offset").Value = 58 Or mRsEscrita.Fields("offset").Value = 68 Or mRsEscrita.Fields("offset").Value = 83 Or mRsEscrita.Fields("offset").Value = 93 Or mRsEscrita.Fields("offset").Value = 2 Then
                        resolution = intPontoDecimal(2)
                    ElseIf (mRsEscrita.Fields("offset").Value >= 41 And mRsEscrita.Fields("offset").Value <= 48) Or mRsEscrita.Fields("offset").Value = 59 Or mRsEscrita.Fields("offset").Value = 69 Or mRsEscrita.Fields("offset").Value = 84 Or mRsEscrita.Fields("offset").Value = 94 Or mRsEscrita.Fields("offset").Value = 3 Then
                        resolution = intPontoDecimal(3)
                    ElseIf (mRsEscrita.Fields("offset").Value >= 49 And mRsEscrita.Fields("offset").Value <= 52) Or mRsEscrita.Fields("offset").Value = 60 Or mRsEscrita.Fields("offset").Value = 70 Or mRsEscrita.Fields("offset").Value = 85 Or mRsEscrita.Fields("offset").Value = 95 Or mRsEscrita.Fields("offset").Value = 4 Then
                        resolution = intPontoDecimal(4)
                    End If

                    ' Multiplying by 10^resolution reverses the upload's division. For example,
                    ' -10.0 with one decimal becomes -100, and the next step encodes it as 65536 -
                    ' 100 = 65436.
                    Select Case resolution
                        Case 0
                            slngValorPD *= 1
                        Case 1
                            slngValorPD *= 10
                        Case 2
                            slngValorPD *= 100
                        Case 3
                            slngValorPD *= 1000
                        Case 4
                            slngValorPD *= 10000
                    End Select

                    If slngValorPD < 0 Then
                        slngValorPD = ((65536) - ((slngValorPD) * (-1)))
                    End If
                Else
                    ' Select Case on a Single compares numerically, so a PD0 of 2 matches Case 2.
                    ' A value outside 0 to 4 leaves the number unscaled.
                    Select Case sngPontoDecimal
                        Case 0
                            slngValorPD *= 1
                        Case 1
                            slngValorPD *= 10
                        Case 2
                            slngValorPD *= 100
                        Case 3
                            slngValorPD *= 1000
                        Case 4
                            slngValorPD *= 10000
                    End Select

                    If slngValorPD < 0 Then
                        slngValorPD = ((65536) - ((slngValorPD) * (-1)))
                    End If
                End If
            Else
                ' Fields without a decimal point still need the negative-to-word conversion, so
                ' the two bytes built below stay within 0 to 255.
                If slngValorPD < 0 Then
                    slngValorPD = ((65536) - ((slngValorPD) * (-1)))
                End If
            End If

            ' Only the very first row opens a buffer here; later buffers are opened at the gap
            ' check further down. Each buffer starts with the big-endian start offset, so offset
            ' 300 gives the bytes 1 and 44.
            If firstTime Then
                firstTime = False
                'cria o inicio da mensagem
                strTXRXBuffer = System.Convert.ToString(Chr(intOffset \ 256)) & System.Convert.ToString(Chr(intOffset Mod 256))
            End If

            ' Each value adds two bytes, high byte first: 65436 gives 255 and then 156.
            strTXRXBuffer = strTXRXBuffer & System.Convert.ToString(Chr(CInt(slngValorPD \ 256)))
            strTXRXBuffer = strTXRXBuffer & System.Convert.ToString(Chr(CInt(slngValorPD Mod 256)))

            'Redimensiona buffer
            ReDim Preserve bufferID(intBufID)

            'Grava o Valor da posição (intBufID)'do vetor para uso na comparação de OFF e subsequente montagem das demais mensagens necessárias
            bufferID(intBufID) = strTXRXBuffer

            ' The next row is checked before deciding whether to keep appending. The buffer is
            ' stored again on every pass, so the last copy stored for each index is the complete
            ' one.
            mRsEscrita.MoveNext()
            If mRsEscrita.EOF Then
                Exit Do
            End If

            ' A break in consecutive offsets starts a new buffer, so each buffer becomes one write
            ' of contiguous registers. For example, offsets 14, 15, 16 and 20 give buffer 0 at
            ' offset 14 with three words and buffer 1 at offset 20 with one word.
            If intOffset <> mRsEscrita.Fields("Offset").Value - 1 Then

                'Incrementa variável de posição do vetor(bufferID) para próxima montagem do devido Offset
                intBufID += 1

                ReDim Preserve bufferID(intBufID)

                'Limpa variável strTXRXBuffer para próxima atribuição de Offset
                strTXRXBuffer = Nothing

                'Atribui valor do Offset a variável a ser concatenada à uma string
                intOffset = mRsEscrita.Fields("Offset").Value

                'Monta string somente com Offset para atribuição à variável strTXRXBuffer
                strTXRXBuffer = System.Convert.ToString(Chr(intOffset \ 256)) & System.Convert.ToString(Chr(intOffset Mod 256))

            End If
        Loop
        mRsEscrita.Close()

        ' The progress bar runs up to intBufID + 2: one step for each of the intBufID + 1 register
        ' frames, plus one step after the name frame.
        Call sub_SettingPartProg(1, intBufID + intMaxRetry)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intBufID + intMaxRetry
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim intCount As Long = 0

        For intLoop = 0 To intBufID

            'faz transmissão
            'Toca Img de Tx/Rx
            Call sub_RxTxImg(False)

            intCount += 1
            Call sub_UpdatePrgBar(intCount, False)
            frmMain.sbStatusBar_Panel3.Value = intCount
            System.Windows.Forms.Application.DoEvents()

            strTXRXBuffer = ""
            ' The start address is read back from the first two bytes of the buffer.
            intAddr = Asc(Mid(bufferID(intLoop), 1, 1)) * 256 + Asc(Mid(bufferID(intLoop), 2, 1))
            ' Everything after those two bytes is data, two bytes per register. A buffer of 8
            ' characters therefore gives 3 registers and 6 data bytes.
            intRetrans = (Len(bufferID(intLoop)) / 2) - 1
            intNumBytes = intRetrans * 2

            ' The frame follows Modbus function 16 (write multiple registers): device ID, 0x10,
            ' start address high and low, register count high and low, byte count, then the data
            ' bytes.
            strTXRXBuffer = System.Convert.ToString(Chr(gbytID)) + Chr(&H10) + System.Convert.ToString(Chr(intAddr \ 256)) + System.Convert.ToString(Chr(intAddr Mod 256)) + System.Convert.ToString(Chr(intRetrans \ 256)) + System.Convert.ToString(Chr(intRetrans Mod 256)) + System.Convert.ToString(Chr(intNumBytes)) + Mid(bufferID(intLoop), 3)

            ' nTipoFim is passed to MCO_FunboolEnvRecDado with each request. Register writes use
            ' 8; the final frame uses 6 or 4, depending on firmware.
            nTipoFim = 8 'Offset de gravação do primeiro tipo de mensagem

            Threading.Thread.Sleep(10)
            strMsgRecv = ""

            'realiza quantas retransmissões forem definidas por usuário
            For retransmissao = 1 To gbytNumRetrans + 1

                'Toca Img de Tx/Rx
                Call sub_RxTxImg(False)

                'Comando para enviar e receber mensagem com o transmissor, com checagem dos valores lidos.
                If Not MCO_FunboolEnvRecDado(CByte(retransmissao), strTXRXBuffer, strMsgRecv, nTipoFim, False, 100) Then
                    ' When MCO_FunboolEnvRecDado returns False, the whole download stops at once
                    ' with no further attempts.
                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo VaiSimbora
                End If

                ' For connection types below 2, DoEvents lets the UI process pending events
                ' between attempts.
                If gbytTipoConexao < 2 Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before MCO_funbool_ComparaCRC
                ' checks it.
                Call MCO_Sub_GeraCRC_TCP_Com(strMsgRecv)

                'Checa validade da mensagem recebida e ajusta operador intRetrans de acordo com o número de retransmissões configuradas.
                If Len(strMsgRecv) > 2 Then
                    ' A CRC-valid normal reply moves on to the next buffer. A reply of 0x90, the
                    ' function 16 exception code, shows its exception byte and stops the download.
                    ' A reply that fails the CRC check also stops at once; only replies of two
                    ' bytes or fewer are tried again.
                    If MCO_funbool_ComparaCRC(strMsgRecv) Then
                        If Asc(Mid(strMsgRecv, 2, 1)) <> &H90 Then
                            Exit For
                        ElseIf Asc(Mid(strMsgRecv, 2, 1)) = &H90 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strMsgRecv, 3, 1)) & "", vbInformation)
                        End If
                        System.Windows.Forms.Application.UseWaitCursor = False

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        GoTo VaiSimbora
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        System.Windows.Forms.Application.UseWaitCursor = False

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        GoTo VaiSimbora
                    End If
                End If

                ' If the last of the gbytNumRetrans + 1 attempts gives no usable reply, the
                ' download stops with message 99.
                If retransmissao > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False

                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo VaiSimbora

                End If
            Next
        Next

        intCount += 1
        Call sub_UpdatePrgBar(intCount, False)
        frmMain.sbStatusBar_Panel3.Value = intCount

        'Verifica versão do firmware
        Dim majorVer As Integer = 0
        Dim minorVer As Integer = 0
        Dim internalVer As Integer = 0
        FunGetFirmwareVersion(majorVer, minorVer, internalVer)
        ' The test holds for a major version above 1, or for major version 1 with a minor version
        ' of 0 or more. That firmware takes the name and time stamp as a function 16 write to
        ' address 0xAAAA, with a register count of half the text length. Other firmware takes the
        ' device ID, the letter A and the raw text.
        If (majorVer > 1) Or ((majorVer = 1) And (minorVer >= 0)) Then
            strTXRXBuffer = System.Convert.ToString(Chr(gbytID)) & Chr(&H10) & Chr(&HAA) & Chr(&HAA) & Chr(CInt(Len(strVersionAndDateTime) / 2 / 256)) & Chr(CInt(Len(strVersionAndDateTime) / 2 Mod 256)) & Chr(Len(strVersionAndDateTime)) & strVersionAndDateTime
            nTipoFim = 6
        Else
            strTXRXBuffer = Chr(gbytID) & "A" & strVersionAndDateTime
            nTipoFim = 4
        End If

        strMsgRecv = ""
        'realiza quantas retransmissões forem definidas por usuário
        For retransmissao = 1 To gbytNumRetrans + 1

            'Toca Img de Tx/Rx
            Call sub_RxTxImg(False)

            'Comando para enviar e receber mensagem com o transmissor, com checagem dos valores lidos.
            If Not MCO_FunboolEnvRecDado(CByte(retransmissao), strTXRXBuffer, strMsgRecv, nTipoFim, False, 200) Then
                Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                GoTo VaiSimbora
            End If

            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strMsgRecv)

            'Checa validade da mensagem recebida e ajusta operador intRetrans de acordo com o número de retransmissões configuradas.
            If Len(strMsgRecv) > 2 Then
                If MCO_funbool_ComparaCRC(strMsgRecv) Then
                    ' A CRC-valid reply is accepted unless its second byte is 0xC1 or 0x90. 0xC1
                    ' counts as a failed attempt; 0x90 shows its exception code and ends the
                    ' download.
                    If Asc(Mid(strMsgRecv, 2, 1)) <> &HC1 And Asc(Mid(strMsgRecv, 2, 1)) <> &H90 Then
                        Exit For
                    ElseIf Asc(Mid(strMsgRecv, 2, 1)) = &H90 Then
                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strMsgRecv, 3, 1)) & "", vbInformation)
                        System.Windows.Forms.Application.UseWaitCursor = False

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        GoTo VaiSimbora
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False

                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo VaiSimbora
                End If
            End If

            ' As in the register loop, attempts that run out without an accepted reply end with
            ' message 99, and this includes repeated 0xC1 replies.
            If retransmissao > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                System.Windows.Forms.Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                GoTo VaiSimbora

            End If
        Next

        ' This line is reached only after every frame was accepted, and it is the only path that
        ' returns True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DownConfigWTC211 = True
        System.Windows.Forms.Application.UseWaitCursor = False

' Abort paths jump here after closing the progress UI. They return the initial False and skip the
' error handler.
VaiSimbora:

        Exit Function


' This handler is reached only through On Error. The Exit Function above keeps both normal and
' aborted runs from falling into it.
ErroDown:
        MsgBox(GetStrings(99 + gintLanguage))
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

    End Function
#End Region

#Region "Atualizando DB Canal - WTC211"

    ''' <summary>
    ''' Saves the WTC211 configuration form to the database when that form is open. The name test is
    ''' case-insensitive under Option Compare Text. The save is called on the frmWTC211_Config
    ''' default instance, once for each open form with that name.
    ''' </summary>
    Sub Mod_AtualizaDBCanalWTC211()

        Dim frm As Form
        For Each frm In My.Application.OpenForms
            If frm.Name = "frmWTC211_Config" Then
                frmWTC211_Config.FunBlnSalvarConfigDB_WTC211()
            End If
        Next

    End Sub

#End Region

#Region "FunBlnUploadConfigWTC211"
    ''' <summary>
    ''' Reads the device's full register map into &lt;name&gt;_Modbus by offset, then converts it
    ''' into WTC211_Config. It returns True when every page was read and the conversion succeeded.
    ''' Any communication abort returns False with the progress UI closed, and the request and reply
    ''' are logged when a reply was received.
    ''' </summary>
    Function FunBlnUploadConfigWTC211() As Boolean
        Dim strMsgRecv As String
        Dim strMsgSend As String
        Dim blnError As Boolean = False
        Dim intRetry As Integer
        Dim intPage As Integer
        Dim intTotalRecord As Integer
        Dim intPageCount As Integer
        Dim intLastPage As Integer
        Dim intAddr As Integer
        Dim intCurrent As Integer
        Dim intCount As Integer
        Dim intProgress As Integer
        Dim intStart As Integer
        Dim intEnd As Integer
        Dim mRsTable As DAO.Recordset
        Dim intCount1 As Integer
        Dim intContador As Integer
        Dim intRecord As Integer
        Dim intTemp As Integer
        Dim strReadBuffer As String
        Dim strSQLConfig As String
        Dim strStatus As String

        FunBlnUploadConfigWTC211 = False


        ' gblnUpload is set here and is not cleared by this function.
        gblnUpload = True


        'Tratativa para paridade tanto de conexão serial ou Ethernet
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnError = False
        strStatus = vbNullString
        ' A port problem found here stops the upload before the progress form opens, and the
        ' polling flag is cleared.
        Call MCO_SubChecaPortaCom(blnError, strStatus)
        If blnError Then
            MsgBox(strStatus, MsgBoxStyle.Critical, gcstPrgExcp)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            GoTo VaiSimbora
        End If

        ' Connection types below 2 configure the serial port from the saved baud rate, port string
        ' and port number. Type 2 opens the Ethernet connection instead.
        If gbytTipoConexao < 2 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                GoTo VaiSimbora
            End If
        ElseIf gbytTipoConexao = 2 Then
            Call sub_ConnectEneth()
        End If

        System.Windows.Forms.Application.UseWaitCursor = True

        Call frmPrgBar.Show()

        'Fecha tela para não sobrepor tag configuração com o upload
        If MGE_CheckIsFormOpened("frmWTC211_Config") Then
            frmWTC211_Config.Close()
        End If

        Call sub_EnableImg(True)

        Call frmPrgBar.Show()
        frmPrgBar.imgRXOff.BringToFront()

        frmMain.sbStatusBar_Panel3.Visible = True

        'Cria QUERY

        Dim Df7M1Uploadfunc As Integer = 0

        Dim intIDEnable As Integer
        Dim strNomeEqui As String = ""
        Sub_GetIDandNomeEqui(intIDEnable, strNomeEqui)
        strSQLConfig = "SELECT * FROM [" & strNomeEqui & "_Modbus] ORDER BY Offset ASC; "
        ' Only the row count of this table is used here; it decides how many registers are
        ' requested.
        mRsTable = gdbTrab.OpenRecordset(strSQLConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Busca o número e registros
        If Not mRsTable.EOF Then
            mRsTable.MoveFirst()
            mRsTable.MoveLast(0)
            intTotalRecord = mRsTable.RecordCount()
        End If
        If Not mRsTable.EOF Then mRsTable.MoveFirst()
        mRsTable.Close()
        strReadBuffer = Nothing

        ' Each page holds 100 registers. For example, 250 rows give 3 pages, the last asking for
        ' 50. 200 rows give 3 pages with a remainder of 0, which the adjustment below turns into 2
        ' full pages.
        intPageCount = (intTotalRecord \ 100) + 1
        intLastPage = (intTotalRecord Mod 100)

        Call sub_SettingPartProg(2, intPageCount)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intPageCount

        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' When there is one page and no remainder (no rows at all), nothing changes here, and a
        ' single request for 0 registers is sent.
        If intLastPage = 0 And intPageCount <> 1 Then
            intPageCount = intPageCount - 1
            intLastPage = 100
        End If

        'realiza quantas retransmissões forem definidas pelo usuário
        For intPage = 1 To intPageCount

            ' Every page except the last asks for 100 registers starting at (page - 1) * 100; the
            ' last page asks for intLastPage registers. The start is split into high and low
            ' bytes, so page 4 starts at 300 and is sent as 1 and 44.
            If intPage <= (intPageCount - 1) Then
                intStart = ((intPage - 1) * 100) \ 256
                intEnd = ((intPage - 1) * 100) Mod 256
                intAddr = CInt(0)
                intCurrent = 100
                ' The frame follows Modbus function 3 (read holding registers): device ID, 0x03,
                ' start high and low, count high and low. intAddr is the count's high byte and is
                ' always 0 here.
                strMsgSend = System.Convert.ToString(Chr(gbytID)) & Chr(&H3) & System.Convert.ToString(Chr(intStart)) & System.Convert.ToString(Chr(intEnd)) & System.Convert.ToString(Chr(intAddr)) & System.Convert.ToString(Chr(intCurrent))
            Else
                If intPageCount = 1 And intLastPage <> 0 Then
                    intStart = ((intPage - 1) * 100) \ 256
                    intEnd = ((intPage - 1) * 100) Mod 256
                Else 'se intpage = intpagecount - 1 and and intlastpage<>0
                    intStart = ((intPage - 1) * 100) \ 256
                    intEnd = ((intPage - 1) * 100) Mod 256
                End If

                intAddr = CInt(0)
                intCurrent = CInt(intLastPage)
                strMsgSend = System.Convert.ToString(Chr(gbytID)) & Chr(&H3) & System.Convert.ToString(Chr(intStart)) & System.Convert.ToString(Chr(intEnd)) & System.Convert.ToString(Chr(intAddr)) & System.Convert.ToString(Chr(intCurrent))
            End If

            'O valor '5' do Addr é para definir a posição até onde o algoritmo deverá percorrer para a verificação de CCs

            Dim aux As Short = CShort((((intAddr * 256) + intCurrent) * 2) + 5)

            intProgress += 1
            Call sub_UpdatePrgBar(intProgress, False)
            frmMain.sbStatusBar_Panel3.Value = intProgress
            ' aux equals the byte length of a full function 3 reply: 1 ID byte + 1 function byte +
            ' 1 byte count + 2 bytes per register + 2 CRC bytes, so 100 registers give 205. It is
            ' sent along with the request, and each page gets gbytNumRetrans + 1 attempts.
            For intRetry = 1 To (gbytNumRetrans + 1)
                strMsgRecv = Nothing
                Call sub_RxTxImg(False)

                'Comando para enviar e receber mensagem com o transmissor, com checagem dos valores lidos.
                If Not MCO_FunboolEnvRecDado(CByte(intRetry), strMsgSend, strMsgRecv, aux, False, 100) Then
                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    GoTo VaiSimbora
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(strMsgRecv)

                If Len(strMsgRecv) > 2 Then
                    If MCO_funbool_ComparaCRC(strMsgRecv) Then
                        ' A CRC-valid reply other than 0x83, the function 3 exception code, is
                        ' treated as data. Byte 3 holds the byte count, and the data starts at
                        ' byte 4.
                        If Asc(Mid(strMsgRecv, 2, 1)) <> &H83 Then
                            intCount = (intPage - 1) * 100
                            intCount1 = Asc(Mid(strMsgRecv, 3, 1))
                            strMsgRecv = Mid(strMsgRecv, 4, intCount1)

                            ' The data covers offsets intCount to intCount + count/2 - 1. For
                            ' example, page 2 with 200 data bytes covers offsets 100 to 199, and
                            ' only rows in that range are rewritten.
                            intRecord = CInt(intCount + ((intCount1) / 2) - 1)
                            strSQLConfig = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Offset >= " & intCount & " AND Offset <= " & intRecord & " ORDER BY Offset ASC ;"
                            mRsTable = gdbTrab.OpenRecordset(strSQLConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If Not mRsTable.EOF Then
                                ' Rows are filled in ascending Offset order, two bytes per row.
                                ' The n-th row in the range takes data bytes 2n-1 and 2n as a
                                ' big-endian unsigned word from 0 to 65535.
                                intContador = 1
                                Do While Not mRsTable.EOF
                                    mRsTable.Edit()
                                    'Pega os valores Ids.
                                    If StrComp(mRsTable.Fields("Mnemonico").Value, "PD0", vbTextCompare) = 0 Then
                                        ' The PD0 word is kept across pages and later passed to
                                        ' Mod_Funbool_UpdateUploadWTC211 as the default decimal
                                        ' point. If no page contains PD0, it stays 0.
                                        Df7M1Uploadfunc = CInt((Asc(Mid(strMsgRecv, intContador, 1)) * 256) + Asc(Mid(strMsgRecv, intContador + 1, 1)))
                                    End If

                                    intTemp = CInt((Asc(Mid(strMsgRecv, intContador, 1)) * 256) + Asc(Mid(strMsgRecv, intContador + 1, 1)))

                                    mRsTable.Fields("Valor").Value = intTemp
                                    intContador = intContador + 2
                                    'Grava dados
                                    mRsTable.Update()
                                    'Move buffer
                                    mRsTable.MoveNext()
                                Loop
                            End If
                            mRsTable.Close()
                            ' The retry loop ends once a page is stored, so a successful page is
                            ' read only once.
                            Exit For

                        ElseIf Asc(Mid(strMsgRecv, 2, 1)) = &H83 Then
                            ' On an exception reply, the exception byte is shown and both the
                            ' request and the reply are logged before the upload stops.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strMsgRecv, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", vbCritical)

                            Call frmPrgBar.Close()
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False

                            'Arquivo Log
                            Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMsgSend))
                            Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strMsgRecv))

                            GoTo VaiSimbora

                        End If
                    Else
                        ' A CRC failure stops the upload at once instead of trying again.
                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), vbCritical)

                        Call frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False

                        'Arquivo Log
                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMsgSend))
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strMsgRecv))

                        GoTo VaiSimbora
                    End If

                End If


                ' Only replies of two bytes or fewer reach this point. After gbytNumRetrans + 1
                ' attempts, the upload stops.
                If intRetry > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), vbCritical)

                    Call frmPrgBar.Close()

                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False

                    'Arquivo Log
                    Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMsgSend))
                    Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strMsgRecv))

                    GoTo VaiSimbora
                End If
            Next intRetry
        Next intPage

        'Atualiza o valor no vbd.

        If Not Mod_Funbool_UpdateUploadWTC211(Df7M1Uploadfunc) Then
            ' The conversion runs only after all pages were read. If it fails, the raw words
            ' already written to the _Modbus table stay there and the result is False.
            Call MsgBox(GetStrings(110 + gintLanguage), vbCritical)
            frmMain.sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigWTC211 = False
        Else
            FunBlnUploadConfigWTC211 = True

        End If

        'Escreve na barra que está offline
        frmMain.stBarLblOnOff.Text = "Offline"

        ' The status text is set to Offline above whichever way the conversion ends, and the
        ' progress UI is closed here.
        Call frmPrgBar.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False

' Abort paths jump here with the result still False and the status text unchanged.
VaiSimbora:

        Exit Function
    End Function
#End Region

#Region "Get Offset WTC211"

    '=================================================================================================================================================================
    '= Name:           MDBFunInt_GetOffsetWTC211.      Function, Garravel (Modulo MDB)                                                                              =
    '= Description:    Function was made to return Offset value to be used on the vbdTag insert function.                                                           =
    '=                 Returns INT value in case of action done , -1 otherwise.                                                                                    =
    '= Parameters:     pStrMnemonico : Tag Mnemonico used to search.                                                                                               =
    '=================================================================================================================================================================
    Function MDBFunInt_GetOffsetWTC211(ByVal pstrMnemonico As String) As Integer

        ' Each call opens a new connection to the Jet database file under gstrAppPathDB and
        ' disposes of it before returning normally. Any exception, including a missing file,
        ' returns -1.
        Try
            Dim vCn As New OleDb.OleDbConnection
            Dim vCm As New OleDb.OleDbCommand
            Dim vDR As OleDb.OleDbDataReader

            vCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            If vCn.State = ConnectionState.Closed Then
                vCn.Open()
            End If

            vCm.Connection = vCn
            ' OLE DB binds ? placeholders by position, so the parameter name added below plays no
            ' part in binding. The mnemonic is never spliced into the SQL text.
            vCm.CommandText = "SELECT * FROM [WTC211_Config] WHERE Mnemonico = ?; "
            vCm.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)

            vDR = vCm.ExecuteReader()
            ' With no matching row, Read returns False and -1 is returned. When several rows
            ' match, the first row's offset is returned.
            If vDR.Read() AndAlso Not IsDBNull(vDR("Offset")) Then
                ' A matching row whose Offset is null also returns -1, the same result as no row.
                MDBFunInt_GetOffsetWTC211 = vDR("Offset")
            Else
                MDBFunInt_GetOffsetWTC211 = -1
            End If

            vDR.Close()
            vCm.Dispose()
            vCn.Dispose()

        Catch ex As Exception
            MDBFunInt_GetOffsetWTC211 = -1
        End Try

    End Function

#End Region


End Module
