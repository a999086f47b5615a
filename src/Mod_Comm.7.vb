' Runs request/reply exchanges with field equipment over a serial or Ethernet link: sending a
' command, identifying a device, reading its stored configuration and timestamp, and sending a
' generic command that returns a two-byte value. Every exchange follows the same path: send and
' receive through MCO_FunboolEnvRecDado, pass the reply through MCO_Sub_GeraCRC_TCP_Com, require
' more than two characters, check the CRC with MCO_funbool_ComparaCRC, then inspect byte 2 before
' reading fields by 1-based position. The routines share global port settings (gstrParidade,
' gstrConfigPorta, gbytTipoConexao, gbytNumRetrans) and the progress form frmPrgBar with the
' status bar panel. FunBlnSendCmd11ReportId calls SubReadComd51 only after it has parsed an
' identification reply, passing on the firmware version string it built.
Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports System
Imports System.Net.Sockets
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module Mod_Comm

    ''' <summary>
    ''' Sends pstrBufferOut once with no retry and returns True only when a reply arrives, passes
    ''' the CRC check and has a byte 2 other than 192. Every failure path closes the progress form,
    ''' hides the status panel, clears the wait cursor and returns False.
    ''' </summary>
    Public Function FunBlnSendCmdTrocaSerial(ByVal pstrBufferOut As String) As Boolean
        Dim strBufferIn As String
        Dim intI As Integer
        Dim intTipoComando As Short

        intI = 0
        strBufferIn = ""
        FunBlnSendCmdTrocaSerial = False

        '______________________________________________________________________________________
        System.Windows.Forms.Application.UseWaitCursor = True
        ' The handler is armed only after the wait cursor is set, so runtime errors from the UI
        ' setup and the exchange below fall into E_Handler and the function returns False.
        On Error GoTo E_Handler
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        ' The progress bar and status panel are sized for one step and advanced straight to that
        ' step, because this routine makes a single exchange.
        sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim i As Long = 0
        sub_RxTxImg(False)
        i = i + 1
        sub_UpdatePrgBar(i, False)
        frmMain.sbStatusBar_Panel3.Value = i

        ' The command type passed to the exchange is the constant gcstAsyncOLSendSPLocal_WMP511;
        ' the same constant is used elsewhere in this module as a byte position in a reply.
        intTipoComando = gcstAsyncOLSendSPLocal_WMP511

        strBufferIn = ""

        ' The loop runs exactly once, with intI = 1, so any reply problem ends the call without a
        ' second attempt.
        For intI = 1 To 1

            ' If the exchange itself reports failure, the call ends with False and no message is
            ' shown.
            If MCO_FunboolEnvRecDado(intI, pstrBufferOut, strBufferIn, intTipoComando, False, 500) = False Then
                'necessário forçar o tratamento de erro
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                GoTo E_Handler
            End If

            ' DoEvents runs only for connection types below 2, which are the types that go through
            ' the serial port setup in the other routines.
            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If
            'Procedimento que gera o CRC com base na String
            MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            'a resposta tem q ter CRC e ter mais q 2 caracteres, senão é conclusão que não foi recebido nada, passando p próximo if
            If Len(strBufferIn) > 2 Then

                'Procedimento que compara o CRC com base na String
                If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                    'se estiver tudo OK, caso não tenha alarme, sai do FOR, assume que os dados foram recebidos corretamente
                    'no caso de alarme, a caixa de confirmação de leitura não será mais mostrada
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then
                        ' A valid reply whose second byte is not 192 counts as success, and
                        ' leaving the loop takes control to the success path.
                        Exit For
                    Else
                        ' Byte 2 equal to 192 ends the call with False and no message, even though
                        ' the CRC matched.
                        If Asc(Mid(strBufferIn, 2, 1)) = 192 Then
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            GoTo E_Handler
                        End If
                    End If
                Else
                    ' CRC mismatch: the localized message is looked up by adding gintLanguage to a
                    ' base string index. The call then ends with False.
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage), vbInformation)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo E_Handler
                End If
            Else
                'passando aqui, significa q o equipamento não respondeu com dados
                If intI > 0 Then
                    'mostra o erro na tela. No parse ele não recebeu ou não entendeu a resposta do modulo
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), vbInformation)
                    ' Reached when the reply is two characters or fewer. Since intI is 1 here, the
                    ' check above always passes, so an empty reply shows a message and returns
                    ' False.
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo E_Handler
                End If
            End If

        Next intI


        '______________________________________________________________________________________
        'FINALIZA MODULO

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Control reaches this point only through Exit For, because every other branch in the loop
        ' jumps to E_Handler.
        FunBlnSendCmdTrocaSerial = True

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' Shared cleanup for every failure path; the return value is left at its initial False.
E_Handler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Sends command 17 to device pintID and parses an identification reply. It builds a firmware
    ''' version string and a serial number, looks up the equipment name in the Equipamento table and
    ''' then calls SubReadComd51 for the stored configuration. Returns True and sets
    ''' pintSerialNumber only when all of these steps succeed.
    ''' </summary>
    Public Function FunBlnSendCmd11ReportId(ByVal pintID As Integer, ByRef pintSerialNumber As Integer) As Boolean
        Dim strBufferIn As String
        Dim blnErrorBack As Boolean
        Dim strErrMsg As String
        Dim strBufferOut As String
        Dim intTipoEquipOrigem As Integer

        FunBlnSendCmd11ReportId = False

        System.Windows.Forms.Application.UseWaitCursor = True

        'define a paridade da porta
        If StrComp(gstrParidade, gcstPar, vbTextCompare) = 0 Then
            ' Builds the port settings as parity, 8 data bits and 1 stop bit. The text comparison
            ' ignores case, and any value other than the even or odd constant gives no parity.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        'Garante que a porta serial esta configurada
        blnErrorBack = False
        strErrMsg = Nothing
        ' MCO_SubChecaPortaCom reports problems through its ByRef flag and message. On failure the
        ' call shows the message, clears the polling flag and returns False.
        Call MCO_SubChecaPortaCom(blnErrorBack, strErrMsg)

        'Caso ocorra algum erro verifica porta Serial
        If blnErrorBack = True Then
            MsgBox(strErrMsg, vbCritical, gcstPrgExcp)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If


        ' Connection types below 2 reconfigure the serial port and stop on a bad port number. Type
        ' 2 connects over Ethernet, and any higher type does neither.
        If gbytTipoConexao < 2 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                System.Windows.Forms.Application.UseWaitCursor = False
                GoTo E_Handler
            End If
        ElseIf gbytTipoConexao = 2 Then
            sub_ConnectEneth()
        End If

        ' The request is two bytes: the device id and 17.
        strBufferOut = CType(Chr(pintID) & Chr(17), String)

        'chama o procedimento para enviar + receber 1 comando baseado no formato binário
        strBufferIn = String.Empty
        Dim intTentativa As Integer = 0
        ' Makes up to gbytNumRetrans + 1 attempts. Only a reply of two characters or fewer moves
        ' on to another attempt, while every other outcome leaves the loop.
        For intTentativa = 1 To gbytNumRetrans + 1
            strBufferIn = Nothing
            ' A failed exchange shows an error message but does not leave the loop. The empty or
            ' short reply then leads to the next attempt.
            If MCO_FunboolEnvRecDado(intTentativa, strBufferOut, strBufferIn, gcstAsyncOLSendCmdCalibrarSpanAD1, False, 500) = False Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 + gintLanguage), vbCritical, GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 + gintLanguage))
            End If
            'Procedimento que gera o CRC com base na String
            MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            ' After the last attempt with a short reply, the loop ends normally and the function
            ' returns False.
            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                    ' A byte 2 equal to this constant means the device answered with no
                    ' identification data, and the function returns False.
                    If Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibX210CorrPT100_800_C10 Then
                        Exit For
                    Else
                        Dim intEquipId As Integer = 0
                        Dim strEquipName As String = ""
                        Dim intEquipVerHigh As Integer = 0
                        Dim intEquipVerLow As Integer = 0
                        Dim intEquipModel As Integer = 0
                        Dim strFirmwareVersionAux As String = ""
                        Dim rstEquipFound As DAO.Recordset
                        Dim intSerialNumberAux As Integer = 0
                        Dim strConfigAux As String = ""
                        Dim strDataHoraAux As String = ""
                        Dim blnErrorAux As Boolean = False
                        Dim intStatusAux As Integer = 0
                        Dim strCommandline As String = String.Empty

                        Dim intCommandLineSize As Integer
                        ' Byte 4 must be 222; any other value aborts. The same value is passed to
                        ' SubReadComd51 as pintSlaveID.
                        intCommandLineSize = Asc(Mid(strBufferIn, 4, 1))
                        If intCommandLineSize <> 222 Then
                            Exit For
                        End If

                        ' Byte 3 below 8 aborts the parse with False.
                        intTipoEquipOrigem = Asc(Mid(strBufferIn, 3, 1))
                        If intTipoEquipOrigem < 8 Then
                            Exit For
                        End If
                        intEquipId = Asc(Mid(strBufferIn, 5, 1))

                        ' The equipment id is byte 6 times gcstOLWUC401_Meter plus byte 7. For
                        ' example, bytes 0 and 12 give id 12.
                        intEquipId = Asc(Mid(strBufferIn, 6, 1)) * gcstOLWUC401_Meter + Asc(Mid(strBufferIn, 7, 1))

                        intEquipVerHigh = Asc(Mid(strBufferIn, 8, 1))
                        intEquipVerLow = Asc(Mid(strBufferIn, 9, 1))

                        ' For ids 1, 4, 5 and 6, the model byte is read only when both version
                        ' bytes meet the minimum (high at least 2 and low at least 1). For
                        ' example, high 2, low 3 and model 7 give "02.03.07", while high 1 and low
                        ' 9 give "01.09" with no model part.
                        If intEquipId = 1 Or intEquipId = 4 Or intEquipId = 5 Or intEquipId = 6 Then
                            intEquipModel = -1
                            If intEquipVerHigh >= 2 And intEquipVerLow >= 1 Then
                                intEquipModel = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarZeroAD, 1))
                            End If
                            If intEquipVerHigh < 10 Then
                                strFirmwareVersionAux = "0" & intEquipVerHigh.ToString
                            Else
                                strFirmwareVersionAux = intEquipVerHigh.ToString
                            End If
                            If intEquipVerLow < 10 Then
                                strFirmwareVersionAux = strFirmwareVersionAux & ".0" & intEquipVerLow.ToString
                            Else
                                strFirmwareVersionAux = strFirmwareVersionAux & "." & intEquipVerLow.ToString
                            End If
                            If intEquipModel <> -1 Then
                                If intEquipModel < 10 Then
                                    strFirmwareVersionAux = strFirmwareVersionAux & ".0" & intEquipModel.ToString
                                Else
                                    strFirmwareVersionAux = strFirmwareVersionAux & "." & intEquipModel.ToString
                                End If
                            End If
                        ElseIf intEquipId = 2 Or _
                               intEquipId = 10 Or _
                               intEquipId = gcstAsyncOLSendCmdCalibrarZeroAD Or _
                               intEquipId = gcstAsyncOLSendCmdCalibrarSpanAD Or _
                               intEquipId = gcstAsyncOLSendCmdCalibrarZeroAD1 Or _
                               intEquipId = gcstAsyncOLSendCmdCalibrarSpanAD1 Or _
                               intEquipId = 19 Or _
                               intEquipId = gcstAsyncOLSendCalibWUI211Span88mV Or _
                               intEquipId = gcstAsyncOLSendCalibWUI211Span44mV Or _
                               intEquipId = 25 Or _
                               intEquipId = gcstAsyncOLSendCalibWUI211ZeroPT100_350mV Or _
                               intEquipId = gcstAsyncOLSendCalibWUI211Span5V Or _
                               intEquipId = 30 Or _
                               intEquipId = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA Or _
                               intEquipId = gcstAsyncOLSendCalibWUI211SpanSAnaTensao Or _
                               intEquipId = gcstAsyncOLSendCmdCalibrarZeroSAna Or _
                               intEquipId = gcstAsyncOLSendWUI211TensaoRefAD Or _
                               intEquipId = gcstAsyncOLSendCalibWUI211Salvar Or _
                               intEquipId = gcstAsyncOLSendCmdWUI211ResetRele1 Or _
                               intEquipId = gcstAsyncOLSendCmdWUI211ResetRele2 Or _
                               intEquipId = gcstAsyncOLSendCmdCalibrarSpanSAna Or _
                               intEquipId = gcstAsyncOLSendCmdCalibrarLerSerial Then
                            ' This id group always appends the model byte, so the version has
                            ' three parts, such as "03.10.02" for 3, 10 and 2. The status byte is
                            ' read from position gcstAsyncOLSendCmdCalibrarSpanAD.
                            intEquipModel = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarZeroAD, 1))
                            If intEquipVerHigh < 10 Then
                                strFirmwareVersionAux = "0" & intEquipVerHigh.ToString
                            Else
                                strFirmwareVersionAux = intEquipVerHigh.ToString
                            End If
                            If intEquipVerLow < 10 Then
                                strFirmwareVersionAux = strFirmwareVersionAux & ".0" & intEquipVerLow.ToString
                            Else
                                strFirmwareVersionAux = strFirmwareVersionAux & "." & intEquipVerLow.ToString
                            End If
                            If intEquipModel < 10 Then
                                strFirmwareVersionAux = strFirmwareVersionAux & ".0" & intEquipModel.ToString
                            Else
                                strFirmwareVersionAux = strFirmwareVersionAux & "." & intEquipModel.ToString
                            End If
                            intStatusAux = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarSpanAD, 1))
                        ElseIf intEquipId = gcstAsyncOLSendUploadWUI211 Then
                            intEquipModel = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarZeroAD, 1))
                            If intEquipVerHigh < 10 Then
                                strFirmwareVersionAux = "0" & intEquipVerHigh.ToString
                            Else
                                strFirmwareVersionAux = intEquipVerHigh.ToString
                            End If
                            If intEquipVerLow < 10 Then
                                strFirmwareVersionAux = strFirmwareVersionAux & ".0" & intEquipVerLow.ToString
                            Else
                                strFirmwareVersionAux = strFirmwareVersionAux & "." & intEquipVerLow.ToString
                            End If
                            If intEquipModel < 10 Then
                                strFirmwareVersionAux = strFirmwareVersionAux & ".0" & intEquipModel.ToString
                            Else
                                strFirmwareVersionAux = strFirmwareVersionAux & "." & intEquipModel.ToString
                            End If
                            intStatusAux = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarSpanAD, 1))
                            ' Only this id also stores a menu index from two bytes, high byte
                            ' first, and an alarm status from byte 16 in module-wide globals. Any
                            ' id not listed above aborts with False.
                            gintIndexMenuWMB101 = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarZeroAD1, 1)) * gcstOLWUC401_Meter + Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarSpanAD1, 1))
                            gintStatusAlarmeWMB101 = Asc(Mid(strBufferIn, 16, 1))
                        Else
                            Exit For
                        End If

                        ' The name becomes "Nome/VVersao" from the first matching Equipamento row.
                        ' If no row matches, the name stays empty and parsing still continues.
                        strCommandline = "SELECT * FROM Equipamento WHERE Id = " & intEquipId & " ;"
                        rstEquipFound = gdbConst.OpenRecordset(strCommandline, DAO.RecordsetTypeEnum.dbOpenDynaset)

                        'se o equipamento foi encontrado, monta o nome e a versão
                        If rstEquipFound.EOF = False Then
                            strEquipName = rstEquipFound.Fields("Nome").Value.ToString & "/V" & rstEquipFound.Fields("Versao").Value.ToString
                        End If
                        rstEquipFound.Close()

                        ' The serial number is the byte at position gcstAsyncOLSendSPLocal_WMP511
                        ' times gcstOLWUC401_Meter plus the byte at position
                        ' gcstAsyncOLSendUploadWUI211.
                        intSerialNumberAux = Asc(Mid(strBufferIn, gcstAsyncOLSendSPLocal_WMP511, 1)) * gcstOLWUC401_Meter + Asc(Mid(strBufferIn, gcstAsyncOLSendUploadWUI211, 1))
                        ' SubReadComd51 runs a second exchange on the same link. If it reports an
                        ' error, the function returns False and pintSerialNumber is left
                        ' unchanged.
                        Call SubReadComd51(pintID, strConfigAux, strDataHoraAux, intEquipId, blnErrorAux, strFirmwareVersionAux, intCommandLineSize)
                        If blnErrorAux = True Then
                            Exit For
                        End If
                        ' The collected fields are copied into a local cmdlook structure.
                        Dim udtCmdLook As cmdlook
                        With udtCmdLook
                            .intID = pintID
                            .strTipoEquipamento = strEquipName
                            .intTipoEquipamento = intEquipId
                            .strWirebus = "Wirebus"
                            .strFirmwareVersion = strFirmwareVersionAux
                            .intSerialNumber = intSerialNumberAux
                            .strConfiguration = strConfigAux
                            .strDataHora = strDataHoraAux
                            .intStatus = intStatusAux
                        End With
                        ' The serial number is handed back only here, together with True.
                        pintSerialNumber = intSerialNumberAux
                        FunBlnSendCmd11ReportId = True
                        Exit For
                    End If
                Else
                    Exit For
                End If
            End If

        Next intTentativa
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

E_Handler:
        System.Windows.Forms.Application.UseWaitCursor = False
    End Function


    ''' <summary>
    ''' Reads the configuration text and stored date and time from device pintID. The request format
    ''' depends on whether the firmware version is at least the minimum set for pintTipoEquip.
    ''' pblnError stays True unless a reply is parsed, or unless the loop finishes without a
    ''' premature Exit Sub.
    ''' </summary>
    Public Sub SubReadComd51(ByVal pintID As Integer, ByRef pstrConfiguration As String, ByRef pstrDataHora As String, _
                             ByVal pintTipoEquip As Integer, ByRef pblnError As Boolean, ByVal pstrFirmwareVersion As String, ByVal pintSlaveID As Short)
        Dim strDataHoraAux As Date
        Dim lngCodeParity As Object
        Dim blnErrorBack As Boolean
        Dim intI As Integer
        Dim strBufferIn As String
        Dim strErrMsg As String
        Dim strBufferOut As String


        ' Every early Exit Sub below leaves pblnError True; only the line before the end of the
        ' Sub clears it.
        pblnError = True
        lngCodeParity = Nothing
        blnErrorBack = False
        strBufferIn = String.Empty

        strErrMsg = String.Empty

        frmMain.stBarLblOnOff.Text = "Online"

        'define a paridade da porta
        If StrComp(gstrParidade, gcstPar, vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        'Garante que a porta serial esta configurada
        blnErrorBack = False
        strErrMsg = Nothing
        Call MCO_SubChecaPortaCom(blnErrorBack, strErrMsg)

        'Caso ocorra algum erro verifica porta Serial
        If blnErrorBack = True Then
            MsgBox(strErrMsg, vbCritical, lngCodeParity)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Sub
        End If

        If gbytTipoConexao < 2 Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Sub
            End If
        Else
            If gbytTipoConexao = 2 Then
                sub_ConnectEneth()
            End If
        End If
        System.Windows.Forms.Application.UseWaitCursor = True

        strBufferOut = Nothing
        Dim intVerHigh As Integer = 0
        Dim intVerLow As Integer = 0
        ' The version string is split on ".". "02.05.01" gives high 2 and low 5. A two-part
        ' "01.07" gives high 1 and leaves low 0, because the low part is read only when high is
        ' above 1. Any other part count leaves both at 0.
        Dim strFwVersionBreak() As String = pstrFirmwareVersion.Split(CType(".", Char))
        If strFwVersionBreak.Length = 3 Then
            intVerHigh = CType(strFwVersionBreak(0), Integer)
            intVerLow = CType(strFwVersionBreak(1), Integer)
            Dim intVerBuild As Integer = strFwVersionBreak(2)
        Else
            If strFwVersionBreak.Length = 2 Then
                intVerHigh = CType(strFwVersionBreak(0), Integer)
                If intVerHigh > 1 Then
                    intVerLow = CType(strFwVersionBreak(1), Integer)
                End If
            End If
        End If

        Dim shtRegHigh As Short = 0
        Dim shtRegLow As Short = 0
        ' The Select below sets the minimum firmware (intTestHigh.intTestLow) for each equipment
        ' type. Types not listed keep 0.0, which any version meets.
        Dim intTestHigh As Integer = 0
        Dim intTestLow As Integer = 0

        'determinar a largura dos campos da linha de comando
        Select Case pintTipoEquip
            Case 1, 5, 6 '6500 BT
                intTestHigh = 2
                intTestLow = 7
            Case 2, 26 '6500 LT
                intTestHigh = 2
                intTestLow = 4
            Case 4 '6400
                intTestHigh = 0
                intTestLow = 0
            Case 10 '9500
                intTestHigh = 1
                intTestLow = 1
            Case 11 '9500 Gateway
                intTestHigh = 1
                intTestLow = 1
            Case 12, 13, 14, 15 '9600
                intTestHigh = 1
                intTestLow = 3
            Case 19, 34 '9010
                intTestHigh = 1
                intTestLow = 0
            Case 22, 40
                intTestHigh = 1
                intTestLow = 0
            Case 24, 25
                intTestHigh = 1
                intTestLow = 0
            Case 27
                intTestHigh = 1
                intTestLow = 0
            Case 30
                intTestHigh = 1
                intTestLow = 0
            Case 31
                intTestHigh = 1
                intTestLow = 0
            Case 36, 37, 38, 39, 41, 42 '9500 RTD
                intTestHigh = 1
                intTestLow = 0
        End Select


        Dim bytCmdFuncAux As Byte = 0
        ' Version check example: type 2 needs 2.4, so version 2.5 passes (same high, 5 >= 4) and
        ' 3.0 passes (higher high), while 1.9 fails and uses the older request below.
        If intVerHigh > intTestHigh Or (intVerHigh = intTestHigh And intVerLow >= intTestLow) Then

            bytCmdFuncAux = 3
            ' Newer firmware gets a six-byte request: device id, function 3, two bytes of 170,
            ' then 0 and 19. The configuration text then starts at reply position 4.
            strBufferOut = Chr(pintID) & Chr(bytCmdFuncAux) & Chr(170) & Chr(170) & Chr(0) & Chr(19)

            shtRegHigh = gcstAsyncOLSendCmdCalibrarEscreverSerial
            shtRegLow = 4

        Else
            ' Older firmware gets only the device id and a function constant, with the
            ' configuration text starting at reply position 7.
            bytCmdFuncAux = gcstAsyncOLSendCalibWUI211SpanPT100_75mV_Linha

            strBufferOut = Chr(pintID) & Chr(bytCmdFuncAux)

            shtRegHigh = gcstAsyncOLSendWUI211CorrPT100mAC3
            shtRegLow = 7
        End If

        'chama o procedimento para enviar + receber 1 comando baseado no formato binário
        For intI = 1 To gbytNumRetrans + 1
            strBufferIn = Nothing
            ' Unlike in FunBlnSendCmd11ReportId, a failed exchange ends the Sub at once with
            ' pblnError still True.
            If MCO_FunboolEnvRecDado(intI, strBufferOut, strBufferIn, shtRegHigh, False, gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) = False Then
                Exit Sub
            End If

            'Procedimento que gera o CRC com base na String
            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            'a resposta tem q ter CRC e ter mais q 2 caracteres, senão é conclusão que não foi recebido nada, passando p próximo if
            If Len(strBufferIn) > 2 Then

                'Compara se o CRC é válido
                If MCO_funbool_ComparaCRC(strBufferIn) = False Then Exit Sub

                'se estiver tudo OK, sai do FOR, assume que os dados foram recebidos corretamente
                If Asc(Mid(strBufferIn, 2, 1)) <> bytCmdFuncAux + 128 Then
                    ' A byte 2 equal to the request function plus 128 ends the Sub with an error.
                    ' Any other reply is parsed only when pintSlaveID is 222, which
                    ' FunBlnSendCmd11ReportId has already checked before calling here.
                    If pintSlaveID = 222 Then

                        Dim intCommandLineSize As Integer
                        intCommandLineSize = Asc(Mid(strBufferIn, 3, 1))

                        'lê o equipamento pela ultima vez registrada na memória e traz todas as configurações dele
                        Dim strCommandLine As String = Mid(strBufferIn, shtRegLow, 32)
                        ' Up to 32 characters are taken from position shtRegLow, with trailing
                        ' Chr(0) padding removed. If the reply ends before that position, Mid
                        ' gives an empty string, and the localized text at index 293 is used
                        ' instead.
                        If strCommandLine.Length > 0 Then
                            Dim strAux = Mid(strCommandLine, 1, 1)
                            Dim groupItem = strCommandLine.TrimEnd(Chr(0))

                            gstrEquipConfigAtual = groupItem
                            pstrConfiguration = gstrEquipConfigAtual
                        Else
                            gstrEquipConfigAtual = GetStrings(293 + gintLanguage)
                            pstrConfiguration = gstrEquipConfigAtual
                        End If

                        Dim strDataReadout As String = ""

                        'processamentos para data e hora
                        Dim intYear As Integer = Asc(Mid(strBufferIn, shtRegLow + 32, 1))
                        ' The date and time bytes follow the 32-character configuration field:
                        ' year at offset 32 and hour at offset 35, with the others at offsets
                        ' given by constants.
                        Dim intMonth As Integer = Asc(Mid(strBufferIn, shtRegLow + gcstAsyncOLSendCalibWUI211SpanSAnaCorrente, 1))
                        Dim intDay As Integer = Asc(Mid(strBufferIn, shtRegLow + gcstAsyncOLSendCalibWUI211SpanSAnaTensao, 1))
                        Dim intHour As Integer = Asc(Mid(strBufferIn, shtRegLow + 35, 1))
                        Dim intMinute As Integer = Asc(Mid(strBufferIn, shtRegLow + gcstAsyncOLSendWUI211TensaoRefAD, 1))
                        Dim intSecond As Integer = Asc(Mid(strBufferIn, shtRegLow + gcstAsyncOLSendCalibWUI211Salvar, 1))

                        ' All six bytes zero means no stored timestamp. The placeholder is
                        ' returned, and the Sub still finishes with pblnError False.
                        If intYear = 0 And intMonth = 0 And intDay = 0 And intHour = 0 And intMinute = 0 And intSecond = 0 Then
                            pstrDataHora = "00:00:00 00:00:00"
                            Exit For
                        Else
                            ' A year byte at or above the constant threshold gets 1900 added; a
                            ' smaller byte gets gcstReconnectWaitTime added instead.
                            If intYear >= gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C3 Then
                                intYear = intYear + 1900
                            Else
                                intYear = intYear + gcstReconnectWaitTime
                            End If
                            strDataReadout = DateSerial(intYear, intMonth, intDay) & " " & TimeSerial(intHour, intMinute, intSecond)
                            ' DateSerial and TimeSerial already roll out-of-range parts over, so
                            ' the conversion here normally succeeds. If it throws anyway, the
                            ' placeholder is set, but the IsDate check below still overwrites it.
                            Try
                                strDataHoraAux = strDataReadout
                                VB6.Format(strDataHoraAux, "dd/mm/yy HH:mm:ss")
                            Catch ex As Exception
                                pstrDataHora = "00:00:00 00:00:00"
                            End Try

                            If IsDate(strDataHoraAux) Then
                                pstrDataHora = VB6.Format(strDataHoraAux, "dd/mm/yy HH:mm:ss")
                            Else
                                pstrDataHora = ""
                            End If
                        End If

                        Exit For
                    End If
                Else
                    Exit Sub
                End If
            End If

            ' After the last of the gbytNumRetrans + 1 attempts gets a short reply, the Sub ends
            ' with pblnError still True.
            If intI > gbytNumRetrans Then
                Exit Sub
            End If
        Next intI

        '______________________________________________________________________________________
        pblnError = False

        'FINALIZA MODULO

    End Sub

    ''' <summary>
    ''' Sends pstrBuffer with retries and, on success, returns True with the two-byte value taken
    ''' from reply bytes 5 and 6 in pintBufferIn. Failures show a message only for CRC mismatch or
    ''' no reply after the last attempt, and always return False.
    ''' </summary>
    Public Function FunBlnSendGenericCmd06(ByVal pstrBuffer As String, Optional ByRef pintBufferIn As Integer = 0) As Boolean
        Dim strBufferIn As String
        Dim intI As Integer
        Dim intTipoComando As Short

        intI = 0
        strBufferIn = ""
        FunBlnSendGenericCmd06 = False

        On Error GoTo E_Handler

        System.Windows.Forms.Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim i As Long = 0
        sub_RxTxImg(False)
        i = i + 1
        sub_UpdatePrgBar(i, False)
        frmMain.sbStatusBar_Panel3.Value = i

        ' This routine uses command type 8 and passes 5000 as the last exchange argument, compared
        ' with 500 in the routines above.
        intTipoComando = 8

        strBufferIn = ""

        ' Retries happen only when the reply is two characters or fewer. Any other outcome either
        ' leaves the loop with success or jumps to E_Handler.
        For intI = 1 To gbytNumRetrans + 1
            ' A failed exchange ends at once without retrying, even when attempts remain.
            If MCO_FunboolEnvRecDado(intI, pstrBuffer, strBufferIn, intTipoComando, False, 5000) = False Then
                'necessário forçar o tratamento de erro
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                GoTo E_Handler
            End If

            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If
            'Procedimento que gera o CRC com base na String
            MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            'a resposta tem q ter CRC e ter mais q 2 caracteres, senão é conclusão que não foi recebido nada, passando p próximo if
            If Len(strBufferIn) > 2 Then

                'Procedimento que compara o CRC com base na String
                If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                    'se estiver tudo OK, caso não tenha alarme, sai do FOR, assume que os dados foram recebidos corretamente
                    'no caso de alarme, a caixa de confirmação de leitura não será mais mostrada
                    If Asc(Mid(strBufferIn, 2, 1)) <> gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C15 Then
                        ' The two-byte result is bytes 5 and 6 (the value echoed), high byte
                        ' first. It is set only on success.
                        pintBufferIn = Asc(Mid(strBufferIn, 5, 1)) * gcstOLWUC401_Meter + Asc(Mid(strBufferIn, 6, 1))
                        Exit For
                    Else
                        ' A byte 2 equal to gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C15 ends the
                        ' call with False and no message, and pintBufferIn keeps its prior value.
                        If Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C15 Then
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            GoTo E_Handler
                        End If
                    End If
                Else
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage), vbInformation)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo E_Handler
                End If
            Else
                'passando aqui, significa q o equipamento não respondeu com dados. Vai ser tentado enviar o comunado de polling novamente GBYTNUMRETRANS vezes
                If intI > gbytNumRetrans Then
                    'se atingir o valor maximo de tentativas, mostra o erro na tela. No parse ele não recebeu ou não entendeu a resposta do modulo
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), vbInformation)
                    ' On the final attempt intI is gbytNumRetrans + 1, so this branch always fires
                    ' there. For example, with gbytNumRetrans = 2, attempts 1 and 2 retry and
                    ' attempt 3 shows the message.
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo E_Handler
                End If
            End If

        Next

        '______________________________________________________________________________________
        'FINALIZA MODULO
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Only reachable through Exit For, because the last attempt with a short reply always
        ' jumps to E_Handler.
        FunBlnSendGenericCmd06 = True

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' Common cleanup for all failures; the return value stays False.
E_Handler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

    End Function


End Module
