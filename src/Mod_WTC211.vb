' Moves WTC211 configuration between the database and the device over Modbus, in both directions.
' Upload reads holding registers with function 3 in blocks of up to 100, stores each raw 16-bit
' word in the Modbus table row of the same Offset, and then Mod_Funbool_UpdateUploadWTC211 turns
' those words into signed, decimal-scaled values in WTC211_Config. Download takes the writable
' Config rows in Offset order and reverses that scaling into 16-bit words. It groups consecutive
' offsets into function 16 block writes and ends with a name-and-date history record whose frame
' depends on the firmware version. Both transfers share gdbTrab, the progress form and status bar,
' and one attempt pattern: up to gbytNumRetrans + 1 tries per frame, each reply CRC-checked and
' tested for a Modbus exception code.
Option Compare Text

Imports System.Threading

Module Mod_WTC211

    ''' <summary>
    ''' Converts the raw register words copied by the upload into the values kept in WTC211_Config.
    ''' For every WTC211_Modbus row, the first Config row with the same Modbus_End receives the
    ''' word, made signed and, when flagged, divided by a power of ten. Returns True when the whole
    ''' pass ends without an exception. On an exception it closes the open Config recordset and
    ''' returns False, and rows already updated stay changed.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWTC211(ByVal pintPontoDecimal As Integer) As Boolean
        ' Declared outside the Try so the Catch block can close it.
        Dim rsWTC211_Config As DAO.Recordset = Nothing
        Try
            Mod_Funbool_UpdateUploadWTC211 = True

            Dim rsModbus As DAO.Recordset
            Dim qdfPD As DAO.QueryDef
            Dim rsPD As DAO.Recordset
            Dim strCalculoValor As String = ""
            Dim intValorDecimal As Integer
            Dim intValorInt As Integer
            Dim intValorFloat As Integer
            Dim intValorBoolean As Integer
            Dim varSQL As String
            Dim varValorOffset As String

            rsModbus = gdbTrab.OpenRecordset("WTC211_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' One parameterized query is built once and reopened for each flagged row to fetch
            ' that row's channel decimal setting.
            qdfPD = gdbTrab.CreateQueryDef("", "PARAMETERS pMne Text ( 255 ); SELECT Valor FROM WTC211_Modbus WHERE Mnemonico = pMne ;")
            If rsModbus.EOF = False Then
                While rsModbus.EOF = False
                    ' Modbus_End is concatenated without quotes, so it is treated as a numeric
                    ' field; a Modbus row with no matching Config row is skipped without error.
                    rsWTC211_Config = gdbTrab.OpenRecordset("SELECT * FROM WTC211_Config WHERE Modbus_End = " & rsModbus!Modbus_End & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If rsWTC211_Config.EOF = False Then
                        rsWTC211_Config.Edit()
                        ' The raw word is copied first and then overwritten in place by the
                        ' conversion below; nothing is saved until Update.
                        rsWTC211_Config!Valor = rsModbus!Valor
                        ' Only rows flagged Tempontodecimal are divided by the decimal-point
                        ' setting of their channel (PD0 to PD4 of WTC211_Modbus, by the row's Canal,
                        ' as the download scales them; pintPontoDecimal if that row is missing). It
                        ' must be 0 to 4; any other value leaves the raw word unscaled.
                        If rsWTC211_Config!Tempontodecimal Then
                            intValorDecimal = pintPontoDecimal
                            ' Example: Canal 3 looks up the row with mnemonic PD2.
                            qdfPD.Parameters("pMne").Value = "PD" & (rsModbus!Canal - 1)
                            rsPD = qdfPD.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                            If rsPD.EOF = False Then intValorDecimal = rsPD!Valor
                            rsPD.Close()
                            Select Case intValorDecimal
                                Case 0
                                    ' Raw words below 32768 are taken as positive, the others as negative.
                                    If rsWTC211_Config!Valor < 32768 Then
                                        rsWTC211_Config!Valor = rsWTC211_Config!Valor / 1
                                    Else
                                        rsWTC211_Config!Valor = (((65536 - rsWTC211_Config!Valor) / 1) * -1)
                                    End If
                                    ' Each case rounds to as many places as its divisor has zeros,
                                    ' so the stored value carries no more decimals than the
                                    ' setting allows.
                                    rsWTC211_Config!Valor = Math.Round(rsWTC211_Config!Valor, 0)
                                ' Example: raw 1234 with setting 1 gives 123.4; raw 65526 gives
                                ' (65536 - 65526) / 10 * -1 = -1.
                                Case 1
                                    If rsWTC211_Config!Valor < 32768 Then
                                        rsWTC211_Config!Valor = rsWTC211_Config!Valor / 10
                                    Else
                                        rsWTC211_Config!Valor = (((65536 - rsWTC211_Config!Valor) / 10) * -1)
                                    End If
                                    rsWTC211_Config!Valor = Math.Round(rsWTC211_Config!Valor, 1)
                                ' Example: raw 1234 becomes 12.34; raw 64302 becomes (65536 -
                                ' 64302) / 100 * -1 = -12.34.
                                Case 2
                                    If rsWTC211_Config!Valor < 32768 Then
                                        rsWTC211_Config!Valor = rsWTC211_Config!Valor / 100
                                    Else
                                        rsWTC211_Config!Valor = (((65536 - rsWTC211_Config!Valor) / 100) * -1)
                                    End If
                                    rsWTC211_Config!Valor = Math.Round(rsWTC211_Config!Valor, 2)
                                Case 3
                                    If rsWTC211_Config!Valor < 32768 Then
                                        rsWTC211_Config!Valor = rsWTC211_Config!Valor / 1000
                                    Else
                                        rsWTC211_Config!Valor = (((65536 - rsWTC211_Config!Valor) / 1000) * -1)
                                    End If
                                    rsWTC211_Config!Valor = Math.Round(rsWTC211_Config!Valor, 3)
                                Case 4
                                    If rsWTC211_Config!Valor < 32768 Then
                                        rsWTC211_Config!Valor = rsWTC211_Config!Valor / 10000
                                    Else
                                        rsWTC211_Config!Valor = (((65536 - rsWTC211_Config!Valor) / 10000) * -1)
                                    End If
                                    rsWTC211_Config!Valor = Math.Round(rsWTC211_Config!Valor, 4)
                            End Select

                        Else
                            ' Unflagged rows are only made signed: 65535 becomes -1, 32767 stays
                            ' 32767.
                            If rsWTC211_Config!Valor < 32768 Then
                                rsWTC211_Config!Valor = rsWTC211_Config!Valor / 1
                            Else
                                rsWTC211_Config!Valor = (65536 - rsWTC211_Config!Valor) * -1
                            End If
                            rsWTC211_Config!Valor = Math.Round(rsWTC211_Config!Valor, 0)
                        End If

                        rsWTC211_Config.Update()
                    End If
                    ' The Config recordset is closed and cleared on every pass, so the Catch block
                    ' only ever closes one that is still open.
                    rsWTC211_Config.Close()
                    rsWTC211_Config = Nothing
                    rsModbus.MoveNext()
                End While
            End If
            rsModbus.Close()
        Catch Exc As Exception
            If rsWTC211_Config IsNot Nothing Then rsWTC211_Config.Close()
            Mod_Funbool_UpdateUploadWTC211 = False
        End Try
    End Function

    ''' <summary>
    ''' Writes psngValue into Valor of every Config row with the given mnemonic. The value goes into
    ''' the SQL as quoted text, and the mnemonic's quotes are doubled so it stays one string
    ''' literal. Returns 1 whenever Execute raises nothing, including when no row matches, and 0 on
    ''' an exception.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigWTC211(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try
            MDBFunInt_UpdateConfigWTC211 = 1
            gdbTrab.Execute("UPDATE WTC211_Config SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch Exc As Exception
            MDBFunInt_UpdateConfigWTC211 = 0
        End Try

    End Function


    ''' <summary>
    ''' Sends the writable configuration (rows with Escrita = -1) from the &lt;name&gt;_Config table
    ''' to the device and records the download in its history. Returns True only when every block
    ''' write and the history write got an accepted reply. A failed send, CRC mismatch, Modbus
    ''' exception, exhausted attempts or runtime error shows a message, hides the progress UI and
    ''' returns False.
    ''' </summary>
    Public Function FunBln_DownConfigWTC211() As Boolean

        Dim rsFind As DAO.Recordset
        Dim intCount As Integer = 0
        Dim intContEnvioGrupo As Integer = 0
        Dim intContEnvioConfiguracao As Integer = 0
        Dim intPosGrupo As Integer = 0
        Dim strBufferIn As String = CStr(0)
        Dim strCommand As String = CStr(0)
        Dim strCommandDBHistorico As String = CStr(0)
        Dim strBufferPart As String = CStr(0)
        Dim strNomeEquip As String
        Dim intIDEquip As Integer
        Dim strSQL As String = CStr(0)
        Dim strHoraData As String = ""
        Dim lngInstanteDownload As Long

        '----------------------------------------------------
        'Septembro 2006 - Melhoria de Performance: Download gera muitos rx/tx 

        '# resultado do cálculo do ponto decimal = até 4 dígitos
        Dim intA As Integer
        Dim intB As Integer
        Dim intC As Integer
        Dim intD As Integer
        Dim intTimeOut As Integer

        Dim sngResult As Single 'valor para ponto decimal após conversão inteiro para _
        'float decimal ou COMFATOR de 4 dígitos antes do envio da configuração do WTC211
        Dim sngValue As Single 'valor da tabela ou calculado inteiro para float _
        'sem fator, que vai ser convertido para ponto decimal na função FunConvPoint()

        Dim strConfig() As String '() do frame de envio = bytes de dados
        Dim intLinha As Integer
        Dim intColuna As Integer
        Dim strCommandDownload As String
        Dim intByteLSB As Integer
        Dim intByteMSB As Integer
        Dim intQtdeReg As Integer
        Dim intOffset As Integer
        Dim intCoilsTotal As Integer
        Dim intPosCoils As Integer
        Dim boolNewOffset As Boolean
        Dim intHistorico_LoadConfig As Integer
        Dim intOffSetConta As Integer
        Dim intcontaBytesCoil As Integer
        Dim intcontaBytes As Integer

        Dim intFirmware_LSB As Integer
        Dim intFirmware_MSB As Integer
        Dim intLEDs_MSB As Integer

        Dim intDec As Integer
        Dim blnRetEnvio As Boolean

        '############## fIM ###########################

        On Error GoTo errTratar

        FunBln_DownConfigWTC211 = False

        Application.UseWaitCursor = True


        Call Sub_GetConfigurationNameAndDataTime(strNomeEquip, strHoraData)

        ' strHoraData becomes the equipment name followed by the date-time text; this combined
        ' string is the payload of the history frame sent last.
        strHoraData = strNomeEquip & strHoraData

        ' strNomeEquip is filled again here, and this value names the tables queried below;
        ' intIDEquip selects the decimal-point rules.
        Call Sub_GetIDandNomeEqui(intIDEquip, strNomeEquip)

        ' Ordering by Offset is required: the packing loop relies on it to detect runs of
        ' consecutive registers.
        strCommand = "SELECT * FROM " & strNomeEquip & "_Config Where Escrita = -1 ORDER BY Offset ASC; "
        intHistorico_LoadConfig = 2

        Dim btLB_Erro As Byte = 0 'Está inicializada como vbFalse

        '1. setar o flag de leitura de grupos para FALSE
        rsFind = gdbTrab.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim intNumTot As Integer = 0
        If rsFind.EOF = False Then
            rsFind.MoveLast()
            intNumTot = rsFind.RecordCount
            rsFind.MoveFirst()
        End If
        rsFind.Close()

        '----------------------------------------------------
        'Septembro 2006 - Melhoria de Performance: Download gera muitos rx/tx 

        Dim sngDec As Single = 0.0

        '----------------------------------------------------
        'Septembro 2006 - Melhoria de Performance: Download gera muitos rx/tx 

        'ler apenas um byte  da BD e passar diretamente para o rotina de correção

        Application.UseWaitCursor = True
        ' The progress form is shown before the packing pass, but its range is set only after all
        ' blocks are counted.
        frmPrgBar.Show()
        Call sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        '----------------------------------------------------------
        'SetembroMarco 2009 - Melhoria de Performance:
        'intPosGrupo = Download de todos Grupos (Nº total de Grupos)
        rsFind = gdbTrab.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Enviar o comando sempre que completar o Nº de Registros de um grupo ou,
        'no último registro do último grupo visivel para este equipamento.  
        intPosGrupo = 0

        'calcula ponto decimal p/ todos valores
        Dim bytPD(intIDEquip) As Integer

        ' Equipment ID 31 keeps one decimal-point setting per channel, PD0 to PD4, in bytPD (sized
        ' to intIDEquip, so indices 0 to 4 exist). Other IDs use only PD0, held in sngDec, for
        ' every flagged row.
        If intIDEquip = 31 Then
            For intC = 0 To 4
                strCommand = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE Mnemonico =  'PD" & intC & "'"
                ' Each PD value read from Trab.mdb is converted to Integer when stored in the
                ' array.
                bytPD(intC) = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            Next
        Else
            strCommand = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE Mnemonico = 'PD0' ;"
            sngDec = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
        End If


        Dim sngPD As Single = 0.0

        '----END-----------------------------------------------

        Dim strAddData(0) As String
        'setar o flag de leitura de grupos para TRUE 
        '1.carrega configuração do dispositivo
        strCommand = "SELECT * FROM " & strNomeEquip & "_Config Where Escrita = -1 ORDER BY Offset ASC; "


        ' The recordset opened above is closed here and reopened with the same query, so the
        ' packing pass starts from the first row.
        rsFind.Close()
        rsFind = gdbTrab.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' boolNewOffset makes the first row write its own offset as the 2-byte header of the first
        ' block; later blocks get their header when a gap is found.
        boolNewOffset = True 'essa é default para offset que não são predefinidos.
        'portanto, aparentemente, vamos garantir que o primeiro registro ligado ao modbus começa com um offset par
        intContEnvioConfiguracao = 0
        intContEnvioGrupo = 0
        intPosCoils = 0

        strBufferPart = ""

        ' Each element of strAddData holds one block: a 2-byte big-endian start offset followed by
        ' a 2-byte big-endian word per register. Example: rows at offsets 14, 15 and 16 give one
        ' 8-character element; a row at 20 next starts a new element with header bytes 0 and 20.
        While rsFind.EOF = False
            intPosCoils = rsFind.Fields("Offset").Value

            If intPosCoils = 15 Then
                intPosCoils = 15
            End If

            ' A null Valor is sent as 0.
            If Not IsDBNull(rsFind.Fields("Valor").Value) Then
                sngValue = rsFind.Fields("Valor").Value
            Else
                sngValue = 0
            End If

            ' Stored values at or above 32768 are read as unsigned words and made negative first,
            ' so raw and already signed stored values both enter the scaling as signed numbers.
            If sngValue < 32768 Then
                sngValue = sngValue
            Else
                sngValue = (65536 - sngValue) * (-1)
            End If
            If rsFind.Fields("TemPontoDecimal").Value Then
                If intIDEquip = 31 Then
                    intDec = 0
                    ' VB evaluates And before Or, so each test is a range check or-ed with single
                    ' offsets. Flagged rows whose offset matches no list keep intDec 0 and are
                    ' sent unscaled.
                    If rsFind.Fields("offset").Value >= 14 And rsFind.Fields("offset").Value <= 24 Or _
                        rsFind.Fields("offset").Value = 56 Or _
                        rsFind.Fields("offset").Value = 66 Or _
                        rsFind.Fields("offset").Value = 81 Or _
                        rsFind.Fields("offset").Value = 91 Or _
                        rsFind.Fields("offset").Value = 0 Then
                        intDec = bytPD(0)
                    ElseIf rsFind.Fields("offset").Value >= 25 And rsFind.Fields("offset").Value <= 32 Or _
                            rsFind.Fields("offset").Value = 57 Or _
                            rsFind.Fields("offset").Value = 67 Or _
                            rsFind.Fields("offset").Value = 82 Or _
                            rsFind.Fields("offset").Value = 92 Or _
                            rsFind.Fields("offset").Value = 1 Then
                        intDec = bytPD(1)
                    ElseIf rsFind.Fields("offset").Value >= 33 And rsFind.Fields("offset").Value <= 40 Or _
                        rsFind.Fields("offset").Value = 58 Or _
                        rsFind.Fields("offset").Value = 68 Or _
                        rsFind.Fields("offset").Value = 83 Or _
                        rsFind.Fields("offset").Value = 93 Or _
                        rsFind.Fields("offset").Value = 2 Then
                        intDec = bytPD(2)
                    ElseIf rsFind.Fields("offset").Value >= 41 And rsFind.Fields("offset").Value <= 48 Or _
                        rsFind.Fields("offset").Value = 59 Or _
                        rsFind.Fields("offset").Value = 69 Or _
                        rsFind.Fields("offset").Value = 84 Or _
                        rsFind.Fields("offset").Value = 94 Or _
                        rsFind.Fields("offset").Value = 3 Then
                        intDec = bytPD(3)
                    ElseIf rsFind.Fields("offset").Value >= 49 And rsFind.Fields("offset").Value <= 52 Or _
                          rsFind.Fields("offset").Value = 60 Or _
                          rsFind.Fields("offset").Value = 70 Or _
                          rsFind.Fields("offset").Value = 85 Or _
                          rsFind.Fields("offset").Value = 95 Or _
                          rsFind.Fields("offset").Value = 4 Then
                        intDec = bytPD(4)
                    End If
                    ' Scaling multiplies by 10 to the power of the decimal-point setting, the
                    ' reverse of the upload's division; a setting outside 0 to 4 leaves the value
                    ' unscaled. Example: 12.34 with setting 2 becomes 1234, sent as bytes 4 and
                    ' 210.
                    Select Case intDec
                        Case 0
                            sngValue = sngValue * 1
                        Case 1
                            sngValue = sngValue * 10
                        Case 2
                            sngValue = sngValue * 100
                        Case 3
                            sngValue = sngValue * 1000
                        Case 4
                            sngValue = sngValue * 10000

                    End Select
                    ' Negative results are encoded as 16-bit two's complement: -1.0 with setting 1
                    ' becomes -10 and then 65526, the word the upload turns back into -1.
                    If sngValue < 0 Then
                        sngValue = 65536 - (sngValue * -1)
                    End If
                Else
                    ' Here the single PD0 setting applies to every flagged row regardless of
                    ' offset.
                    Select Case sngDec
                        Case 0
                            sngValue = sngValue * 1
                        Case 1
                            sngValue = sngValue * 10
                        Case 2
                            sngValue = sngValue * 100
                        Case 3
                            sngValue = sngValue * 1000
                        Case 4
                            sngValue = sngValue * 10000

                    End Select
                    If sngValue < 0 Then
                        sngValue = 65536 - (sngValue * -1)
                    End If
                End If
            Else
                sngValue = sngValue
                ' Unflagged rows are sent as whole numbers, with negatives wrapped the same way.
                If sngValue < 0 Then
                    sngValue = 65536 - (sngValue * -1)
                End If 'no caso de ser inteiro 
            End If

            If boolNewOffset Then
                boolNewOffset = False
                strBufferPart = Chr(intPosCoils \ 256) & Chr(intPosCoils Mod 256)
            End If

            ' The word is appended high byte first. The element is rewritten after every row, so
            ' the current block is already stored if the loop exits at the end of the table.
            strBufferPart = strBufferPart & Chr(sngValue \ 256) & Chr(sngValue Mod 256)
            strAddData(intContEnvioConfiguracao) = strBufferPart

            rsFind.MoveNext()

            ' Exiting here, before the next Offset is compared, keeps the loop from reading a
            ' field at EOF.
            If rsFind.EOF Then Exit While

            '----------------------------------------------------------------------------------
            'Mudança de registro: se o offset for consecutivo, dado é adicionado na TX 
            '----------------------------------------------------------------------------------

            If intPosCoils = (rsFind.Fields("Offset").Value) - 1 Then
            Else
                'nao houve incremento ou o offset eh repetido
                intContEnvioConfiguracao = intContEnvioConfiguracao + 1

                'necessário incrementar o conteúdo de acordo com nº real de elementos da matriz
                ReDim Preserve strAddData(intContEnvioConfiguracao)

                strBufferPart = Nothing
                ' The new element is started with the next row's offset as its header, and that
                ' row's word is appended on the next pass of the loop.
                intPosCoils = rsFind.Fields("Offset").Value
                strBufferPart = Chr(intPosCoils \ 256) & Chr(intPosCoils Mod 256)
            End If

        End While
        rsFind.Close()

        'i transmite dados para Disp.

        'envia 25%
        Call sub_SettingPartProg(1, intContEnvioConfiguracao + intHistorico_LoadConfig)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        ' With blocks at indices 0 to intContEnvioConfiguracao, the maximum is that last index +
        ' 2, which equals the block count plus one step for the history write.
        frmMain.sbStatusBar_Panel3.Maximum = intContEnvioConfiguracao + intHistorico_LoadConfig
        frmMain.sbStatusBar_Panel3.Visible = True
        lngInstanteDownload = 0

        Dim intItemAddData As Integer
        ' With no writable rows, element 0 stays empty, Asc on its missing first character raises,
        ' and errTratar reports failure.
        For intItemAddData = 0 To intContEnvioConfiguracao
            Call sub_RxTxImg(False)
            lngInstanteDownload = lngInstanteDownload + 1

            Call sub_UpdatePrgBar(lngInstanteDownload, False)
            ' Progress advances once per block, before its first attempt.
            frmMain.sbStatusBar_Panel3.Value = lngInstanteDownload
            ' Pumping events here lets the progress form repaint during the blocking transfer.
            System.Windows.Forms.Application.DoEvents()

            strCommandDownload = ""

            ' The first two characters are the block header written by the packing loop; the rest
            ' is the data.
            intByteMSB = Asc(Mid(strAddData(intItemAddData), 1, 1))
            intByteLSB = Asc(Mid(strAddData(intItemAddData), 2, 1))

            intOffset = (intByteMSB * 256) + intByteLSB
            '# considera qtde = #reg enviados no comando (se for coil °cada byte contem um ligado registro) 
            '0.5 pq cada offset possui dois bytes 
            intQtdeReg = (Len(strAddData(intItemAddData)) / 2) - 1
            '## 2 pelo  MSB e o outro byte pelo LSB(byte Alto) do endereço modbus. 
            '# os dados enviados são multiplos de 2, por exemplo, 'SP' com dois bytes(cada valor 
            '# ocupa 1 byte) 
            intByteLSB = intQtdeReg * 2

            ' Builds a Modbus function 16 (write multiple registers) request: unit ID, 16, start
            ' address, register count, byte count, then the data words. A block of length 2 + 2n
            ' gives n registers and 2n bytes. Example: the 8-character block at offset 14 is sent
            ' with count 3 and byte count 6, and intByteLSB is reused for that byte count.
            strCommandDownload = Chr(gbytID) & Chr(16) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(intQtdeReg \ 256) & Chr(intQtdeReg Mod 256) & Chr(intByteLSB) & Mid(strAddData(intItemAddData), 3)

            ' Passed as the reply length: a function 16 reply echoes unit ID, code, address and
            ' count, then a 2-byte CRC, eight bytes in all.
            intLinha = 8

            ' A 10 ms pause comes before each block.
            System.Threading.Thread.Sleep(10)

            strBufferIn = ""
            '##############################################################################################
            '###############################envia comando####################################
            '##############################################################################################
            For intC = 1 To gbytNumRetrans + 1
                ' Each block gets up to gbytNumRetrans + 1 attempts with a timeout of 100, and the
                ' attempt number is passed to the send routine.
                intTimeOut = 100
                ' A False return from the send routine ends the download at once without trying
                ' again.
                If MCO_FunboolEnvRecDado(CByte(intC), strCommandDownload, _
                                            strBufferIn, intLinha, False, intTimeOut) = False Then 'funçao original envio de bytes nao eng.

                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

                ' Events are pumped only for connection types below 2, the ones the upload opens
                ' as a serial port.
                If gbytTipoConexao < 2 Then
                    System.Windows.Forms.Application.DoEvents()
                End If


                MCO_Sub_GeraCRC_TCP_Com(strBufferIn)


                ' A reply of two characters or fewer is neither accepted nor rejected; the loop
                ' moves to the next attempt unless this was the last one.
                If Len(strBufferIn) > 2 Then

                    If MCO_funbool_ComparaCRC(strBufferIn) Then

                        ' 144 is 16 + 128, the exception form of function 16, and the third byte
                        ' shown to the user is the Modbus exception code. Any other function code
                        ' with a good CRC counts as success.
                        If Not Asc(Mid(strBufferIn, 2, 1)) = 144 Then
                            Exit For
                        Else
                            ' *************************************************
                            '  TrataErro_ModBus
                            ' *************************************************
                            ' Código Erro ModBus:

                            If Asc(Mid(strBufferIn, 2, 1)) = 144 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strBufferIn, 3, 1))) & "", MsgBoxStyle.Information, Nothing)
                            End If
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        ' A CRC mismatch aborts the download instead of retrying.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                'strbufferin vazio
                If intC > gbytNumRetrans Then
                    ' Reached only on the last attempt, after every earlier one got a short or
                    ' empty reply.
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, Nothing)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next 'cont
        Next 'putData(i)

        'vai enviar HISTORICO
        'envia 75%
        lngInstanteDownload = lngInstanteDownload + 1

        Call sub_UpdatePrgBar(lngInstanteDownload, False)
        frmMain.sbStatusBar_Panel3.Value = lngInstanteDownload

        intFirmware_LSB = 0
        intFirmware_MSB = 0
        intLEDs_MSB = 0
        ' Both firmware bytes start at 0, so unless FunGetFirmwareVersion raises them the short
        ' history frame is chosen; its return value is not tested.
        blnRetEnvio = FunGetFirmwareVersion(intFirmware_LSB, intFirmware_MSB, intLEDs_MSB)

        '================================================================================================
        '
        'Cod = 0X10 HISTORICO_LOADCONFIG =  Gravar o historico da conf. de Download
        ' Download/CRC
        '             SD=0x7B, TP=0x10,COD_SUB = 00, Tam Data = yy(1 Byte), qtd Dados= yy Bytes, D1... Dn,CRC
        '================================================================================================
        strBufferPart = ""
        ' Firmware whose high byte is 1 or more gets a function 16 write to address bytes 170,
        ' 170, with register count half the payload length and byte count the full length.
        ' Example: a 20-character payload gives count 10 and byte count 20. Older firmware gets
        ' the unit ID, the letter A and the payload.
        If ((intFirmware_MSB > 1) Or ((intFirmware_MSB = 1) And (intFirmware_LSB >= 0))) Then
            strBufferPart = _
                Chr(gbytID) & "" & Chr(16) & "" & Chr(170) & Chr(170) & Chr(Len(strHoraData) / 2 / 256) & _
                Chr(Len(strHoraData) / 2 Mod 256) & Chr(Len(strHoraData)) & _
                strHoraData
            ' The reply lengths passed are 6 for the register-write form and 4 for the short form.
            intLinha = 6
        Else
            strBufferPart = _
                Chr(gbytID) & "A" & strHoraData
            intLinha = 4
        End If

        intDec = 0
        strBufferIn = ""

        ' Same attempt rules as the block writes. A valid reply whose second byte is 193 is not
        ' accepted, and the frame is sent again until attempts run out; 144 ends the download.
        For intC = 1 To gbytNumRetrans + 1
            ' The history write waits with a timeout of 200, twice that of the block writes.
            intTimeOut = 200
            If MCO_FunboolEnvRecDado(CByte(intC), strBufferPart, _
                strBufferIn, intLinha, False, intTimeOut) = False Then
                Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                    If Not Asc(Mid(strBufferIn, 2, 1)) = 193 And Not Asc(Mid(strBufferIn, 2, 1)) = 144 Then
                        Exit For
                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 144 Then
                        ' *************************************************
                        '  TrataErro_ModBus
                        ' *************************************************
                        ' Código Erro ModBus:
                        MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strBufferIn, 3, 1))) & "", MsgBoxStyle.Information, Nothing)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            'strbufferin vazio
            If intC > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, Nothing)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next


        ' Only this path restores the UI and returns True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DownConfigWTC211 = True
        Application.UseWaitCursor = False
        Exit Function
