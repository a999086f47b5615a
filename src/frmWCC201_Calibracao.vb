' Drives device calibration over the program's shared command link. Click handlers build short
' frames and append them to the global gAsyncCmmdSend queue. The public FunBln functions each do
' one synchronous exchange, check the reply's CRC and pull values out of it. Most frames start
' with gbytID, the character "@" and the two bytes of gintSenhaCalibWCC201 (high byte first),
' followed by a command code and data bytes. Access is staged: btnLogin queues the password frame
' as index 1505, FunBln_WCC201_SendSenhaCalibrar sends it, sets bit 8 of gintOnLineStatus and
' reveals the calibration controls, and closing the form clears that bit again.
Option Compare Text

''' <summary>
''' The form declares no fields of its own. All shared state lives in globals such as
''' gAsyncCmmdSend, gintOnLineStatus, gbytID and gintSenhaCalibWCC201, and in the default instances
''' frmMain, frmPrgBar and frmADLogger.
''' </summary>
Public Class frmWCC201_Calibracao

    ''' <summary>
    ''' Runs on every close, including the one triggered by cmdOk. It restores the calibration menu
    ''' entry through frmMain.
    ''' </summary>
    Private Sub frmWCC201_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Clears bit 8 while keeping the other bits, so a status of 9 becomes 1, and the
        ' calibration unlock must be earned again the next time the form opens.
        gintOnLineStatus = gintOnLineStatus And (Not 8)
    End Sub
    '----------------------------------------------------------------------------------------------------
    'Name : FunBln_WCC201_CalibrarFloat
    ' In : pstrBuffer   -
    '    : pintTimeOut  -
    '----------------------------------------------------------------------------------------------------
    Public Function FunBln_WCC201_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        ' Sends pstrBuffer once and, on a good reply, passes the reply's bytes 5 to 8 with
        ' psngValue to FunBln_Convert_4BytesToFloat. Returns True only when the reply is longer
        ' than two characters, passes the CRC check and has a second character other than code
        ' 192. Every failure path closes frmPrgBar, hides sbStatusBar_Panel3 and clears the wait
        ' cursor before returning False, and psngValue is not touched on those paths.
        Dim bTipoCfg As Boolean = False
        Dim bCount As Integer = 0
        Dim i As Integer = 0
        Dim bytBuffer(3) As Byte
        Dim strAux As String = ""
        Dim strReceived As String = ""
        Dim strSent As String = ""
        Dim bytRetransmit As String = ""


        ' The result starts as False, so every Exit Function below and the deu_erro handler report
        ' failure unless the success path at the end sets True.
        FunBln_WCC201_CalibrarFloat = False

        Application.UseWaitCursor = True

        ' From here any runtime error jumps to deu_erro. That includes a reply longer than two but
        ' shorter than eight characters: Mid then returns an empty string at a later position and
        ' Asc raises, so the call ends with False.
        On Error GoTo deu_erro
        frmPrgBar.Show()    'Mostra o frmPrgBar

        sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        ' The progress range is 0 to 1 because exactly one command is exchanged; the value is set
        ' to 1 below, before the exchange starts.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngCmdIncImg As Long
        lngCmdIncImg = 0

        ' sub_RxTxImg and sub_UpdatePrgBar move frmPrgBar to step 1 of 1, in step with the
        ' status-bar value.
        sub_RxTxImg(False)
        lngCmdIncImg = lngCmdIncImg + 1
        sub_UpdatePrgBar(lngCmdIncImg, False)

        frmMain.sbStatusBar_Panel3.Value = lngCmdIncImg

        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0

        'Verificar se será enviado o Broadcast
        Dim bytBroadcast As Short = 0
        'Verificar se será enviado o comando de 9 bytes ou de 10
        Dim bytCmd9or10 As Short = 0      '0 = 9 Bytes, 1 = 10 Bytes
        Dim lngI As Integer = 0

        lngCmdInc = 0
        lngCmdInc2 = 0

        ' This value is passed on as the fourth argument of MCO_FunboolEnvRecDado.
        ' FunBln_WCC201_Calibrar passes 8 and FunBln_WCC201_CalibrarZero goes through this
        ' function with 9, so each value must stay with the command it belongs to.
        bytCmd9or10 = 9
        strSent = ""

        '-------- INICIO DO ENVIO VIA SERIAL
        'Varre os comandos de envio a serem executados
        For bCount = 1 To 1

            ' The reply comes back in strSent. A failed exchange returns False silently, without a
            ' message box.
            If Not MCO_FunboolEnvRecDado(bCount, pstrBuffer, strSent, bytCmd9or10, False, pintTimeOut) Then

                frmPrgBar.Close()       'Fecha o frmPrgBar
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' For gbytTipoConexao values below 2, pending window messages are processed before the
            ' reply is checked.
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If

            'this is a final answer, so verify CRC
            MCO_Sub_GeraCRC_TCP_Com(strSent)

            ' Replies of two characters or fewer skip all decoding and fall through to the
            ' message-99 branch, which returns False.
            If Len(strSent) > 2 Then
                If MCO_funbool_ComparaCRC(strSent) Then
                    ' Mid is 1-based, so this reads the second character. Code 192 there makes the
                    ' function return False with no message; any other code counts as a good
                    ' reply.
                    If Asc(Mid(strSent, 2, 1)) <> 192 Then


                        ' Reply characters 5 to 8 are stored in reverse order: character 5 goes to
                        ' bytBuffer(3) and character 8 to bytBuffer(0). For example, codes 65, 32,
                        ' 0, 0 at characters 5 to 8 give bytBuffer = 0, 0, 32, 65 before
                        ' conversion.
                        bytBuffer(3) = Asc(Mid(strSent, 5, 1))
                        bytBuffer(2) = Asc(Mid(strSent, 6, 1))
                        bytBuffer(1) = Asc(Mid(strSent, 7, 1))
                        bytBuffer(0) = Asc(Mid(strSent, 8, 1))

                        'grava Valor Float
                        Dim blnConvert As Boolean = FunBln_Convert_4BytesToFloat(bytBuffer, psngValue)
                        ' Leaving the loop here is what skips the message-99 failure branch below.
                        Exit For


                    Else
                        If Asc(Mid(strSent, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' A CRC mismatch shows text GetStrings(106 + gintLanguage) and returns False
                    ' without retrying.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            'retransmit command = gbytNumRetrans    
            If bCount > 0 Then
                ' Only reached when the reply was two characters or fewer, since every other path
                ' exits earlier. bCount is 1 here, so this branch always shows GetStrings(99 +
                ' gintLanguage) and returns False.
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()       'Fecha o frmPrgBar
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next bCount
        '-------- FIM DO ENVIO/RECEBIMENTO VIA SERIAL


        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        ' True is set only after the progress form is closed and the panel hidden, on the single
        ' path that reached Exit For.
        FunBln_WCC201_CalibrarFloat = True

        Application.UseWaitCursor = False

        Exit Function

' Target of On Error: undoes the progress and cursor state and returns with the result still
' False.
deu_erro:
        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    '----------------------------------------------------------------------------------------------------
    'Name : FunBln_WCC201_Calibrar
    ' In : pstrBuffer   -
    '    : pintTimeOut  -
    '----------------------------------------------------------------------------------------------------
    Public Function FunBln_WCC201_Calibrar(ByVal pstrBuffer As String, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        ' Same exchange as FunBln_WCC201_CalibrarFloat, with selector 8 and no decoding. True only
        ' means that a reply longer than two characters passed the CRC check and did not carry
        ' code 192 as its second character. Short replies give message 99 and CRC mismatches give
        ' message 106, both returning False.
        Dim bTipoCfg As Boolean = False
        Dim bCount As Integer = 0
        Dim i As Integer = 0
        Dim bytBuffer(3) As Byte
        Dim strAux As String = ""
        Dim strReceived As String = ""
        Dim strSent As String = ""
        Dim bytRetransmit As String = ""


        ' Starts False so the early exits and deu_erro report failure.
        FunBln_WCC201_Calibrar = False

        Application.UseWaitCursor = True

        ' Any runtime error from here, including one inside the shared UI helpers, ends in
        ' deu_erro with False.
        On Error GoTo deu_erro
        frmPrgBar.Show()    'Mostra o frmPrgBar

        sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngCmdIncImg As Long
        lngCmdIncImg = 0

        sub_RxTxImg(False)
        lngCmdIncImg = lngCmdIncImg + 1
        sub_UpdatePrgBar(lngCmdIncImg, False)

        frmMain.sbStatusBar_Panel3.Value = lngCmdIncImg

        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0

        'Verificar se será enviado o Broadcast
        Dim bytBroadcast As Short = 0
        'Verificar se será enviado o comando de 9 bytes ou de 10
        Dim bytCmd9or10 As Short = 0      '0 = 9 Bytes, 1 = 10 Bytes
        Dim lngI As Integer = 0

        lngCmdInc = 0
        lngCmdInc2 = 0

        ' Selector 8 here, unlike the 9 used by the float and return-value readers.
        bytCmd9or10 = 8
        strSent = ""

        '-------- INICIO DO ENVIO VIA SERIAL
        'Varre os comandos de envio a serem executados
        For bCount = 1 To 1

            ' pintTimeOut defaults to 2000 and is passed on unchanged. A failed exchange returns
            ' False without a message.
            If Not MCO_FunboolEnvRecDado(bCount, pstrBuffer, strSent, bytCmd9or10, False, pintTimeOut) Then

                frmPrgBar.Close()       'Fecha o frmPrgBar
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If

            'this is a final answer, so verify CRC
            MCO_Sub_GeraCRC_TCP_Com(strSent)

            If Len(strSent) > 2 Then
                If MCO_funbool_ComparaCRC(strSent) Then
                    ' A good reply leaves the loop at once; nothing is read from it.
                    If Asc(Mid(strSent, 2, 1)) <> 192 Then
                        Exit For
                    Else
                        ' Code 192 in the second character returns False silently, unlike a CRC
                        ' mismatch, which shows a message.
                        If Asc(Mid(strSent, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            'retransmit command = gbytNumRetrans    
            If bCount > 0 Then
                ' Only short replies get here, and bCount is 1, so they always end with message 99
                ' and False.
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()       'Fecha o frmPrgBar
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next bCount
        '-------- FIM DO ENVIO/RECEBIMENTO VIA SERIAL


        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WCC201_Calibrar = True

        Application.UseWaitCursor = False

        Exit Function

' Error path: hides the progress UI and returns the preset False.
deu_erro:
        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function
    ''' <summary>
    ''' Makes this form an MDI child of the frmMain default instance and shows frmMain, so
    ''' constructing the form also brings up the main window.
    ''' </summary>
    Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Scans gAsyncCmmdSend for entries with CommandIndex 1505, the password frame queued by
    ''' cmdSendPasswordCal. Each one is sent synchronously, with up to gbytNumRetrans + 1 attempts
    ''' and a timeout argument of 10. On an accepted reply it sets bit 8 of gintOnLineStatus and
    ''' calls liberarCalibração. Returns True only if at least one such entry exists and every one
    ''' is accepted; with none queued it returns False. Entries are not removed from the queue here.
    ''' </summary>
    Public Function FunBln_WCC201_SendSenhaCalibrar() As Boolean
        Dim bTipoCfg As Boolean = False
        Dim iCont As Integer = 0
        Dim iCont2 As Integer = 0
        Dim iCont3 As Integer = 0
        Dim iCountByte As Integer = 0
        Dim iCountBroad As Integer = 0
        Dim lngCmdInc As Integer = 0
        Dim lngCmdInc2 As Integer = 0
        Dim lngEstadoCmd As Integer = 0
        Dim bytBroadcast As Integer = 0
        Dim bytCmdVariavel As Integer = 0
        Dim strSent As String = ""
        Dim strReceived As String = ""
        Dim strAuxException As String = ""
        Dim bytRetransmit As String = ""

        ' Any runtime error jumps to deu_erro. That path hides the progress UI but leaves
        ' gbCalibracao hidden and cmdSalvar disabled, and returns False.
        On Error GoTo deu_erro
        FunBln_WCC201_SendSenhaCalibrar = False

        lngCmdInc = 0
        iCont = 0
        iCont2 = 0
        iCont3 = 0
        iCountBroad = 0
        iCountByte = 0
        lngEstadoCmd = 0

        ' gAsyncCmmdSend must already be allocated: reading Length on a Nothing array raises,
        ' which lands in deu_erro.
        For lngCmdInc = 0 To gAsyncCmmdSend.Length - 1

            If gAsyncCmmdSend(lngCmdInc).CommandIndex = 1505 Then
                ' Reset for each matching entry, so a failure on a later entry is not masked by an
                ' earlier success.
                FunBln_WCC201_SendSenhaCalibrar = False

                ' cmdSalvar and gbCalibracao stay locked while the password is checked;
                ' liberarCalibração turns them back on only after an accepted reply.
                cmdSalvar.Enabled = False

                Application.UseWaitCursor = True
                
                gbCalibracao.Visible = False
                Application.UseWaitCursor = True

                ' The frmMain online timer is switched off before the exchange, and this method
                ' does not switch it back on.
                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()    'Mostra o frmPrgBar

                'chamada para tela de RX
                sub_EnableImg(True)

                frmPrgBar.imgRXOff.BringToFront()

                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1

                frmMain.sbStatusBar_Panel3.Visible = True

                'define RX img
                Dim lngCmdIncImg As Long
                lngCmdIncImg = 0

                sub_RxTxImg(False)
                lngCmdIncImg = lngCmdIncImg + 1
                sub_UpdatePrgBar(lngCmdIncImg, False)

                frmMain.sbStatusBar_Panel3.Value = lngCmdIncImg

                bytBroadcast = 0
                bytCmdVariavel = 0
                iCountBroad = 0

                strSent = ""
                strReceived = ""

                bytCmdVariavel = 9

                ' Despite its name, strReceived holds the outgoing frame taken from the queue
                ' entry; the reply arrives in strSent.
                strReceived = gAsyncCmmdSend(lngCmdInc).Buffer

                ' Attempt loop. With gbytNumRetrans = 2 there are up to three tries, with iCont =
                ' 1, 2 and 3.
                For iCont = 1 To (gbytNumRetrans + 1)
                    ' A failed exchange aborts at once with message 102 and title 103, without
                    ' retrying. Only bad-CRC or too-short replies lead to another attempt.
                    If Not MCO_FunboolEnvRecDado(iCont, strReceived, strSent, bytCmdVariavel, False, 10) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()       'Fecha o frmPrgBar
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                    If gbytTipoConexao < 2 Then
                        Application.DoEvents()
                    End If

                    'this is a final answer, so verify CRC
                    MCO_Sub_GeraCRC_TCP_Com(strSent)

                    ' Replies of two characters or fewer, and replies with a bad CRC, fall through
                    ' to the retry test without any message.
                    If Len(strSent) > 2 Then

                        If MCO_funbool_ComparaCRC(strSent) Then

                            If Asc(Mid(strSent, 2, 1)) <> 192 Then
                                Exit For
                            Else
                                If Asc(Mid(strSent, 2, 1)) = 192 Then
                                    ' The rejection message appends the decimal code of the
                                    ' reply's third character. For a third character with code 3,
                                    ' the text is followed by a space and "3".
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strSent, 3, 1)), MsgBoxStyle.Information)
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If

                        Else
                        End If

                    End If

                    ' Gives up only on the last attempt. With gbytNumRetrans = 2, failures on
                    ' tries 1 and 2 loop again, and a failure on try 3 (3 > 2) returns False
                    ' silently.
                    If iCont > gbytNumRetrans Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                Next iCont

                ' Reached only through Exit For on an accepted reply.
                frmPrgBar.Close()       'Fecha o frmPrgBar
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WCC201_SendSenhaCalibrar = True

                ' Bit 8 marks calibration as unlocked; the FormClosed handler clears it again.
                gintOnLineStatus = gintOnLineStatus Or 8

                ' Rebuilds the tabs for the logged-in level and shows the controls that were
                ' hidden above.
                liberarCalibração()

                Application.UseWaitCursor = False

            End If

        Next

        Exit Function

