' Runs one online exchange with a field device over serial or Ethernet and stores the device's
' type, firmware version, serial number and status in the shared gtypCmdLook record; the rest of
' the module is hex-dump helpers and frmPrgBar updaters. MolFunbln_OnLineSendingNetwork configures
' the link, sends a two-byte request, retries up to gbytNumRetrans extra times, checks the reply
' CRC, decodes fixed byte positions, and looks up the equipment name in the Equipamento table
' through gdbConst. Every failure path logs the outgoing and incoming buffers through DebugBin and
' reports failure both as a False result and as pintTipoErro = 1. For the progress window,
' sub_SettingPartProg sets the caption and Maximum, which must be done before sub_UpdatePrgBar
' assigns a Value. sub_EnableImg and sub_RxTxImg show and swap the receive indicator images.
Partial Module Mod_Comm

#Region "Constant"
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    '------------------------------ONLINE-----------------------------------
    'Equipamento Master (Refletido para o sistema)
#End Region
  
    'Menu Wmb101

#Region "On Line Send"
    ''' <summary>
    ''' The result starts as True at the first assignment below, so every failure branch must set it
    ''' to False itself before leaving. Success leaves pintTipoErro = 0 and stores the elapsed time
    ''' in gdblTimeCycle.
    ''' </summary>
    Public Function MolFunbln_OnLineSendingNetwork(ByRef pintTipoErro As Integer) As Boolean
        Dim sngTime As Single
        Dim strBufferOut As String
        Dim intContRetrans As Integer
        Dim strBufferIn As String
        Dim strResp As String
        Dim strMsgError As String
        Dim blnOcorreuErro As Boolean
        Dim intIDOnlineCmd As Integer
        Dim strNomeEquip As String

        strBufferIn = ""
        strBufferOut = ""

        strResp = ""
        MolFunbln_OnLineSendingNetwork = True
        ' Any runtime error, including a Mid or Asc call on a malformed reply or a database
        ' failure, jumps to Error_Sending. That handler logs both buffers, returns False and still
        ' records the cycle time.
        On Error GoTo Error_Sending
        sngTime = DateAndTime.Timer

        '---------------------------------- On Line Send ------------------------
        ''''***A cada envio on line é verificado qual Porta de leitura, o motivo é que o método sem verificação era muito lento e as vezes pane.
        If gbytTipoConexao < 2 Then
            ' Parity names are compared case-insensitively. The result is written as parity, 8
            ' data bits and 1 stop bit, so "E,8,1" means even parity. Any text that is neither
            ' gcstPar nor gcstImpar falls back to no parity.
            If StrComp(gstrParidade, gcstPar, vbTextCompare) = 0 Then
                gstrConfigPorta = "E,8,1"
            ElseIf StrComp(gstrParidade, gcstImpar, vbTextCompare) = 0 Then
                gstrConfigPorta = "O,8,1"
            Else
                gstrConfigPorta = "N,8,1"
            End If

            blnOcorreuErro = False
            strMsgError = Nothing
            ' The port check reports through its ByRef flag and message. When it fails, the user
            ' sees a critical message box and the function stops before anything is sent.
            MCO_SubChecaPortaCom(blnOcorreuErro, strMsgError)
            If blnOcorreuErro = True Then
                MsgBox(strMsgError, vbCritical, gcstPrgExcp)
                MolFunbln_OnLineSendingNetwork = False
                pintTipoErro = 1
                Exit Function
            Else
                ' The port number is parsed with Val, so non-numeric text becomes port 0. Any
                ' failure is read afterwards from gblnErrorPortNumber, not from a return value.
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
                If gblnErrorPortNumber = True Then
                    MolFunbln_OnLineSendingNetwork = False
                    pintTipoErro = 1
                    Exit Function
                End If
            End If

        ElseIf gbytTipoConexao = 2 Then
            ' Connection type 2 opens the Ethernet link instead. Any value above 2 configures
            ' neither link and goes straight to sending.
            Call sub_ConnectEneth()
        End If

        strBufferOut = Nothing
        ' The request is two characters: the device address gbytID followed by the byte value 17.
        strBufferOut = Chr(gbytID) & Chr(17)

        '---------------------------------- On Line Send ------------------------
        Dim IdEqui As Integer = 0
        Dim NomeEquipamento As String = ""
        Sub_GetIDandNomeEqui(IdEqui, NomeEquipamento)
        Dim IdComando As Integer = 0
        'saber qual comando de Calibração que será acionado para o equipamento.
        Select Case IdEqui
            Case 1, 5, 6
                IdComando = 15
            Case 11
                IdComando = 17
            Case 2, 26
                IdComando = 15
            Case 4
                IdComando = 13
            Case 10
                IdComando = 15
            Case 12, 13, 14, 15
                IdComando = 15
            Case 3
            Case Else
                IdComando = 13
        End Select

        ' The loop makes gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2,
        ' attempts 1 and 2 may retry, and a third attempt without a usable reply trips the guard
        ' at the loop's end.
        For intContRetrans = 1 To gbytNumRetrans + 1

            ' The response is cleared so a reply from an earlier attempt is never parsed again. A
            ' send or receive failure ends the function at once and is not retried.
            strResp = Nothing

            ' Envio de Dados WUI
            If (MCO_FunboolEnvRecDado(intContRetrans, strBufferOut, strResp, IdComando, False, gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) = False) Then
                MolFunbln_OnLineSendingNetwork = False
                ' These log lines write "BufferOut: " and "BufferIn: " followed by the hex dumps
                ' of the request and the reply.
                Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                Chr(Asc("O")) & Chr(Asc("u")) & Chr(Asc("t")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strBufferOut))
                Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                Chr(Asc("I")) & Chr(Asc("n")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strResp))
                pintTipoErro = 1
                Exit Function
            End If

            'calcula e verifica o CRC do pacote TCP recebido.
            Call MCO_Sub_GeraCRC_TCP_Com(strResp)
            ' A reply must be longer than two characters before byte 2 can be read. A shorter
            ' reply skips parsing and falls through to the stop and retry checks, so only this
            ' case leads to another attempt.
            If (Len(strResp)) > 2 Then
                ' A CRC mismatch ends the function with failure; it is not retried.
                If MCO_funbool_ComparaCRC(strResp) = True Then
                    ' Byte 2 of the reply is compared with a single constant. Any other value is
                    ' decoded, while an equal value takes the Case Else failure branch.
                    Select Case Asc(Mid(strResp, 2, 1))
                        Case Is <> gcstAsyncOLSendCalibX210CorrPT100_800_C10

                            Dim intIDEquip As Integer = 0
                            Dim strSQL As String = ""
                            Dim TipoEquipamento As String = ""
                            Dim byteDia As Integer = 0
                            Dim byteMes As Integer = 0
                            Dim byteHora As Integer = 0
                            Dim strFirmwareVersion As String = ""
                            Dim intSerialNumber As Integer = 0
                            Dim strConfiguration As String = ""
                            Dim strDataHora As String = ""
                            Dim intStatus As Integer = 0

                            ' Decoding requires byte 4 to equal &HDE and byte 3 to be at least 8.
                            ' Otherwise nothing is stored, yet the Exit For after this Select
                            ' still ends the call as a success with gtypCmdLook unchanged.
                            If Asc(Mid(strResp, 4, 1)) = &HDE AndAlso Asc(Mid(strResp, 3, 1)) >= 8 Then

                                intIDEquip = Asc(Mid(strResp, 5, 1))
                                ' The equipment ID is two bytes: byte 6 weighted by
                                ' gcstOLWUC401_Meter, plus byte 7. Only this second assignment
                                ' takes effect.
                                intIDEquip = (Asc(Mid(strResp, 6, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResp, 7, 1))

                                byteDia = Asc(Mid(strResp, 8, 1))
                                byteMes = Asc(Mid(strResp, 9, 1))

                                ' An equipment ID outside the listed cases exits the retry loop
                                ' before anything is written. The call still succeeds, leaving
                                ' gtypCmdLook as it was.
                                Select Case intIDEquip
                                    Case 1, 4, 5, 6

                                        ' -1 marks the third version field as absent. For IDs 1,
                                        ' 4, 5 and 6, byte 12 is read only when byte 8 is at least
                                        ' 2 and byte 9 is at least 1.
                                        byteHora = -1
                                        If (byteDia >= 2) And (byteMes >= 1) Then
                                            byteHora = Asc(Mid(strResp, 12, 1))
                                        End If

                                        ' Each field is zero-padded to two digits. For example,
                                        ' bytes 3, 12 and 5 give "03.12.05", while bytes 1 and 7
                                        ' with no third field give "01.07". Values of 100 or more
                                        ' print with three digits.
                                        If (byteDia < 10) Then
                                            strFirmwareVersion = "0" & byteDia.ToString
                                        Else
                                            strFirmwareVersion = byteDia.ToString
                                        End If

                                        If (byteMes < 10) Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & byteMes.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & byteMes.ToString
                                        End If

                                        If (byteHora <> -1) Then
                                            If (byteHora < 10) Then
                                                strFirmwareVersion = strFirmwareVersion & ".0" & byteHora.ToString
                                            Else
                                                strFirmwareVersion = strFirmwareVersion & "." & byteHora.ToString
                                            End If
                                        End If

                                    ' These IDs always carry the third version field in byte 12
                                    ' and a status byte in byte 13.
                                    Case 2, 10, 12
                                        byteHora = Asc(Mid(strResp, 12, 1))

                                        If (byteDia < 10) Then
                                            strFirmwareVersion = "0" & byteDia.ToString
                                        Else
                                            strFirmwareVersion = byteDia.ToString
                                        End If

                                        If (byteMes < 10) Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & byteMes.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & byteMes.ToString
                                        End If

                                        If (byteHora < 10) Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & byteHora.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & byteHora.ToString
                                        End If

                                        intStatus = Asc(Mid(strResp, 13, 1))

                                    ' This case also copies the two-byte menu index (bytes 14 and
                                    ' 15, weighted like the ID) and the alarm byte 16 into globals
                                    ' used by the Wmb101 menu.
                                    Case gcstAsyncOLSendUploadWUI211

                                        byteHora = Asc(Mid(strResp, 12, 1))

                                        If (byteDia < 10) Then
                                            strFirmwareVersion = "0" & byteDia.ToString
                                        Else
                                            strFirmwareVersion = byteDia.ToString
                                        End If

                                        If (byteMes < 10) Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & byteMes.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & byteMes.ToString
                                        End If

                                        If (byteHora < 10) Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & byteHora.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & byteHora.ToString
                                        End If

                                        intStatus = Asc(Mid(strResp, 13, 1))
                                        gintIndexMenuWMB101 = (Asc(Mid(strResp, 14, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResp, 15, 1))
                                        gintStatusAlarmeWMB101 = Asc(Mid(strResp, 16, 1))

                                    Case Else
                                        Exit For
                                End Select


                                ' intIDEquip is an Integer, so the concatenated SQL contains only
                                ' digits after "Id = ".
                                strSQL = "SELECT * FROM Equipamento WHERE Id = " & CStr(intIDEquip) & " ;"


                                Dim rstResult As DAO.Recordset
                                rstResult = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                ' When no row matches, TipoEquipamento stays empty. Otherwise it
                                ' reads as the Nome column, "/V", then the Versao column.
                                If rstResult.EOF = False Then
                                    TipoEquipamento = rstResult.Fields("Nome").Value.ToString & "/V" & rstResult.Fields("Versao").Value.ToString
                                End If
                                rstResult.Close()

                                ' The serial number is built from bytes 10 and 11 the same way as
                                ' the equipment ID.
                                intSerialNumber = (Asc(Mid(strResp, 10, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResp, 11, 1))


                                ' strConfiguration and strDataHora are stored as empty strings,
                                ' since nothing in this function fills them.
                                gtypCmdLook.intID = gbytID
                                gtypCmdLook.strTipoEquipamento = TipoEquipamento
                                gtypCmdLook.intTipoEquipamento = intIDEquip
                                gtypCmdLook.strWirebus = "Wirebus"


                                gtypCmdLook.strFirmwareVersion = strFirmwareVersion


                                gtypCmdLook.intSerialNumber = intSerialNumber
                                gtypCmdLook.strConfiguration = strConfiguration
                                gtypCmdLook.strDataHora = strDataHora
                                gtypCmdLook.intStatus = intStatus

                            End If
                        Case Else
                            ' This branch handles the reply whose byte 2 equals the excluded
                            ' constant. It clears the wait cursor, logs both buffers and fails.
                            System.Windows.Forms.Application.UseWaitCursor = False
                            MolFunbln_OnLineSendingNetwork = False
                            Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                            Chr(Asc("O")) & Chr(Asc("u")) & Chr(Asc("t")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strBufferOut))
                            Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                            Chr(Asc("I")) & Chr(Asc("n")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strResp))
                            pintTipoErro = 1
                            Exit Function
                    End Select
                    ' Any reply with a valid CRC ends the retry loop, whether or not it was
                    ' decoded.
                    Exit For
                Else
                    'se existiu erro de CRC, atualizar tela e sair.
                    System.Windows.Forms.Application.UseWaitCursor = False
                    MolFunbln_OnLineSendingNetwork = False
                    Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                    Chr(Asc("O")) & Chr(Asc("u")) & Chr(Asc("t")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strBufferOut))
                    Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                    Chr(Asc("I")) & Chr(Asc("n")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strResp))
                    pintTipoErro = 1
                    Exit Function

                End If
            End If

            ' gblnStopLooking is checked after every attempt, so another part of the program can
            ' cancel the search between retries.
            If gblnStopLooking = True Then
                MolFunbln_OnLineSendingNetwork = False
                Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                Chr(Asc("O")) & Chr(Asc("u")) & Chr(Asc("t")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strBufferOut))
                Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                Chr(Asc("I")) & Chr(Asc("n")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strResp))
                pintTipoErro = 1
                Exit Function
            End If

            ' This is reached only when the last attempt produced a reply too short to parse.
            If intContRetrans > gbytNumRetrans Then
                System.Windows.Forms.Application.UseWaitCursor = False
                MolFunbln_OnLineSendingNetwork = False
                Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                Chr(Asc("O")) & Chr(Asc("u")) & Chr(Asc("t")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strBufferOut))
                Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                Chr(Asc("I")) & Chr(Asc("n")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strResp))
                pintTipoErro = 1
                Exit Function
            End If
        Next intContRetrans


        ' The stop flag is checked again because Exit For skips the check inside the loop. A
        ' cancel that arrives during the final exchange therefore still turns the result into a
        ' failure.
        If gblnStopLooking = True Then
            MolFunbln_OnLineSendingNetwork = False
            Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                Chr(Asc("O")) & Chr(Asc("u")) & Chr(Asc("t")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strBufferOut))
            Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
                Chr(Asc("I")) & Chr(Asc("n")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strResp))
            pintTipoErro = 1
            Exit Function
        End If
        System.Windows.Forms.Application.UseWaitCursor = False
        pintTipoErro = 0
        ' The cycle time is recorded only here and in the error handler, not on the other failure
        ' exits.
        gdblTimeCycle = DateAndTime.Timer - sngTime
        Exit Function