' Any runtime error in the function lands here, including recordset and Asc failures; the result
' stays False as set at the start.
errTratar:
        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly, Nothing)
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function
    ''' <summary>
    ''' Makes each open form named frmWTC211_Config save its fields to the database, calling through
    ''' the default frmWTC211_Config instance rather than the loop variable f.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWTC211()

        For Each f As Form In My.Application.OpenForms
            Select Case f.Name
                Case "frmWTC211_Config"
                    With frmWTC211_Config
                        .FunBlnSalvarConfigDB_WTC211()
                    End With
            End Select
        Next


    End Sub

    ''' <summary>
    ''' Reads every register listed in &lt;name&gt;_Modbus from the device with function 3, stores
    ''' each raw word in the row of the same Offset, and then calls Mod_Funbool_UpdateUploadWTC211,
    ''' which works on the WTC211_Modbus and WTC211_Config tables by name. Returns True only when
    ''' all reads succeed and that conversion reports success. A failed send, CRC mismatch,
    ''' exception reply or exhausted attempts shows a message and returns False.
    ''' </summary>
    Public Function FunBlnUploadConfigWTC211() As Boolean
        Dim boolRet As Boolean = False
        Dim intContEnvioConfiguracao As Integer = 0
        Dim intContEnvioGrupo As Integer = 0
        Dim intPosGrupo As Integer = 0
        Dim intTotSPAlarme As Integer = 0
        Dim intCont As Integer = 0 'índice de registro de alarmes de setpoints
        Dim intRetrans As Integer = 0 'retransmissão de envio de grupo
        Dim intOffset_MSB As Integer = 0
        Dim intOffset_LSB As Integer = 0
        Dim intNumBytes As Integer = 0
        Dim intCodSub As Integer = 0 'código da função de info

        Dim intRecebAlarme As Integer = 0
        Dim intOffsetAlarme As Integer = 0
        Dim intNumtotsRegAlarmEquip As Integer = 0
        Dim strNumRegAlarmeOffset As String = ""
        Dim intEndOffsetHigh As Integer
        Dim intEndOffesetLow As Integer

        Dim intRegUploadRecebidos As Integer = 0
        Dim intPosRegEquip As Integer = 0
        Dim intTotMnemoTabela_Config As Integer = 0

        Dim intContMnemonicos As Integer = 0
        Dim intRelativoOffset As Integer = 0


        Dim strBufferIn As String = String.Empty
        Dim strBufferOut As String = String.Empty
        Dim strSQL As String = String.Empty
        Dim strConfigPorta As String = String.Empty

        Dim intPD As Integer = 0

        FunBlnUploadConfigWTC211 = False 'inicializado como funcao==VBFAlso nao executada
        gblnUpload = True

        ' gstrConfigPorta is built from gstrParidade as parity, 8 data bits and 1 stop bit;
        ' anything other than EVEN or ODD gives no parity.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            ' Padrão Parity='N' desbaste se não for nenhum acima (par  ou impar)
            gstrConfigPorta = "N,8,1"
        End If
        Dim blnErro As Boolean = False
        Dim strMsgErro As String = Nothing
        '------------------------------------------------------------------------------------------------
        Call MCO_SubChecaPortaCom(blnErro, strMsgErro)
        If blnErro = True Then
            Call MsgBox(strMsgErro, MsgBoxStyle.Critical, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        'EFETUAR UPLOAD
        If gbytTipoConexao < 2 Then
            ' Connection types below 2 open the serial port with the baud rate, framing and port
            ' number; type 2 connects over Ethernet instead.
            Call MCO_AjustaPorta(gstrBaudRate, _
                                 gstrConfigPorta, _
                                 Val(gstrNumPortaCom))

            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then
            'Conecta a rede Ethernet
            Call sub_ConnectEneth()
        End If

        Application.UseWaitCursor = True
        frmPrgBar.Show()

        ' An open frmWTC211_Config is closed before the upload changes the tables.
        If MGE_CheckIsFormOpened("frmWTC211_Config") = True Then
            frmWTC211_Config.Close()
        End If

        Call sub_EnableImg(True)
        frmPrgBar.Show()

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim rsFind As DAO.Recordset
        Dim intIDEquip As Integer
        Dim strNomeEquip As String


        intIDEquip = 0
        strNomeEquip = ""
        Call Sub_GetIDandNomeEqui(intIDEquip, strNomeEquip)

        ' The row count of this table decides how many registers are read, and the same Offset
        ' order is used when reply words are assigned below.
        strSQL = "SELECT * FROM [" & strNomeEquip & "_Modbus] ORDER BY Offset ASC; "

        rsFind = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        '---------------------------------------------------------------------------------
        'por limitações do MODBUS, devemos enviar o comando para upload de 100 em 100 
        '---------------------------------------------------------------------------------
        If rsFind.EOF = False Then
            rsFind.MoveFirst()
            ' MoveLast comes before RecordCount so the dynaset reports all rows rather than only
            ' those visited.
            rsFind.MoveLast(0)
            intTotSPAlarme = rsFind.RecordCount
        End If

        If rsFind.EOF = False Then rsFind.MoveFirst()
        rsFind.Close()

        strBufferOut = Nothing

        ' Splits the row count into blocks of at most 100 registers. Example: 250 rows give 3
        ' blocks reading 100, 100 and 50 from addresses 0, 100 and 200; 200 rows give 3 here and,
        ' after the correction below, 2 blocks of 100.
        intRetrans = CInt(intTotSPAlarme \ 100) + 1 ' Pior caso = 10 comandos para cada tipo de configuração
        intContEnvioGrupo = CInt(intTotSPAlarme Mod 100) 'resto

        Call sub_SettingPartProg(2, intRetrans)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intRetrans
        With frmPrgBar
            .lblStatus.Text = GetStrings(108 + gintLanguage)
        End With

        ' When the count is an exact multiple of 100, the empty trailing block is dropped and the
        ' last block reads a full 100. An empty table still leaves one block, which asks for 0
        ' registers.
        If intContEnvioGrupo = 0 And Not intRetrans = 1 Then
            intRetrans = intRetrans - 1
            intContEnvioGrupo = 100
        End If
        Dim intCont2 As Integer
        For intCont2 = 1 To intRetrans
            ' Every block except the last asks for 100 registers; the start address is always
            ' (block - 1) * 100, split into high and low bytes.
            If intCont2 <= intRetrans - 1 Then
                'Número do offset do mnemônico (registo ModBus)
                intEndOffsetHigh = (((intCont2 - 1) * 100) \ 256) '100 é o n. de registros max. do MODBUS
                intEndOffesetLow = ((intCont2 - 1) * 100) Mod 256
                intOffset_MSB = 0
                intOffset_LSB = 100
                ' Function 3 (read holding registers) request: unit ID, 3, start address, register
                ' count.
                strBufferOut = Chr(gbytID) & Chr(3) & Chr(intEndOffsetHigh) & Chr(intEndOffesetLow) & _
                    Chr(intOffset_MSB) & Chr(intOffset_LSB)
            Else
                'Número do offset do mnemônico (registo ModBus)
                If intRetrans = 1 And Not intContEnvioGrupo = 0 Then
                    ' Both branches compute the same start address.
                    intEndOffsetHigh = (((intCont2 - 1) * 100) \ 256) '100 é o n. de registros max. do MODBUS
                    intEndOffesetLow = ((intCont2 - 1) * 100) Mod 256
                Else
                    intEndOffsetHigh = (((intCont2 - 1) * 100) \ 256) '100 é o n. de registros max. do MODBUS
                    intEndOffesetLow = ((intCont2 - 1) * 100) Mod 256
                End If
                intOffset_MSB = 0
                intOffset_LSB = intContEnvioGrupo
                strBufferOut = Chr(gbytID) & Chr(3) & Chr(intEndOffsetHigh) & Chr(intEndOffesetLow) & _
                    Chr(intOffset_MSB) & Chr(intOffset_LSB)
            End If
            Dim n As Short
            ' Expected reply length: unit ID, function code and byte count (3 bytes), two bytes
            ' per register, and a 2-byte CRC. Example: 100 registers give 205, 50 give 105.
            n = (((intOffset_MSB * 256) + intOffset_LSB) * 2) + 5 'Numero de bytes esperados de Retorno
            ' The counter advances once per block, not per attempt.
            intRegUploadRecebidos = intRegUploadRecebidos + 1
            Call sub_UpdatePrgBar(intRegUploadRecebidos, False)
            frmMain.sbStatusBar_Panel3.Value = intRegUploadRecebidos

            ' Each block gets up to gbytNumRetrans + 1 attempts, each with a timeout of 100.
            For intCont = 1 To gbytNumRetrans + 1
                strBufferIn = Nothing

                'Liga Led
                Call sub_RxTxImg(False)

                ' A False return aborts immediately, without logging the frames.
                If MCO_FunboolEnvRecDado(CByte(intCont), strBufferOut, _
                        strBufferIn, n, False, 100) = False Then
                    ' *************************************************
                    'Verifica Retorno
                    ' *************************************************
                    Call MsgBox(GetStrings(102 + gintLanguage), _
                        MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Application.UseWaitCursor = False
                    Exit Function
                End If
                ' *************************************************
                'Verifica CRC
                ' *************************************************
                MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

                ' Replies of two characters or fewer fall through to the next attempt.
                If Len(strBufferIn) > 2 Then
                    If MCO_funbool_ComparaCRC(strBufferIn) Then

                        ' *************************************************
                        'Verifica Comd não Rec. / Erro
                        ' *************************************************
                        If Not Asc(Mid(strBufferIn, 2, 1)) = 131 Then
                            'Contator de recebidos
                            intRecebAlarme = (intCont2 - 1) * 100

                            'Leitura dos alarmes
                            intOffsetAlarme = Asc(Mid(strBufferIn, 3, 1))
                            'Separação dos dados válidos
                            strBufferIn = Mid(strBufferIn, 4, intOffsetAlarme)

                            ' The third reply byte is the data byte count, so the block covers
                            ' Offsets from (block - 1) * 100 to that plus count / 2 - 1. Example:
                            ' block 2 with 200 data bytes updates rows at Offsets 100 to 199.
                            intNumtotsRegAlarmEquip = intRecebAlarme + (intOffsetAlarme / 2) - 1

                            strSQL = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE " & _
                                "Offset >= " & intRecebAlarme & " AND " & _
                                "Offset <= " & intNumtotsRegAlarmEquip & " " & _
                                "ORDER BY Offset ASC ;"
                            rsFind = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If rsFind.EOF = False Then
                                ' intTotMnemoTabela_Config is the 1-based character position in
                                ' the data. Each row in Offset order takes the next two characters
                                ' as a big-endian word, so the k-th row of the range gets the k-th
                                ' register.
                                intTotMnemoTabela_Config = 1
                                While rsFind.EOF = False
                                    rsFind.Edit()

                                    '*********************************
                                    'mudar para outros equip
                                    '*********************************
                                    If StrComp(rsFind.Fields("Mnemonico").Value, "PD0", CompareMethod.Text) = 0 Then
                                        ' The PD0 row's word is also kept in intPD and later
                                        ' passed to Mod_Funbool_UpdateUploadWTC211 as the fallback
                                        ' decimal setting; it stays 0 if no PD0 row is read.
                                        intPD = (Asc(Mid$(strBufferIn, intTotMnemoTabela_Config, 1)) * 256) + Asc(Mid$(strBufferIn, intTotMnemoTabela_Config + 1, 1))
                                    End If

                                    intContMnemonicos = (Asc(Mid$(strBufferIn, intTotMnemoTabela_Config, 1)) * 256) + Asc(Mid$(strBufferIn, intTotMnemoTabela_Config + 1, 1))
                                    ' The raw unsigned word, 0 to 65535, is stored; sign and
                                    ' decimal scaling happen only in the later conversion pass.
                                    rsFind.Fields("Valor").Value = intContMnemonicos

                                    intTotMnemoTabela_Config = intTotMnemoTabela_Config + 2
                                    rsFind.Update(1)
                                    rsFind.MoveNext()
                                End While
                            End If
                            rsFind.Close()
                            ' Leaves the attempt loop after the first accepted reply.
                            Exit For
                        ElseIf Asc(Mid(strBufferIn, 2, 1)) = 131 Then
                            ' *************************************************
                            '  TrataErro_ModBus
                            ' *************************************************
                            ' Código Erro ModBus:
                            MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strBufferIn, 3, 1))) & "" & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical, Nothing)
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            ' 131 is 3 + 128, the exception form of function 3, and the message
                            ' above shows its code from the third byte; both frames are logged in
                            ' readable form through DebugBin before leaving.
                            Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                            Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                            Exit Function
                        End If
                    Else
                        ' A CRC mismatch aborts the whole upload rather than retrying.
                        Call MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & _
                            GetStrings(109 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                        Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                        Exit Function
                    End If
                End If

                'strbufferin vazio
                If intCont > gbytNumRetrans Then
                    ' Reached on the last attempt, after only short or empty replies.
                    Call MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & _
                                GetStrings(109 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                    Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                    Exit Function
                End If
            Next 'cont
        Next 'i
        '##############################################################################################
        If Mod_Funbool_UpdateUploadWTC211(intPD) = False Then
            ' Reached when the conversion pass raised an exception; the raw words already written
            ' to the Modbus table are kept.
            Call MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical, Nothing)
            frmMain.sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigWTC211 = False
        Else
            FunBlnUploadConfigWTC211 = True

        End If

        'Put the BOX Online and Off
        frmMain.stBarLblOnOff.Text = "Offline"

        frmPrgBar.Close()

        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False

    End Function

    ''' <summary>
    ''' Looks up the Offset of the first WTC211_Config row with the given mnemonic, using its own
    ''' OleDb Jet connection to Trab.mdb with the mnemonic bound as a parameter. Returns -1 for a
    ''' null Offset and for any exception. With no matching row, Read returns False and reading the
    ''' field raises, so that case also gives -1.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetWTC211(ByVal pstrMnemonico As String) As Integer

        Dim dbConDB As New System.Data.OleDb.OleDbConnection
        Dim dbcmdDBCom As New System.Data.OleDb.OleDbCommand
        Dim dbFieldDBRd As System.Data.OleDb.OleDbDataReader = Nothing

        Try

            dbConDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " _
                & gstrAppPathDB & "Trab.mdb"

            Dim state As System.Data.ConnectionState = dbConDB.State
            If dbConDB.State = System.Data.ConnectionState.Closed Then
                dbConDB.Open()
            End If

            'Set command text and connction
            dbcmdDBCom.Connection = dbConDB
            dbcmdDBCom.CommandText = "SELECT * FROM [WTC211_Config] WHERE Mnemonico = ?; "
            dbcmdDBCom.Parameters.AddWithValue("?", pstrMnemonico)
            dbFieldDBRd = dbcmdDBCom.ExecuteReader

            dbFieldDBRd.Read()

            If Not IsDBNull(dbFieldDBRd("Offset")) Then
                MDBFunInt_GetOffsetWTC211 = CInt(dbFieldDBRd("Offset"))
            Else
                MDBFunInt_GetOffsetWTC211 = (-1)
            End If

            ' Reader, command and connection are released on both the normal and the exception
            ' path.
            dbFieldDBRd.Close()
            dbcmdDBCom.Dispose()
            dbConDB.Dispose()

        Catch Exc As Exception
            If dbFieldDBRd IsNot Nothing Then dbFieldDBRd.Close()
            dbcmdDBCom.Dispose()
            dbConDB.Dispose()
            MDBFunInt_GetOffsetWTC211 = (-1)
        End Try

    End Function

End Module