' Error path: the result keeps whatever value was last assigned, which is False on every path that
' can reach here.
deu_erro:
        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function
    '----------------------------------------------------------------------------------------------------
    'Name : FunBln_WCC201_CalibrarRetorno
    'Desc : Recebe dados dos campos de carro (modbus) e Analógico
    ' In :
    '    : pintTimeOut  -
    '----------------------------------------------------------------------------------------------------

    Public Function FunBln_WCC201_CalibrarRetorno(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        ' Sends pstrBuffer once with selector 9. On a good reply it fills pintBufferIn from reply
        ' characters 6 and 7 and pintBufferInAD from characters 8 and 9, each read as a big-endian
        ' 16-bit value. Unlike the other readers, it does not call Application.DoEvents between
        ' the exchange and the CRC check. Both ByRef outputs stay unchanged whenever it returns
        ' False.
        Dim bTipoCfg As Boolean = False
        Dim bCount As Integer = 0
        Dim i As Integer = 0
        Dim bytBuffer(3) As Byte
        Dim strAux As String = ""
        Dim strReceived As String = ""
        Dim strSent As String = ""
        Dim bytRetransmit As String = ""


        ' Starts False; only the end of the success path sets True.
        FunBln_WCC201_CalibrarRetorno = False

        Application.UseWaitCursor = True

        ' Runtime errors, including Asc on an empty Mid result from a short reply, end in deu_erro
        ' with False.
        On Error GoTo deu_erro

        frmPrgBar.Show()    'Mostra o frmPrgBar

        sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngCmdIncImg As Long
        lngCmdIncImg = 0

        sub_RxTxImg(False)
        lngCmdIncImg = lngCmdIncImg + 1
        sub_UpdatePrgBar(lngCmdIncImg, False)

        frmMain.sbStatusBar_Panel3.Value = lngCmdIncImg

        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0

        'Verificar se será enviado o Broadcast
        Dim bytBroadcast As Short = 0
        'Verificar se será enviado o comando de 9 bytes ou de 10
        Dim bytCmd9or10 As Short = 0      '0 = 9 Bytes, 1 = 10 Bytes
        Dim lngI As Integer = 0

        lngCmdInc = 0
        lngCmdInc2 = 0

        ' Same selector as FunBln_WCC201_CalibrarFloat.
        bytCmd9or10 = 9
        strSent = ""

        '-------- INICIO DO ENVIO VIA SERIAL
        'Varre os comandos de envio a serem executados
        For bCount = 1 To 1

            ' The reply is read back from strSent; a failed exchange returns False silently.
            If Not MCO_FunboolEnvRecDado(bCount, pstrBuffer, strSent, bytCmd9or10, False, pintTimeOut) Then

                frmPrgBar.Close()       'Fecha o frmPrgBar
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            'this is a final answer, so verify CRC
            MCO_Sub_GeraCRC_TCP_Com(strSent)

            ' Replies of two characters or fewer fall through to the message-99 branch.
            If Len(strSent) > 2 Then
                If MCO_funbool_ComparaCRC(strSent) Then
                    If Asc(Mid(strSent, 2, 1)) <> 192 Then

                        ' High byte first: characters with codes 1 and 44 give 1 * 256 + 44 = 300,
                        ' and every result lies in 0 to 65535. A reply with more than two but
                        ' fewer than nine characters makes Asc fail on an empty Mid result and
                        ' ends in deu_erro.
                        pintBufferIn = Asc(Mid(strSent, 6, 1)) * 256 + Asc(Mid(strSent, 7, 1))
                        pintBufferInAD = Asc(Mid(strSent, 8, 1)) * 256 + Asc(Mid(strSent, 9, 1))

                        Exit For
                    Else
                        If Asc(Mid(strSent, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' A CRC mismatch shows message 106, and both outputs keep their previous
                    ' values.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If

            'retransmit command = gbytNumRetrans    
            If bCount > 0 Then
                ' Only short replies reach this; bCount is 1, so the result is message 99 and
                ' False.
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()       'Fecha o frmPrgBar
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next bCount
        '-------- FIM DO ENVIO/RECEBIMENTO VIA SERIAL


        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WCC201_CalibrarRetorno = True

        Application.UseWaitCursor = False

        Exit Function

' Error path shared by all runtime errors in this function.
deu_erro:
        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Queues, without sending, a frame with command code 9 and two zero bytes under CommandIndex
    ''' 1506. This happens only while bit 1 of gintOnLineStatus is set; otherwise the click does
    ''' nothing.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""

        ' Bit 1 of gintOnLineStatus gates every queuing handler in this form, while bit 8 is the
        ' separate calibration-unlocked flag.
        If (gintOnLineStatus And 1) <> 0 Then

            ' ReDim Preserve grows the queue by one slot and keeps the existing entries. For a
            ' queue holding entries 0 to 2, the new command goes to index 3.
            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)
            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(9) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2

            'estrutura de envio de dados
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            ' The 1000 timeout and the CommandIndex travel with the frame. The index is how queue
            ' scanners, such as FunBln_WCC201_SendSenhaCalibrar looking for 1505, recognise a
            ' command.
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1506

        End If

    End Sub

    ''' <summary>
    ''' Queues command code 1 followed by three zero bytes as CommandIndex 1507. cmdZeroSensor_Click
    ''' queues the same index with only two zero bytes, so the two frames differ in length.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            ' The new entry's index is one past the current upper bound.
            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(1) & Chr(&H0) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1507

        End If

    End Sub

    ''' <summary>
    ''' Code 7 with two zero bytes, as index 1508. cmdSpamSaidaAnalog_Click also uses code 7 but
    ''' fills the two bytes with a value.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(7) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1508

        End If

    End Sub

    ''' <summary>
    ''' Code 8 with two zero bytes, as index 1509. cmdEnviarSerial_Click uses code 8 too, but fills
    ''' the two bytes from nUDSerial.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(8) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1509

        End If

    End Sub

    ''' <summary>
    ''' Code 12 with two zero bytes, as index 1510. cmdvalordetensaocel_Click queues the identical
    ''' frame under index 1528.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(12) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1510

        End If

    End Sub

    ''' <summary>
    ''' Code 9 with two zero bytes, as index 1511. This is the same frame that cmdSalvar_Click
    ''' queues under 1506.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(9) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1511

        End If

    End Sub

    ''' <summary>
    ''' Code 11 with two zero bytes, as index 1512. Button1_Click_1 and Button1_Click_2 send the
    ''' same frame under 1518.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            ' The password is split into high and low bytes: with gintSenhaCalibWCC201 = 1234 the
            ' frame carries 4 and 210, since 4 * 256 + 210 = 1234. cmdSendPasswordCal stores only
            ' values from 0 to 32767, or 0 on rejected input, so the high byte it produces stays
            ' in 0 to 127.
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & _
                Chr(11) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1512


        End If

    End Sub

    ''' <summary>
    ''' Code 6 with two zero bytes, as index 1513. Here CommandIndex is set before Buffer, but all
    ''' three fields are filled before the handler returns.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1513

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(6) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000

        End If

    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Hands the work to MDC_SubSendCmd11. Unlike the other handlers, it does not check bit 1 of
    ''' gintOnLineStatus itself.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' Queues code 8 with the nUDSerial value as two bytes under index 1514. A value of 1000 is
    ''' sent as 3 and 232 (3 * 256 + 232 = 1000), and the frame ends there with no trailing zero
    ''' bytes.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""
        Dim i As Single = 0
        Dim strRetorno As String = ""

        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)
            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(8) _
                    & Chr(CLng(nUDSerial.Value) \ 256) & Chr(CInt(nUDSerial.Value Mod 256))


            'estrutura de envio de dados
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1514

        End If

    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which clears the calibration bit in gintOnLineStatus.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Code 10 followed by strRetorno (two zero bytes), queued as index 1515. cmdDefaultCal_Click_1
    ''' also uses code 10, but with four zero bytes and index 1517.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""
        Dim i As Single = 0
        Dim strRetorno As String = ""
        Dim eltAux As Integer = 0


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1515

            ' The two data bytes are fixed at zero here rather than taken from a control.
            strRetorno = Chr(&H0) & Chr(&H0)


            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(10) & strRetorno

            'estrutura de envio de dados
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000

        End If

    End Sub

    ''' <summary>
    ''' Same frame as cmdZero_Click (code 1 and three zero bytes), but queued under index 1516.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(1) & Chr(&H0) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1516

        End If

    End Sub

    ''' <summary>
    ''' Code 11 with two zero bytes under index 1518, the same frame and index as Button1_Click_2,
    ''' but without its confirmation prompt.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""

        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(11) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1518

        End If

    End Sub

    ''' <summary>
    ''' Code 18 with two zero bytes, queued as index 1519.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(18) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1519

        End If

    End Sub

    ''' <summary>
    ''' Code 1 with two zero bytes, queued as 1507. This is the same index as cmdZero_Click, whose
    ''' frame has one more zero byte.
    ''' </summary>
    Private Sub cmdZeroSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSensor.Click
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(1) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1507

        End If

    End Sub
    '----------------------------------------------------------------------------------------------------
    'Name : FunBln_WCC201_CalibrarZero
    Public Function FunBln_WCC201_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        ' Sends a frame with command code 1 and two zero bytes synchronously through
        ' FunBln_WCC201_CalibrarFloat instead of queuing it, and returns that call's success. The
        ' nested call shows and closes frmPrgBar and clears the wait cursor itself. By the time
        ' control returns here the progress form is already closed, and the cleanup below repeats
        ' those steps.
        Dim bTipoCfg As Boolean = False
        Dim bCount As Integer = 0
        Dim i As Integer = 0
        Dim bytBuffer(3) As Byte
        Dim strAux As String = ""
        Dim strReceived As String = ""
        Dim strSent As String = ""
        Dim bytRetransmit As String = ""


        FunBln_WCC201_CalibrarZero = False

        Application.UseWaitCursor = True

        ' Runtime errors here, or a False from the nested call, both end in deu_erro.
        On Error GoTo deu_erro

        frmPrgBar.Show()    'Mostra o frmPrgBar

        sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim verMajor As Integer = 0
        Dim verMinor As Integer = 0
        Dim verBuild As Integer = 0

        Dim bFgw As Boolean = FunGetFirmwareVersion(verMajor, verMinor, verBuild)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngCmdIncImg As Long
        lngCmdIncImg = 0

        sub_RxTxImg(False)
        lngCmdIncImg = lngCmdIncImg + 1
        sub_UpdatePrgBar(lngCmdIncImg, False)

        frmMain.sbStatusBar_Panel3.Value = lngCmdIncImg

        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0

        'Verificar se será enviado o Broadcast
        Dim bytBroadcast As Short = 0
        'Verificar se será enviado o comando de 9 bytes ou de 10
        Dim bytCmd9or10 As Short = 0      '0 = 9 Bytes, 1 = 10 Bytes
        Dim lngI As Integer = 0

        lngCmdInc = 0
        lngCmdInc2 = 0

        bytCmd9or10 = 0
        Dim strBufferString As String = ""

        ' Built from the global ID and password, not from any control. It has the same layout as
        ' the frame cmdZeroSensor_Click queues.
        strBufferString = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(1) & Chr(0) & Chr(0)

        Dim dSABuffer As Single = 0.0
        Dim boolFuncao As Boolean = False

        ' pintTimeOut is forwarded. A runtime error inside the nested call is handled there and
        ' comes back as False.
        boolFuncao = FunBln_WCC201_CalibrarFloat(strBufferString, dSABuffer, pintTimeOut)
        ' dSABuffer is not used; a failed exchange returns False.
        If boolFuncao = False Then GoTo deu_erro

        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WCC201_CalibrarZero = True
        Application.UseWaitCursor = False
        Exit Function

deu_erro:
        frmPrgBar.Close()       'Fecha o frmPrgBar
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Code 2 with the nUDSpamCelula value as high and low byte, index 1520. For example, 10000
    ''' goes out as 39 and 16 (39 * 256 + 16 = 10000).
    ''' </summary>
    Private Sub cmdSpamCelula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamCelula.Click
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(2) & Chr(CLng(nUDSpamCelula.Value) \ 256) & Chr(CInt(nUDSpamCelula.Value Mod 256)) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1520

        End If
    End Sub

    ''' <summary>
    ''' Code 3 with nUDCalPesoPadrao as two bytes, index 1521. A value of 3000 becomes 11 and 184
    ''' (11 * 256 + 184 = 3000).
    ''' </summary>
    Private Sub cmdPesoPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPesoPadrao.Click
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(3) & Chr(CLng(nUDCalPesoPadrao.Value) \ 256) & Chr(CInt(nUDCalPesoPadrao.Value Mod 256)) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1521

        End If
    End Sub

    ''' <summary>
    ''' Code 5 with two zero bytes, index 1522. It carries no value, unlike the frames from
    ''' cmdSpamCelula_Click and cmdPesoPadrao_Click.
    ''' </summary>
    Private Sub cmdSpamScalaPesoPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamScalaPesoPadrao.Click
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(5) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1522

        End If
    End Sub

    ''' <summary>
    ''' Code 4 with nUDPontoDecimal as two bytes, index 1523; a setting of 3 is sent as 0 and 3. The
    ''' Load handler fills nUDPontoDecimal from gintENGDP_WCC201.
    ''' </summary>
    Private Sub cmdPontoDecimal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPontoDecimal.Click
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(4) & Chr(CLng(nUDPontoDecimal.Value) \ 256) & Chr(CInt(nUDPontoDecimal.Value Mod 256)) 'ID - STX - Senha No. 1 - Senha No. 2
            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1523

        End If

    End Sub
   
    ''' <summary>
    ''' Code 6 with a 16-bit value derived from nUDZeroSaidaAnalog, queued as index 1524.
    ''' </summary>
    Private Sub cmdCalZeroSaidaAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalZeroSaidaAnalog.Click
        Dim lngCmdInc As Long = 0

        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc)

            'fornece dado calibrar
            Dim nAux As Single = 0.0F
            ' 65536 - (v * -1) equals 65536 + v. For v = -100 this gives 65436, sent as 255 and
            ' 156, which is the 16-bit two's-complement form of -100.
            nAux = CSng(65536 - (nUDZeroSaidaAnalog.Value * (-1)))
            Dim srtBuffer1 As String = ""

            srtBuffer1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(6) & Chr(CLng(nAux) \ 256) & Chr(CInt(nAux Mod 256))

            'estrutura de envio da balan

            gAsyncCmmdSend(lngCmdInc).Buffer = srtBuffer1
            gAsyncCmmdSend(lngCmdInc).TimeOut = 1000

            gAsyncCmmdSend(lngCmdInc).CommandIndex = 1524

        End If
    End Sub

    ''' <summary>
    ''' Code 7 with nUDCalSaidaAnalog as high and low byte, index 1525. Unlike the zero handler, the
    ''' value is sent as it is: 4000 becomes 15 and 160.
    ''' </summary>
    Private Sub cmdSpamSaidaAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamSaidaAnalog.Click
        Dim lngCmdInc As Long = 0

        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc)

            Dim srtBuffer1 As String = ""

            srtBuffer1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(7) & Chr(CLng(nUDCalSaidaAnalog.Value) \ 256) & Chr(CInt(nUDCalSaidaAnalog.Value Mod 256))

            'estrutura de envio da balan

            gAsyncCmmdSend(lngCmdInc).Buffer = srtBuffer1
            gAsyncCmmdSend(lngCmdInc).TimeOut = 1000

            gAsyncCmmdSend(lngCmdInc).CommandIndex = 1525

        End If

    End Sub

    ''' <summary>
    ''' Queues only after the user answers Yes and only while bit 1 of gintOnLineStatus is set; No
    ''' does nothing. The frame is code 10 followed by four zero bytes, under index 1517.
    ''' </summary>
    Private Sub cmdDefaultCal_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click
        Dim Resposta As New DialogResult
        Resposta = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        Select Case Resposta
            Case DialogResult.Yes
                Dim lngCmdInc As Long = 0
                Dim strSent As String = ""

                If (gintOnLineStatus And 1) <> 0 Then

                    lngCmdInc = UBound(gAsyncCmmdSend) + 1
                    ReDim Preserve gAsyncCmmdSend(lngCmdInc)

                    strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(10) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                    gAsyncCmmdSend(lngCmdInc).Buffer = strSent
                    gAsyncCmmdSend(lngCmdInc).TimeOut = 1000

                    gAsyncCmmdSend(lngCmdInc).CommandIndex = 1517

                End If

            Case DialogResult.No

        End Select
    End Sub

    ''' <summary>
    ''' Confirmed variant: code 11 with two zero bytes, index 1518, queued only on Yes and while bit
    ''' 1 of gintOnLineStatus is set.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Resposta As New DialogResult
        Resposta = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        Select Case Resposta
            Case DialogResult.Yes

                Dim lngCmdInc As Long = 0
                Dim strSent As String = ""

                If (gintOnLineStatus And 1) <> 0 Then

                    lngCmdInc = UBound(gAsyncCmmdSend) + 1
                    ReDim Preserve gAsyncCmmdSend(lngCmdInc)

                    strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(11) & Chr(&H0) & Chr(&H0)

                    gAsyncCmmdSend(lngCmdInc).Buffer = strSent
                    gAsyncCmmdSend(lngCmdInc).TimeOut = 1000

                    gAsyncCmmdSend(lngCmdInc).CommandIndex = 1518

                End If

            Case DialogResult.No

        End Select
    End Sub

    ''' <summary>
    ''' Code 12 with two zero bytes under index 1528, the same frame that cmdSpan88mV_Click queues
    ''' as 1510.
    ''' </summary>
    Private Sub cmdvalordetensaocel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdvalordetensaocel.Click
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""


        If (gintOnLineStatus And 1) <> 0 Then

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            'the correct way
            strSent = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(12) & _
             Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2

            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1528

        End If

    End Sub
    ''' <summary>
    ''' Seeds nUDPontoDecimal from gintENGDP_WCC201 and fixes the window at 825 by 613. It marks
    ''' txtDefaultCalSent and txtDefaultModSent with DefColorError and attaches help texts to ttp1,
    ''' ttp2 and ttp3.
    ''' </summary>
    Private Sub frmWCC201_Calibracao_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        nUDPontoDecimal.Value = gintENGDP_WCC201

        Me.Size = New System.Drawing.Size(825, 613)

        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError

        ' The text explains the span field with two worked cases: a 10 kg cell set to 10000, and a
        ' 500 kg cell set to 5000 with one decimal place.
        ToolTip1.SetToolTip(ttp1, _
                            "O valor configurado neste campo será o valor indicado no registro 40001 quando a célula de " & vbCrLf & _
                            "carga estiver medindo o valor máximo permitido pela mesma, ou seja, o span da medição." & vbCrLf & vbCrLf & _
                            "Exemplo 1: ao utilizar uma célula de carga para 10Kg, configurar este campo com o valor de " & vbCrLf & _
                            "10000, pois assim, após ajustado, quando a célula de carga for submetida a um peso de 10Kg " & vbCrLf & _
                            "o registro modbus 40001 irá indicar exatamente 10000 quando o ponto decimal estiver " & vbCrLf & _
                            "configurado com o valor 0, caso o ponto decimal esteja configurado para 3 será indicado 10,000." & vbCrLf & vbCrLf & _
                            "Exemplo 2: ao utilizar células de carga maiores, será necessário utilizar diferentes valores " & vbCrLf & _
                            "neste campo, por exemplo, com uma célula de carga para 500Kg, configure este campo com o valor " & vbCrLf & _
                            "de 5000 e o ponto decimal para 1, assim o equipamento irá medir normalmente e o valor do " & vbCrLf & _
                            "registro 40001 será legível com até uma casa decimal de precisão. Neste mesmo caso, quando a " & vbCrLf & _
                            "célula de carga estiver submetida a um peso de 500Kg será indicado o valor 500,0 no registro 40001." & vbCrLf & vbCrLf & _
                            "Note que quanto maior a capacidade de medição da célula de carga, menor será a precisão da medição.")

        ' The text explains the standard-weight field with a 5 kg cell and a 3 kg standard entered
        ' as 5000 and 3000.
        ToolTip2.SetToolTip(ttp2, _
                            "Neste campo o usuário deverá informar o valor do peso padrão utilizado para ajustar o WCC201 " & vbCrLf & _
                            "em unidade de engenharia, conforme configurado no campo anterior, independente do ponto decimal." & vbCrLf & vbCrLf & _
                            "Exemplo: para uma célula de carga de 5Kg e um peso padrão de 3Kg configure o campo ""Span Célula " & vbCrLf & _
                            "de Carga"" com o valor 5000 e o campo ""Peso Padrão"" com o valor 3000, em seguida coloque o peso na" & vbCrLf & _
                            "balança, espere estabilizar, e clique no botão Span no campo ""Span Scala Peso Padrão""." & vbCrLf & _
                            "Caso o ponto decimal esteja configurado como 0 será indicado o valor 3000 no registro modbus 40001, " & vbCrLf & _
                            "porém o recomendado (neste caso) seria utilizar o ponto decimal como 3, assim seria indicado o valor 3,000." & vbCrLf & vbCrLf & _
                            "OBS.: Recomenda-se utilizar peso padrão de confiança e o mais próximo possível do span da célula de carga, " & vbCrLf & _
                            "sempre respeitando o limite máximo da mesma.")

        ToolTip3.SetToolTip(ttp3, _
                            "Após ajustado este parâmetro (assim como indicado no help do item anterior) remover o peso padrão da balança.")

    End Sub

    ''' <summary>
    ''' Reads the password through getPassword, validates it and queues the unlock frame under index
    ''' 1505, which FunBln_WCC201_SendSenhaCalibrar later picks out of the queue. Nothing happens
    ''' while bit 1 of gintOnLineStatus is clear.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lngCmdInc As Long = 0
        Dim lngCmdInc2 As Long = 0
        Dim strSent As String = ""
        Dim lngPassword As Integer = 0
        Dim intPassword As Integer = 0
        Dim strPassword As String = ""
        Dim strPasswordValue As String = String.Empty

        If (gintOnLineStatus And 1) <> 0 Then

            getPassword(strPasswordValue)

            ' Accepted input must be numeric and between 0 and 32767. Otherwise the stored
            ' password is reset to 0, message 250 is shown and nothing is queued. A decimal such
            ' as "12.7" passes both tests, and CInt rounds it to 13.
            If IsNumeric(strPasswordValue) Then
                If (CDbl(strPasswordValue) <= 32767) And (CDbl(strPasswordValue) >= 0) Then
                    lngPassword = CInt(strPasswordValue)
                    'LSB
                    strPassword = Chr(lngPassword \ 256) & Chr(lngPassword Mod 256)
                    'grava em RAM global
                    gintSenhaCalibWCC201 = lngPassword
                Else
                    gintSenhaCalibWCC201 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    strPasswordValue = String.Empty
                    Exit Sub   'retorna
                End If
            Else
                gintSenhaCalibWCC201 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                strPasswordValue = String.Empty
                Exit Sub   'retorna
            End If

            lngCmdInc2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdInc2)

            ' Unlike every other frame in this form, there is no command-code byte: ID, "@", the
            ' two password bytes, then three zero bytes. For password 1234 the bytes after "@" are
            ' 4, 210, 0, 0, 0.
            strSent = Chr(gbytID) & "@" & strPassword & Chr(&H0) & Chr(&H0) & Chr(&H0) 'ID - STX - Senha No. 1 - Senha No. 2 - 

            gAsyncCmmdSend(lngCmdInc2).Buffer = strSent
            gAsyncCmmdSend(lngCmdInc2).TimeOut = 1000
            gAsyncCmmdSend(lngCmdInc2).CommandIndex = 1505

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tab control from scratch, with TabTrocaSerial first and tabCalibCarga second.
    ''' Because it clears first, the result is the same however many times it runs.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()

        cmdSalvar.Enabled = True

        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabCalibCarga)
        tabCalibCarga.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Layout for level 0: only tabCalibCarga, with TabTrocaSerial left out.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()

        cmdSalvar.Enabled = True

        tabCalibracao.TabPages.Add(tabCalibCarga)
        tabCalibCarga.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Chooses the tab layout from frmADLogger.loggedLevel: level 1 gets ajustaTabsInterno and
    ''' level 0 gets ajustaTabsExterno. Both show the user's full name and reveal gbCalibracao. Any
    ''' other level changes nothing, so gbCalibracao stays hidden as FunBln_WCC201_SendSenhaCalibrar
    ''' left it.
    ''' </summary>
    Private Sub liberarCalibração()

        If frmADLogger.loggedLevel = 1 Then

            gbLogin.Visible = False

            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True
            ajustaTabsInterno()

            gbCalibracao.Visible = True

        ElseIf frmADLogger.loggedLevel = 0 Then

            gbLogin.Visible = False

            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True
            ajustaTabsExterno()

            gbCalibracao.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Both fields must be non-empty; under Option Compare Text these are text comparisons. The
    ''' password frame is queued only when frmADLogger.verificarCadastro accepts the pair, and a
    ''' rejected pair gives no feedback from this handler.
    ''' </summary>
    Private Sub btnLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click
        Dim foiCadastrado As Boolean
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then

            foiCadastrado = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If foiCadastrado = True Then

                cmdSendPasswordCal()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens frmADLogger modally. Its loggedLevel, loggedNome and loggedSobrenome are what
    ''' liberarCalibração reads later.
    ''' </summary>
    Private Sub btnADLogger_Click(sender As System.Object, e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub
End Class