' This handler is also where a reply shorter than a decoded position ends up, for example a 9-byte
' reply whose header passes the &HDE check.
Error_Sending:

        System.Windows.Forms.Application.UseWaitCursor = False
        MolFunbln_OnLineSendingNetwork = False
        Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
        Chr(Asc("O")) & Chr(Asc("u")) & Chr(Asc("t")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strBufferOut))
        Call Mod_General.Mod_SubRegistraLogError(Chr(Asc("B")) & Chr(Asc("u")) & Chr(Asc("f")) & Chr(Asc("f")) & Chr(Asc("e")) & Chr(Asc("r")) & _
        Chr(Asc("I")) & Chr(Asc("n")) & Chr(Asc(":")) & Chr(Asc(" ")) & DebugBin(strResp))
        pintTipoErro = 1
        gdblTimeCycle = DateAndTime.Timer - sngTime
        Exit Function
    End Function
#End Region

    ''' <summary>
    ''' Produces a hex dump: each character becomes two uppercase hex digits followed by two spaces,
    ''' with a CRLF after every 16 characters. For example, "A" followed by Chr(5) gives "41  05  ".
    ''' </summary>
    Public Function DebugBin(ByVal pstrByteString As String) As String

        Dim i As Short
        Dim j As Short
        Dim stringM As String
        Dim tempStringHex As String
        Dim lngStrLen As Short

        ' The length is held in a Short, so input longer than 32767 characters raises an overflow
        ' here.
        lngStrLen = Len(pstrByteString)
        If lngStrLen > 0 Then
            i = 1 : j = 0
            While i <= lngStrLen
                j = j + 1
                tempStringHex = Hex(Asc(Mid(pstrByteString, i, 1)))
                If Len(tempStringHex) = 1 Then tempStringHex = "0" & tempStringHex
                stringM = stringM & tempStringHex & "  "
                i = i + 1
                If j >= 16 Then
                    j = 0 : stringM = stringM & vbCrLf
                End If
            End While
        Else
            ' Empty input returns a fixed notice instead of an empty dump, so the log lines always
            ' contain text.
            stringM = "- Null String !!!" & vbCrLf & "  Try again..."
        End If
        DebugBin = stringM
        Exit Function
    End Function

    ''' <summary>
    ''' Identical to DebugBin, except the 16-character rows are broken with Environment.NewLine. The
    ''' empty-input notice still uses vbCrLf.
    ''' </summary>
    Public Function DebugBinN(ByVal pstrByteString As String) As String
        Dim i As Short
        Dim j As Short
        Dim stringM As String
        Dim tempStringHex As String
        Dim lngStrLen As Short

        lngStrLen = Len(pstrByteString)
        If lngStrLen > 0 Then
            i = 1 : j = 0
            While i <= lngStrLen
                j = j + 1
                tempStringHex = Hex(Asc(Mid(pstrByteString, i, 1)))
                If Len(tempStringHex) = 1 Then tempStringHex = "0" & tempStringHex
                stringM = stringM & tempStringHex & "  "
                i = i + 1
                If j >= 16 Then
                    j = 0 : stringM = stringM & Environment.NewLine
                End If
            End While
        Else
            stringM = "- Null String !!!" & vbCrLf & "  Try again..."
        End If
        DebugBinN = stringM
        Exit Function
    End Function

    ''' <summary>
    ''' Produces the same two-digit hex per character but with no separators or line breaks. For
    ''' example, "A" followed by Chr(5) gives "4105", which is half the width of DebugBin's output.
    ''' </summary>
    Public Function ConverteBinarioTexto(ByVal pstrByteString As String) As String
        Dim i As Short
        Dim j As Short
        Dim stringM As String
        Dim tempStringHex As String
        Dim lngStrLen As Short

        lngStrLen = Len(pstrByteString)
        If lngStrLen > 0 Then
            i = 1 : j = 0
            While i <= lngStrLen
                j = j + 1
                tempStringHex = Hex(Asc(Mid(pstrByteString, i, 1)))
                If Len(tempStringHex) = 1 Then tempStringHex = "0" & tempStringHex
                stringM = stringM & tempStringHex
                i = i + 1
            End While
        Else
            stringM = "- Null String !!!" & vbCrLf & "  Try again..."
        End If
        ConverteBinarioTexto = stringM
        Exit Function
    End Function


    'To format a response
    Public Function MCO_Fun0MostraResp(ByVal pstrResponse As String) As String
        Dim i As Short
        Dim j As Short
        Dim lngStrLen As Short
        Dim strReturn As String

        ' Formats the same layout as DebugBin. For empty input it returns Nothing rather than a
        ' notice, because strReturn is never assigned.
        lngStrLen = Len(pstrResponse)
        i = 1 : j = 0

        If lngStrLen > 0 Then

            Dim strTextoPos As String = ""

            While (i <= lngStrLen)
                j = j + 1
                If Len(Hex(Asc(Mid(pstrResponse, i, 1)))) = 1 Then
                    strTextoPos = "0" & Hex(Asc(Mid(pstrResponse, i, 1)))
                Else
                    strTextoPos = Hex(Asc(Mid(pstrResponse, i, 1)))
                End If
                strReturn = strReturn & strTextoPos & "  "
                i = i + 1
                If j >= 16 Then
                    j = 0 : strReturn = strReturn & vbCrLf
                End If
            End While
        End If
        MCO_Fun0MostraResp = strReturn
        Exit Function
    End Function

    
    ''' <summary>
    ''' Same dump layout as MCO_Fun0MostraResp, with Integer counters, so there is no Short length
    ''' limit. Empty input returns Nothing.
    ''' </summary>
    Public Function DebugB(ByVal pstrByteString As String) As String
        Dim i As Integer
        Dim j As Integer
        Dim strTextoBin As String

        i = 1
        j = 0

        Do While i <= Len(pstrByteString)
            j = j + 1
            Dim strTextoPos As String
            If Len(Hex(Asc(Mid(pstrByteString, i, 1)))) = 1 Then
                strTextoPos = "0" & Hex(Asc(Mid(pstrByteString, i, 1)))
            Else
                strTextoPos = Hex(Asc(Mid(pstrByteString, i, 1)))
            End If

            strTextoBin = strTextoBin & strTextoPos & "  "
            i = i + 1
            ' j is reset at exactly 16, which gives the same rows as the >= 16 test in the other
            ' dumps.
            If j = 16 Then
                j = 0 : strTextoBin = strTextoBin & vbCrLf
            End If
        Loop

        DebugB = strTextoBin
        Exit Function
    End Function

    ''' <summary>
    ''' The bar ends one step past the given index, because Value is set first and PerformStep then
    ''' adds Step = 1. Index 4 shows as 5.
    ''' </summary>
    Public Sub sub_UpdatePrgBar(ByVal plngIndexDwlFrame As Integer, Optional ByVal pblnfinish As Boolean = False)


        With frmPrgBar.prgDwlUpBar

            ' The index must lie within the Minimum and Maximum set by sub_SettingPartProg,
            ' otherwise the ProgressBar rejects the Value assignment.
            .Value = plngIndexDwlFrame
            .Visible = True
            .Step = 1
            ' PerformStep does not move past Maximum, so the final index leaves the bar full.
            .PerformStep()
            .Refresh()
            frmPrgBar.Refresh()

        End With

    End Sub

    Public Sub sub_RxTxImg(ByVal pblnImgRXTx As Boolean)
        ' A worker's DoWork has a My.Forms of its own: there frmPrgBar would be a new hidden form, made off
        ' the screens' thread (under Mono its fonts then race the screens' own).
        If System.Threading.Thread.CurrentThread.IsThreadPoolThread Then Exit Sub


        ' True raises the "off" image and False the "on" image. Neither image is hidden here; only
        ' the z-order decides which one shows.
        If pblnImgRXTx = True Then
            With frmPrgBar
                .imgRXOff.Visible = True
                .imgRXOff.BringToFront()
            End With
        Else
            With frmPrgBar
                .imgRXOn.Visible = True
                .imgRXOn.BringToFront()
            End With
        End If
    End Sub


    ''' <summary>
    ''' Value is reset to 0 before Maximum changes, so a bar left over from a longer transfer starts
    ''' empty.
    ''' </summary>
    Public Sub sub_SettingPartProg(ByVal pintDwlUp As Short, ByVal plngMax As Integer)

        With frmPrgBar
            .prgDwlUpBar.Value = 0

            ' Codes 1 and 2 take localized captions, found by adding gintLanguage to the base
            ' string index. Codes 3 and 4 use fixed Portuguese text, and any other code keeps the
            ' previous caption.
            If pintDwlUp = 1 Then
                .Text = GetStrings(gcstAsyncOLSendWUI211TrocaSerial + gintLanguage)
            ElseIf pintDwlUp = 2 Then
                .Text = GetStrings(gcstAsyncOLDownloadOnlineWUC711 + gintLanguage)
            ElseIf pintDwlUp = 3 Then
                .Text = "Baixando arquivo do WED701..."
            ElseIf pintDwlUp = 4 Then
                .Text = "Enviando comando."
            End If

            ' plngMax must not be negative, and it limits the indexes later passed to
            ' sub_UpdatePrgBar.
            .prgDwlUpBar.Maximum = plngMax

        End With
    End Sub

    ''' <summary>
    ''' Shows or hides the receive label and both indicator images together, so sub_RxTxImg's swaps
    ''' are only visible while this is enabled.
    ''' </summary>
    Public Sub sub_EnableImg(ByVal pblnEnable As Boolean)

        With frmPrgBar
            .lblRX.Visible = pblnEnable
            .imgRXOff.Visible = pblnEnable
            .imgRXOn.Visible = pblnEnable
        End With

    End Sub

End Module
