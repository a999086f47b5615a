' Sends calibration commands to a WUC 401 device and decodes the reply, one request and one answer
' per call. Three routines each build a fixed eight-character frame and pass it to
' MCO_FunboolEnvRecDado. That frame holds the device ID, "@", the two bytes of
' gintSenhaCalibWUC401 and a command byte followed by three NULs. Each of these routines turns
' reply bytes 8–9 into a signed offset and shows it in its own text box, coloured by whether it
' lies within ±100. FunBln_WUC401_Calibrar sends a frame built by the caller, returns two unsigned
' 16-bit words through ByRef arguments, and then notifies the AD logger when a log path is set.
' Every routine shows the progress bar and wait cursor first, and every exit closes frmPrgBar,
' hides sbStatusBar_Panel3 and clears the wait cursor; True is returned only after a reply has
' been decoded.
Option Compare Text

Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Calibração ZERO - Tensão AC - Modelo WUC 401"

    'Type 0x40.
    Function FunBln_WUC401_CalibrarZeroVca(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim xNumeroTry As Integer = 0
        Dim xStrAux As String = ""
        Dim xStrTipo = ""
        Dim xStrData = ""
        Dim xStrAux_Simul As String = ""

        ' The result starts False, so every early Exit Function and the error handler report
        ' failure; only the block after the loop sets it True.
        FunBln_WUC401_CalibrarZeroVca = False

        Application.UseWaitCursor = True

        ' Any runtime error from here on jumps to the handler at the end, which undoes the UI
        ' setup and leaves the False result.
        On Error GoTo Err_Atualizar_WUC401Calibracao

        '--------------------------------------------------------------------------------------------------------------
        'CONFIGURAÇÃO PROGRESS BAR 
        '--------------------------------------------------------------------------------------------------------------
        'Habilita ProgBar e define opções
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        ' The bars are set up for a single step (one part, status bar range 0 to 1) because the
        ' routine makes exactly one exchange with the device.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        'IR BUSCAR VERSÃO DO FIRMWARE
        '------------------------------------------------
        Dim intFirmware As Integer = 0
        Dim intFirmware_Revision As Integer = 0
        Dim intFirmware_Build As Integer = 0
        FunGetFirmwareVersion(intFirmware, intFirmware_Revision, intFirmware_Build)
        '------------------------------------------------
        frmMain.sbStatusBar_Panel3.Visible = True

        'Incrementa posição da ProgBar
        Dim lintIncrement As Long = 0
        sub_RxTxImg(False)
        ' The step counter reaches 1 before anything is sent, so the status bar sits at its
        ' maximum for the whole exchange.
        lintIncrement = lintIncrement + 1
        sub_UpdatePrgBar(lintIncrement, False)
        frmMain.sbStatusBar_Panel3.Value = lintIncrement
        '--------------------------------------------------------------------------------------------------------------

        Dim intSize As Short = 0
        Dim lngCount As Integer = 0
        Dim lngTimeOut As Integer = 0

        Dim strBuffer As String
        Dim intBufferIn As Integer
        strBuffer = ""

        'Limpar calibração
        txtZero250Vca.Text = String.Empty

        'CALIBRAÇÃO AC FUNDO DE ESCALA
        '------------------------------------------------------------
        'CALIBRAR DADOS
        '0x40 calibração Vca a 0
        '------------------------------------------------------------
        strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H1A) & ControlChars.NullChar & ControlChars.NullChar & ControlChars.NullChar 'Senha de calibração constante em Mod_General. Aqui é passada como constante para garantir que não foi sobreescrita
        ' The frame above is eight characters: gbytID, "@", the password's high byte (\ 256) and
        ' low byte (Mod 256), command &H1A and three NUL pads. A password of &H1234, for example,
        ' sends &H12 then &H34. The value 11 goes with it as the size argument of
        ' MCO_FunboolEnvRecDado.
        intSize = 11

        ' The reply string starts empty, so the length test below depends only on what this
        ' exchange put into it.
        xStrAux = ""
        ' The loop runs exactly once; it exists so that a good reply can leave through Exit For
        ' and skip the failure message that ends the pass otherwise.
        For lngCount = 1 To 1
            ' When the send/receive helper returns False, the routine restores the UI and returns
            ' False without showing a message of its own.
            If Not MCO_FunboolEnvRecDado(lngCount, strBuffer, xStrAux, intSize, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            'LIBERAR PROCESSOS
            If gbytTipoConexao < enumTipoConexao.TCP_ComSocket Then
                ' Pending UI messages are pumped only for connection types whose enum value is
                ' below TCP_ComSocket.
                Application.DoEvents()
            End If

            ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before MCO_funbool_ComparaCRC checks
            ' it below.
            MCO_Sub_GeraCRC_TCP_Com(xStrAux)

            ' A reply of two characters or fewer skips all decoding and falls through to the
            ' generic failure message after this block.
            If Len(xStrAux) > 2 Then

                'VERIFICA CRC
                If MCO_funbool_ComparaCRC(xStrAux) Then

                    ' A second byte of &HC0 marks an error reply; any other value there is treated
                    ' as a calibration answer.
                    If Not Asc(Mid(xStrAux, 2, 1)) = &HC0 Then
                        'CALIBRAÇÃO OK RECEBIDA
                        Dim lValor As Integer = 0
                        ' Bytes 8 and 9 (1-based Mid) form a big-endian word from 0 to 65535; for
                        ' example, &H00 and &H32 give 50.
                        lValor = Asc(Mid(xStrAux, 8, 1)) * 256 + Asc(Mid(xStrAux, 9, 1))

                        ' In this branch the value is non-negative, so only the upper limit of 100
                        ' can flag it; 100 is OK and 101 is an error.
                        If lValor < 32768 Then
                            If lValor < -100 Or lValor > 100 Then
                                txtZero250Vca.BackColor = DefColorError
                            Else
                                txtZero250Vca.BackColor = DefColorOK
                            End If
                            txtZero250Vca.Text = lValor
                        Else
                            ' Words of 32768 or more are two's-complement negatives, since (65536
                            ' - v) * -1 equals v - 65536. Bytes &HFF,&H9C (65436) become -100 and
                            ' stay OK, while &HFF,&H9B (65435) become -101 and are flagged.
                            lValor = (65536 - lValor) * -1
                            If lValor < -100 Or lValor > 100 Then
                                txtZero250Vca.BackColor = DefColorError
                            Else
                                txtZero250Vca.BackColor = DefColorOK
                            End If
                            txtZero250Vca.Text = lValor
                        End If

                        ' Leaving the loop here is the only way to reach the success block after
                        ' Next.
                        Exit For
                    Else
                        'erro CRC
                        If Asc(Mid(xStrAux, 2, 1)) = &HC0 Then
                            'não processar, mensagem de erro CRC já mostrada
                            Application.UseWaitCursor = False
                            ' An error reply whose CRC checked out ends with False and no further
                            ' message box.
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' A CRC mismatch shows text number 106 offset by gintLanguage and aborts with
                    ' False.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Only a too-short reply reaches this point. lngCount is always 1 here, so the message
            ' is always shown and the routine fails.
            If lngCount > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If


        Next

        ' On success the decoded offset is already in txtZero250Vca, so the only steps left are
        ' restoring the UI and returning True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC401_CalibrarZeroVca = True

        Application.UseWaitCursor = False

        Exit Function

' The handler restores the same UI state as the other exits and does not report the error; the
' result stays False.
Err_Atualizar_WUC401Calibracao:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

#End Region

#Region "Calibração Corrente 20mA - Modelo WUC 401"

    'Type 0x41.
    Function FunBln_WUC401_CalibrarZeroCurr20mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim xNumeroTry As Integer = 0
        Dim xStrAux As String = ""
        Dim xStrTipo = ""
        Dim xStrData = ""
        Dim xStrAux_Simul As String = ""

        ' False until the single exchange below decodes a reply, so every early exit and the error
        ' handler fail.
        FunBln_WUC401_CalibrarZeroCurr20mA = False

        Application.UseWaitCursor = True

        On Error GoTo Err_Atualizar_WUC401Calibracao


        '--------------------------------------------------------------------------------------------------------------
        'CONFIGURAÇÃO PROGRESS BAR 
        '--------------------------------------------------------------------------------------------------------------
        'Habilita ProgBar e define opções
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        ' The same one-step progress setup as the AC-voltage routine, since only one request is
        ' sent.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        'IR BUSCAR VERSÃO DO FIRMWARE
        '------------------------------------------------
        Dim intFirmware As Integer = 0
        Dim intFirmware_Revision As Integer = 0
        Dim intFirmware_Build As Integer = 0
        FunGetFirmwareVersion(intFirmware, intFirmware_Revision, intFirmware_Build)
        '------------------------------------------------
        frmMain.sbStatusBar_Panel3.Visible = True

        'Incrementa posição da ProgBar
        Dim lintIncrement As Long = 0
        sub_RxTxImg(False)
        lintIncrement = lintIncrement + 1
        sub_UpdatePrgBar(lintIncrement, False)
        frmMain.sbStatusBar_Panel3.Value = lintIncrement
        '--------------------------------------------------------------------------------------------------------------

        Dim intSize As Short = 0
        Dim lngCount As Integer = 0
        Dim lngTimeOut As Integer = 0

        Dim strBuffer As String
        Dim intBufferIn As Integer
        strBuffer = ""

        'CALIBRAÇÃO AC FUNDO DE ESCALA
        '------------------------------------------------------------
        'CALIBRAR DADOS
        '0x41 calibração 20mA fundo de escala.
        '------------------------------------------------------------
        strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H6) & ControlChars.NullChar & ControlChars.NullChar & ControlChars.NullChar 'Senha de calibração constante em Mod_General. Aqui é passada como constante para garantir que não foi sobreescrita
        ' The frame matches the zero-voltage request except for command byte &H6. txtCorr20mA is
        ' not cleared beforehand, so on failure it keeps its previous contents.
        intSize = 11

        xStrAux = ""
        ' The loop still runs once, with Exit For as the success path.
        For lngCount = 1 To 1
            ' A failed send/receive restores the UI and returns False silently.
            If Not MCO_FunboolEnvRecDado(lngCount, strBuffer, xStrAux, intSize, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            'LIBERAR PROCESSOS
            If gbytTipoConexao < enumTipoConexao.TCP_ComSocket Then
                ' UI messages are pumped only for connection types ordered before TCP_ComSocket.
                Application.DoEvents()
            End If

            MCO_Sub_GeraCRC_TCP_Com(xStrAux)

            ' Two characters or fewer skip decoding and land on the failure message after this
            ' block.
            If Len(xStrAux) > 2 Then

                'VERIFICA CRC
                If MCO_funbool_ComparaCRC(xStrAux) Then

                    If Not Asc(Mid(xStrAux, 2, 1)) = &HC0 Then
                        'CALIBRAÇÃO OK RECEBIDA
                        Dim lValor As Integer = 0
                        ' The offset is read big-endian from reply bytes 8 and 9 and shown in
                        ' txtCorr20mA.
                        lValor = Asc(Mid(xStrAux, 8, 1)) * 256 + Asc(Mid(xStrAux, 9, 1))

                        ' Raw words up to 32767 are kept as they are and flagged only above 100.
                        If lValor < 32768 Then
                            If lValor < -100 Or lValor > 100 Then
                                txtCorr20mA.BackColor = DefColorError
                            Else
                                txtCorr20mA.BackColor = DefColorOK
                            End If
                            txtCorr20mA.Text = lValor
                        Else
                            ' Raw words of 32768 or more are shifted down by 65536; for example,
                            ' 65500 becomes -36, which is within range and coloured DefColorOK.
                            lValor = (65536 - lValor) * -1
                            If lValor < -100 Or lValor > 100 Then
                                txtCorr20mA.BackColor = DefColorError
                            Else
                                txtCorr20mA.BackColor = DefColorOK
                            End If
                            txtCorr20mA.Text = lValor
                        End If

                        Exit For
                    Else
                        'erro CRC
                        If Asc(Mid(xStrAux, 2, 1)) = &HC0 Then
                            'não processar, mensagem de erro CRC já mostrada
                            Application.UseWaitCursor = False
                            ' An &HC0 error reply that passed the CRC check exits False without
                            ' another message.
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' A CRC mismatch shows text 106 for the active language and fails.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only for a too-short reply; the message for text 99 always appears.
            If lngCount > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        ' Success: the UI is restored and the function returns True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC401_CalibrarZeroCurr20mA = True

        Application.UseWaitCursor = False

        Exit Function

' Errors end here with the UI restored and the False result left in place.
Err_Atualizar_WUC401Calibracao:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

#End Region

#Region "Calibração ZERO - Corrente AC 5Aac - Modelo WUC 401"

    'Type 0x43.
    Function FunBln_WUC401_CalibrarZeroCurr5Ac(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim xNumeroTry As Integer = 0
        Dim xStrAux As String = ""
        Dim xStrTipo = ""
        Dim xStrData = ""
        Dim xStrAux_Simul As String = ""


        ' Starts False; only the block after the loop turns it True.
        FunBln_WUC401_CalibrarZeroCurr5Ac = False

        Application.UseWaitCursor = True

        On Error GoTo Err_Atualizar_WUC401Calibracao


        '--------------------------------------------------------------------------------------------------------------
        'CONFIGURAÇÃO PROGRESS BAR 
        '--------------------------------------------------------------------------------------------------------------
        'Habilita ProgBar e define opções
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        ' A single progress step, matching the single exchange below.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        'IR BUSCAR VERSÃO DO FIRMWARE
        '------------------------------------------------
        Dim intFirmware As Integer = 0
        Dim intFirmware_Revision As Integer = 0
        Dim intFirmware_Build As Integer = 0
        FunGetFirmwareVersion(intFirmware, intFirmware_Revision, intFirmware_Build)
        '------------------------------------------------
        frmMain.sbStatusBar_Panel3.Visible = True

        'Incrementa posição da ProgBar
        Dim lintIncrement As Long = 0
        sub_RxTxImg(False)
        lintIncrement = lintIncrement + 1
        sub_UpdatePrgBar(lintIncrement, False)
        frmMain.sbStatusBar_Panel3.Value = lintIncrement
        '--------------------------------------------------------------------------------------------------------------

        Dim intSize As Short = 0
        Dim lngCount As Integer = 0
        Dim lngTimeOut As Integer = 0

        Dim strBuffer As String
        Dim intBufferIn As Integer
        strBuffer = ""

        'CALIBRAÇÃO AC FUNDO DE ESCALA
        '------------------------------------------------------------
        'CALIBRAR DADOS
        '0x43 calibração corrente AC a 0.
        '------------------------------------------------------------
        strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H1B) & ControlChars.NullChar & ControlChars.NullChar & ControlChars.NullChar 'Senha de calibração constante em Mod_General. Aqui é passada como constante para garantir que não foi sobreescrita
        ' The frame is the same as in the other zero routines except for command byte &H1B.
        ' txtZero5Aca is not cleared first, so a failed call leaves its old contents.
        intSize = 11

        xStrAux = ""
        ' A single pass; Exit For is the only way out that leads to success.
        For lngCount = 1 To 1
            ' A False return from the exchange helper aborts with no message here.
            If Not MCO_FunboolEnvRecDado(lngCount, strBuffer, xStrAux, intSize, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            'LIBERAR PROCESSOS
            If gbytTipoConexao < enumTipoConexao.TCP_ComSocket Then
                ' DoEvents runs only for connection types below TCP_ComSocket in the enum.
                Application.DoEvents()
            End If

            MCO_Sub_GeraCRC_TCP_Com(xStrAux)

            ' Replies of at most two characters go straight to the failure message below.
            If Len(xStrAux) > 2 Then

                'VERIFICA CRC
                If MCO_funbool_ComparaCRC(xStrAux) Then

                    If Not Asc(Mid(xStrAux, 2, 1)) = &HC0 Then
                        'CALIBRAÇÃO OK RECEBIDA
                        Dim lValor As Integer = 0
                        ' Bytes 8–9 give a big-endian word; for example, &H01,&H00 is 256, which
                        ' is out of range.
                        lValor = Asc(Mid(xStrAux, 8, 1)) * 256 + Asc(Mid(xStrAux, 9, 1))

                        ' Non-negative offsets are checked only against the upper limit of 100.
                        If lValor < 32768 Then
                            If lValor < -100 Or lValor > 100 Then
                                txtZero5Aca.BackColor = DefColorError
                            Else
                                txtZero5Aca.BackColor = DefColorOK
                            End If
                            txtZero5Aca.Text = lValor
                        Else
                            ' Two's-complement conversion: 65535 becomes -1 and 32768 becomes
                            ' -32768.
                            lValor = (65536 - lValor) * -1
                            If lValor < -100 Or lValor > 100 Then
                                txtZero5Aca.BackColor = DefColorError
                            Else
                                txtZero5Aca.BackColor = DefColorOK
                            End If
                            txtZero5Aca.Text = lValor
                        End If

                        Exit For
                    Else
                        'erro CRC
                        If Asc(Mid(xStrAux, 2, 1)) = &HC0 Then
                            'não processar, mensagem de erro CRC já mostrada
                            Application.UseWaitCursor = False
                            ' An error reply (&HC0) whose CRC checked out exits False without a
                            ' further message.
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' On a CRC mismatch, text 106 is shown and the call fails.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Only a too-short reply gets here, and text 99 is always shown.
            If lngCount > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        ' On success txtZero5Aca already holds the coloured offset, so only the UI restore and the
        ' True result remain.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC401_CalibrarZeroCurr5Ac = True

        Application.UseWaitCursor = False

        Exit Function

' The error handler clears the same UI state and returns False without reporting the error.
Err_Atualizar_WUC401Calibracao:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

#End Region

#Region "Função de Calibração - Modelo WUC 401"

    'Nova Função WUC401_Calibrar -  Não lê valor antes
    Function FunBln_WUC401_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim xNumeroTry As Integer = 0
        Dim xStrAux As String = ""
        Dim xStrTipo = ""
        Dim xStrData = ""
        Dim xStrAux_Simul As String = ""


        ' False until the reply is decoded, so the ByRef outputs are meaningful only when True is
        ' returned.
        FunBln_WUC401_Calibrar = False

        Application.UseWaitCursor = True

        On Error GoTo Err_Atualizar_WUC401Calibracao


        '--------------------------------------------------------------------------------------------------------------
        'CONFIGURAÇÃO PROGRESS BAR 
        '--------------------------------------------------------------------------------------------------------------
        'Habilita ProgBar e define opções
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        ' One progress step for the single exchange; unlike the zero routines, this one does not
        ' read the firmware version first.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True

        'Incrementa posição da ProgBar
        Dim lintIncrement As Long = 0
        sub_RxTxImg(False)
        lintIncrement = lintIncrement + 1
        sub_UpdatePrgBar(lintIncrement, False)
        frmMain.sbStatusBar_Panel3.Value = lintIncrement
        '--------------------------------------------------------------------------------------------------------------

        Dim intSize As Short = 0
        ' The caller supplies the whole frame in pstrBuffer; only the size argument 9 is fixed
        ' here.
        Dim lngCount As Integer = 0

        '-------------------------------------------------------------------------------------------------------
        intSize = 9
        xStrAux = ""
        For lngCount = 1 To 1
            ' A failed exchange returns False with the ByRef outputs left untouched.
            If Not MCO_FunboolEnvRecDado(lngCount, pstrBuffer, xStrAux, intSize, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' The reply goes through the CRC helper before the comparison, and no DoEvents call is
            ' made in this routine.
            MCO_Sub_GeraCRC_TCP_Com(xStrAux)

            ' A reply of two characters or fewer leaves the outputs unset and falls through to the
            ' failure message.
            If Len(xStrAux) > 2 Then

                'VERIFICA CRC
                If MCO_funbool_ComparaCRC(xStrAux) Then

                    If Not Asc(Mid(xStrAux, 2, 1)) = &HC0 Then
                        'CALIBRAÇÃO OK RECEBIDA
                        pintBufferIn = Asc(Mid(xStrAux, 6, 1)) * 256 + Asc(Mid(xStrAux, 7, 1))
                        ' Both outputs are unsigned big-endian words with no sign conversion,
                        ' pintBufferIn from bytes 6–7 and pintBufferInAD from bytes 8–9. For
                        ' example, &H01,&HF4 gives 500 and &HFF,&HFF gives 65535.
                        pintBufferInAD = Asc(Mid(xStrAux, 8, 1)) * 256 + Asc(Mid(xStrAux, 9, 1))

                        Exit For
                    Else
                        'erro CRC
                        If Asc(Mid(xStrAux, 2, 1)) = &HC0 Then
                            'não processar, mensagem de erro CRC já mostrada
                            Application.UseWaitCursor = False
                            ' An &HC0 error reply exits False without a new message and with the
                            ' outputs unset.
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' A CRC mismatch shows text 106 and fails before either output is written.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only by a too-short reply; text 99 is always shown.
            If lngCount > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If


        Next
        '-------------------------------------------------------------------------------------------------------

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC401_Calibrar = True

        Application.UseWaitCursor = False
        ' passDataADLogger runs only after a successful exchange and only when a log database path
        ' is set; every failure path exits before this point.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If

        Exit Function

' Runtime errors skip the logger call and leave the result False, and the UI is restored as on the
' other exits.
Err_Atualizar_WUC401Calibracao:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

#End Region

End Class
