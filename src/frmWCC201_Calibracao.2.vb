' Runs the WCC201 calibration window. The user logs in, a numeric password is stored and queued as
' a frame, and once that frame is exchanged with the device the calibration tabs appear according
' to the logged-in level. Most button handlers build a short frame and append it to the shared
' gAsyncCmmdSend array with a CommandIndex tag instead of sending it. The frame is the device ID,
' "@", two password bytes, a command code and an optional 16-bit value. The FunBln_ functions
' instead send a frame synchronously through MCO_FunboolEnvRecDado, check the reply and decode
' values from fixed byte positions. All of them share gintSenhaCalibWCC201, which
' cmdSendPasswordCal sets and every frame embeds, and bit 8 of gintOnLineStatus, which is set
' after the password exchange and cleared when the window closes.
Option Compare Text

Imports Garravel.Mod_General
Imports Garravel.Mod_Comm

Public Class frmWCC201_Calibracao

    ''' <summary>
    ''' Runs whenever the window closes, including through cmdOk_Click. Clearing bit 8 keeps the
    ''' other bits, so a status of 9 becomes 1 and bit 1 still gates the queuing handlers.
    ''' </summary>
    Private Sub frmWCC201_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'libera menu Diag/Calibração para acessar outras telas
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, , True)
        'desmarca a identificação de uma tela de ajuste aberta
        gintOnLineStatus = gintOnLineStatus And Not 8
    End Sub

    ''' <summary>
    ''' Sends one frame synchronously with a single attempt and, on an accepted reply, decodes
    ''' characters 5 to 8 into psngValue. Returns True only on that path. It returns False on a send
    ''' failure, a short reply, a failed check, a second byte of 192 or any runtime error. psngValue
    ''' is only passed to the converter on the success path.
    ''' </summary>
    Public Function FunBln_WCC201_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim RXBufferCalib() As Byte
        Dim strRetorno As String
        Dim bytTentativa As Integer
        Dim ByteValue(3) As Byte
        Dim errorMess As String

        strRetorno = ""
        ' Set False first so that every early Exit Function and the error handler report failure;
        ' only the end of the loop sets True.
        FunBln_WCC201_CalibrarFloat = False
        Application.UseWaitCursor = True
        ' From here on, any runtime error jumps to LblErrorHandler, including one raised while
        ' reading reply bytes. The handler hides the progress UI and returns the False set above.
        On Error GoTo LblErrorHandler
        ' Shows the progress window and a one-step status bar (range 0 to 1, value 1), so the bar
        ' reads full while the exchange runs. Every exit path below hides both again.
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim CWait3 As Long = 0
        sub_RxTxImg(False)
        CWait3 = CWait3 + 1
        sub_UpdatePrgBar(CWait3, False)
        frmMain.sbStatusBar_Panel3.Value = CWait3
        Dim lintBufferSizeSend As Short = 0
        Dim lintBufferSizeReceive As Integer = 0
        ' This length, 9 here, is passed to MCO_FunboolEnvRecDado; FunBln_WCC201_Calibrar passes 8
        ' for the same call.
        lintBufferSizeSend = 9
        strRetorno = ""
        ' The loop runs exactly once, so there is no retry; Exit For on success leaves it and
        ' falls through to the success exit.
        For bytTentativa = 1 To 1
            ' A failed send or receive hides the progress UI and returns False without a message
            ' box from this function.
            If Not MCO_FunboolEnvRecDado(bytTentativa, pstrBuffer, strRetorno, lintBufferSizeSend, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            ' Pumps pending window messages after the blocking exchange so the UI repaints, but
            ' only for gbytTipoConexao values below 2.
            If gbytTipoConexao < 2 Then Application.DoEvents()
            ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before its length is tested and is
            ' then checked by MCO_funbool_ComparaCRC. A False check leads to the gintLanguage +
            ' 105 message.
            Call MCO_Sub_GeraCRC_TCP_Com(strRetorno)
            ' Replies of two characters or fewer go to the final Else. Since the counter is 1, the
            ' bytTentativa > 0 test there always holds, so the gintLanguage + 98 text is shown and
            ' the function returns False.
            If Len(strRetorno) > 2 Then
                If MCO_funbool_ComparaCRC(strRetorno) Then
                    ' A second byte other than 192 is taken as acceptance. A second byte of 192
                    ' goes to the Else branch, which hides the progress UI and returns False.
                    If Asc(Mid(strRetorno, 2, 1)) <> 192 Then
                        'recebe 4 bytes do retorno calibrar
                        ByteValue(3) = CByte(Asc(Mid(strRetorno, 5, 1)))
                        ' Bytes are stored in reverse of arrival order: character 5 goes to
                        ' ByteValue(3) and character 8 to ByteValue(0). Reply bytes 3F,80,00,00 at
                        ' positions 5 to 8 therefore sit in the array as 00,00,80,3F. A reply
                        ' longer than two but shorter than eight characters makes Mid return an
                        ' empty string, Asc raises an error, and control lands in LblErrorHandler.
                        ByteValue(2) = CByte(Asc(Mid(strRetorno, 6, 1)))
                        ByteValue(1) = CByte(Asc(Mid(strRetorno, 7, 1)))
                        ByteValue(0) = CByte(Asc(Mid(strRetorno, 8, 1)))
                        'Converte para precisão simples (single)
                        Call FunBln_Convert_4BytesToFloat(ByteValue, psngValue)
                        'sai do for
                        Exit For
                    Else
                        If Asc(Mid(strRetorno, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            errorMess = GetStrings(gintLanguage + 100)
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' Reached when the check on the reply fails: shows the gintLanguage + 105
                    ' text, then hides the progress UI and returns False.
                    errorMess = GetStrings(gintLanguage + 105)
                    MsgBox(errorMess, MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Else
                ' Se não encherga envia msg de alerta
                If bytTentativa > 0 Then
                    errorMess = GetStrings(gintLanguage + 98)
                    MsgBox(errorMess, MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
        Next
        ' Success path: hides the progress UI before setting True, so the caller finds the window
        ' closed whichever way the function ends.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WCC201_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function

' Reached for errors raised before or after frmPrgBar was shown; the return value stays the False
' set at entry.
LblErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Same single-attempt exchange as FunBln_WCC201_CalibrarFloat, but it passes 8 instead of 9 as
    ''' the length and reads no payload. True means only that a reply of more than two characters
    ''' passed the check and its second byte was not 192.
    ''' </summary>
    Public Function FunBln_WCC201_Calibrar(ByVal pstrBuffer As String, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim RXBufferCalib() As Byte
        Dim strRetorno As String
        Dim bytTentativa As Integer
        Dim ByteValue(3) As Byte
        Dim errorMess As String

        strRetorno = ""
        FunBln_WCC201_Calibrar = False
        Application.UseWaitCursor = True
        On Error GoTo LblErrorHandler
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim CWait3 As Long = 0
        sub_RxTxImg(False)
        CWait3 = CWait3 + 1
        sub_UpdatePrgBar(CWait3, False)
        frmMain.sbStatusBar_Panel3.Value = CWait3
        Dim lintBufferSizeSend As Short = 0
        Dim lintBufferSizeReceive As Integer = 0
        lintBufferSizeSend = 8
        strRetorno = ""
        For bytTentativa = 1 To 1
            If Not MCO_FunboolEnvRecDado(bytTentativa, pstrBuffer, strRetorno, lintBufferSizeSend, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            If gbytTipoConexao < 2 Then Application.DoEvents()
            Call MCO_Sub_GeraCRC_TCP_Com(strRetorno)
            If Len(strRetorno) > 2 Then
                If MCO_funbool_ComparaCRC(strRetorno) Then
                    ' Acceptance here reads only the second character, so a short reply cannot
                    ' raise the byte-reading errors that the other two exchange functions can hit.
                    If Asc(Mid(strRetorno, 2, 1)) <> 192 Then
                        'sai do for
                        Exit For
                    Else
                        If Asc(Mid(strRetorno, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            errorMess = GetStrings(gintLanguage + 100)
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    errorMess = GetStrings(gintLanguage + 105)
                    MsgBox(errorMess, MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Else
                ' Se não encherga envia msg de alerta
                If bytTentativa > 0 Then
                    errorMess = GetStrings(gintLanguage + 98)
                    MsgBox(errorMess, MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WCC201_Calibrar = True
        Application.UseWaitCursor = False
        Exit Function

LblErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Setting MdiParent before the form is shown makes it a child of frmMain's default instance;
    ''' frmMain.Show() then brings the main window up too.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        MdiParent = frmMain
        frmMain.Show()
    End Sub

    'Função que envia a senha para liberar a calibração
    Public Function FunBln_WCC201_SendSenhaCalibrar() As Boolean

        ' Walks the shared gAsyncCmmdSend array and, for each entry tagged 1505 (queued by
        ' cmdSendPasswordCal), sends its stored frame synchronously with retries. On success it
        ' sets bit 8 and calls liberarCalibração to reveal the tabs. With no such entry it returns
        ' False. With several entries the result is that of the last one processed.
        Dim lngItem As Integer = 0
        Dim bytTentativa As Integer = 0
        Dim strBufferSend As String = ""
        Dim strBufferReceive As String = ""
        Dim errorMess As String
        On Error GoTo LblErrorHandler
        FunBln_WCC201_SendSenhaCalibrar = False
        For lngItem = 0 To gAsyncCmmdSend.Length - 1
            If gAsyncCmmdSend(lngItem).CommandIndex = 1505 Then
                FunBln_WCC201_SendSenhaCalibrar = False
                ' The Salvar button and the calibration group stay disabled and hidden until
                ' liberarCalibração turns them back on for levels 0 and 1; frmMain.tmrOnLineComm
                ' is stopped for the exchange.
                cmdSalvar.Enabled = False
                Application.UseWaitCursor = True
                gbCalibracao.Visible = False
                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                Call sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                Dim CWait4 As Long = 0
                sub_RxTxImg(False)
                CWait4 = CWait4 + 1
                sub_UpdatePrgBar(CWait4, False)
                frmMain.sbStatusBar_Panel3.Value = CWait4
                strBufferReceive = vbNullString
                ' The frame sent is the string cmdSendPasswordCal stored, so its password bytes
                ' are those captured when it was queued, not the current gintSenhaCalibWCC201.
                strBufferSend = gAsyncCmmdSend(lngItem).Buffer
                Dim lintBufferSizeSend As Short = 0
                Dim lintBufferSizeReceive As Integer = 0
                lintBufferSizeSend = 9
                strBufferReceive = ""
                ' Makes up to gbytNumRetrans + 1 attempts. With gbytNumRetrans = 2 the attempts
                ' are 1, 2 and 3: a short or failed reply on attempt 1 or 2 just tries again,
                ' while on attempt 3 (3 > 2) it ends the function with False.
                For bytTentativa = 1 To gbytNumRetrans + 1
                    ' No timeout is passed, so the optional parameters of MCO_FunboolEnvRecDado
                    ' take their defaults. A send failure here shows a critical message box titled
                    ' with the gintLanguage + 103 text.
                    If Not MCO_FunboolEnvRecDado(bytTentativa, strBufferSend, strBufferReceive, lintBufferSizeSend) Then
                        errorMess = GetStrings(gintLanguage + 102)
                        MsgBox(errorMess, MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    If gbytTipoConexao < 2 Then Application.DoEvents()
                    Call MCO_Sub_GeraCRC_TCP_Com(strBufferReceive)
                    If Len(strBufferReceive) > 2 Then
                        If MCO_funbool_ComparaCRC(strBufferReceive) Then
                            If Asc(Mid(strBufferReceive, 2, 1)) <> 192 Then
                                Exit For
                            Else
                                If Asc(Mid(strBufferReceive, 2, 1)) = 192 Then
                                    ' The message appends the numeric value of the reply's third
                                    ' character: a third byte of 2 yields the gintLanguage + 104
                                    ' text followed by " 2".
                                    errorMess = GetStrings(gintLanguage + 104) & " " & Asc(Mid(strBufferReceive, 3, 1))
                                    MsgBox(errorMess, MsgBoxStyle.Information)
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                        Else
                            If bytTentativa > gbytNumRetrans Then
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    Else
                        If bytTentativa > gbytNumRetrans Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WCC201_SendSenhaCalibrar = True
                ' Or keeps the other status bits while setting bit 8; FormClosed clears it again.
                gintOnLineStatus = gintOnLineStatus Or 8
                liberarCalibração()
                Application.UseWaitCursor = False
            End If
        Next
        ' Reached after scanning the whole array; with no 1505 entry the function returns False
        ' without touching the UI.
        Exit Function
LblErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Single-attempt exchange like FunBln_WCC201_CalibrarFloat that returns two unsigned 16-bit
    ''' values from the reply, each sent high byte first. Unlike the other two, it never calls
    ''' Application.DoEvents, whatever gbytTipoConexao is.
    ''' </summary>
    Public Function FunBln_WCC201_CalibrarRetorno(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef _
                                                  pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim RXBufferCalib() As Byte
        Dim strRetorno As String
        Dim bytTentativa As Integer
        Dim ByteValue(3) As Byte
        Dim errorMess As String
        strRetorno = ""
        FunBln_WCC201_CalibrarRetorno = False
        Application.UseWaitCursor = True
        On Error GoTo LblErrorHandler
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim CWait3 As Long = 0
        sub_RxTxImg(False)
        CWait3 = CWait3 + 1
        sub_UpdatePrgBar(CWait3, False)
        frmMain.sbStatusBar_Panel3.Value = CWait3
        Dim lintBufferSizeSend As Short = 0
        Dim lintBufferSizeReceive As Integer = 0
        lintBufferSizeSend = 9
        strRetorno = ""
        For bytTentativa = 1 To 1
            If Not MCO_FunboolEnvRecDado(bytTentativa, pstrBuffer, strRetorno, lintBufferSizeSend, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(strRetorno)
            If Len(strRetorno) > 2 Then
                If MCO_funbool_ComparaCRC(strRetorno) Then
                    If Asc(Mid(strRetorno, 2, 1)) <> 192 Then
                        ' Characters 6 and 7 form pintBufferIn and characters 8 and 9 form
                        ' pintBufferInAD: bytes 1 and 44 give 1 * 256 + 44 = 300. Character 5 is
                        ' not read. A seven- or eight-character reply writes pintBufferIn and then
                        ' fails on the next line, so control goes to LblErrorHandler with only the
                        ' first value changed.
                        pintBufferIn = (Asc(Mid(strRetorno, 6, 1)) * 256) + Asc(Mid(strRetorno, 7, 1))
                        pintBufferInAD = (Asc(Mid(strRetorno, 8, 1)) * 256) + Asc(Mid(strRetorno, 9, 1))
                        Exit For
                    Else
                        If Asc(Mid(strRetorno, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            errorMess = GetStrings(gintLanguage + 100)
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    errorMess = GetStrings(gintLanguage + 105)
                    MsgBox(errorMess, MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Else
                ' Se não encherga envia msg de alerta
                If bytTentativa > 0 Then
                    errorMess = GetStrings(gintLanguage + 98)
                    MsgBox(errorMess, MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WCC201_CalibrarRetorno = True
        Application.UseWaitCursor = False
        Exit Function
LblErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Queues command code 9 with two zero bytes under CommandIndex 1506; nothing is sent from this
    ''' handler.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        ' With Option Strict off, the And result is nonzero exactly when bit 1 is set, and a
        ' nonzero Integer counts as True; otherwise nothing is queued.
        If gintOnLineStatus And 1 Then
            ' ReDim Preserve grows the shared array by one slot and keeps earlier entries; the new
            ' entry sits at the old upper bound plus one.
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            ' Every queuing handler here uses this layout: device ID, "@", password high byte,
            ' password low byte, command code, then payload. With gintSenhaCalibWCC201 = 1234 the
            ' password bytes are 1234 \ 256 = 4 and 1234 Mod 256 = 210.
            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(9) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1506

        End If
    End Sub

    ''' <summary>
    ''' Code 1 followed by three zero bytes, tagged 1507, the same tag cmdZeroSensor_Click uses for
    ''' its two-zero-byte version.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(1) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1507
        End If
    End Sub

    ''' <summary>
    ''' Code 7 with two zero bytes, tagged 1508.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(7) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1508
        End If
    End Sub

    ''' <summary>
    ''' Code 8 with two zero bytes, tagged 1509.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(8) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1509
        End If
    End Sub

    ''' <summary>
    ''' Code 12 with two zero bytes, tagged 1510.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(12) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1510
        End If
    End Sub

    ''' <summary>
    ''' Code 9 with two zero bytes, the same bytes cmdSalvar_Click queues, but tagged 1511.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(9) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1511
        End If
    End Sub

    ''' <summary>
    ''' Code 11 with two zero bytes, tagged 1512.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(11) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1512
        End If

    End Sub

    ''' <summary>
    ''' Code 6 with two zero bytes, tagged 1513; all three fields are filled before the handler
    ''' returns, so setting the tag first changes nothing.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            gAsyncCmmdSend(lngItem).CommandIndex = 1513
            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(6) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
        End If

    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reading the serial is delegated entirely to MDC_SubSendCmd11; this handler does no bit-1
    ''' check of its own.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click

        Call MDC_SubSendCmd11()

    End Sub

    ''' <summary>
    ''' Code 8 followed by the nUDSerial value, high byte first: 700 gives 700 \ 256 = 2 and 700 Mod
    ''' 256 = 188. Tagged 1514.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click

        Dim lngItem As Int64 = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(8) & Chr(nUDSerial.Value \ 256) & _
            Chr(nUDSerial.Value Mod 256)
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1514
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
    ''' Closing fires FormClosed, which restores the menu and clears bit 8.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Close()
    End Sub

    ''' <summary>
    ''' Code 10 followed by two Chr(0), the same bytes as two vbNullChar, tagged 1515.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            Dim Buffer As String = ""
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            gAsyncCmmdSend(lngItem).CommandIndex = 1515
            Buffer = Chr(0) & Chr(0)
            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(10) & Buffer
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
        End If
    End Sub

    ''' <summary>
    ''' Code 1 followed by three zero bytes, tagged 1516.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(1) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1516
        End If
    End Sub

    ''' <summary>
    ''' Code 11 with two zero bytes, tagged 1518: the same bytes and tag that Button1_Click_2
    ''' queues, but without asking for confirmation.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(11) & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1518

        End If
    End Sub


    ''' <summary>
    ''' Code 18 with two zero bytes, tagged 1519.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(18) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1519
        End If
    End Sub


    'INICIO DA CALIBRAÇÃO SENSOR WCC201
    ' cmdZeroSensor - Começa a Calibração do Sensor (Zero)
    Private Sub cmdZeroSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSensor.Click

        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            ' Code 1 with two zero bytes under CommandIndex 1507; FunBln_WCC201_CalibrarZero sends
            ' these same bytes synchronously instead of queuing them.
            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(1) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1507

        End If

    End Sub
    ''' <summary>
    ''' Sends the zero command, code 1, synchronously, taking the password bytes from
    ''' gintSenhaCalibWCC201.
    ''' </summary>
    Public Function FunBln_WCC201_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        FunBln_WCC201_CalibrarZero = False
        Application.UseWaitCursor = True
        On Error GoTo LblErrorHandler
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim VersaoF As Integer = 0
        Dim rvF1 As Integer = 0
        Dim rvF2 As Integer = 0
        Call FunGetFirmwareVersion(VersaoF, rvF1, rvF2)
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim CWait3 As Long = 0
        sub_RxTxImg(False)
        CWait3 = CWait3 + 1
        sub_UpdatePrgBar(CWait3, False)
        frmMain.sbStatusBar_Panel3.Value = CWait3
        Dim BufferASCIISend As String = ""
        ' Passes these bytes and the caller's timeout to FunBln_WCC201_CalibrarFloat, which shows
        ' and closes frmPrgBar itself; BufferSingle receives the decoded value, but only success
        ' or failure is returned.
        BufferASCIISend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(1) & vbNullChar & vbNullChar
        Dim BufferSingle As Single = 0
        ' If the float exchange returns False, control jumps to LblErrorHandler, so this function
        ' returns False too; both paths close frmPrgBar again after the inner call has closed it.
        If Not FunBln_WCC201_CalibrarFloat(BufferASCIISend, BufferSingle, pintTimeOut) Then GoTo LblErrorHandler
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WCC201_CalibrarZero = True

        Application.UseWaitCursor = False
        Exit Function

LblErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Code 2 with the load-cell span from nUDSpamCelula, high byte first. The tooltip's 10 kg
    ''' example of 10000 becomes 10000 \ 256 = 39 and 10000 Mod 256 = 16. Tagged 1520.
    ''' </summary>
    Private Sub cmdSpamCelula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamCelula.Click
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(2) _
                            & Chr(nUDSpamCelula.Value \ 256) & Chr(nUDSpamCelula.Value Mod 256)
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1520
        End If
    End Sub

    ''' <summary>
    ''' Code 3 with the reference weight, tagged 1521; 3000 from the tooltip example gives bytes 11
    ''' and 184.
    ''' </summary>
    Private Sub cmdPesoPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPesoPadrao.Click

        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(3) & _
                            Chr(nUDCalPesoPadrao.Value \ 256) & Chr(nUDCalPesoPadrao.Value Mod 256)
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1521
        End If
    End Sub

    ''' <summary>
    ''' Code 5 with no value, tagged 1522. According to the tooltip text, the user clicks this
    ''' button with the reference weight on the scale.
    ''' </summary>
    Private Sub cmdSpamScalaPesoPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamScalaPesoPadrao.Click
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(5) & _
                            vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1522
        End If
    End Sub

    'Habilitando Ponto Decimal 
    Private Sub cmdPontoDecimal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPontoDecimal.Click
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        ' Code 4 with the decimal-point count from nUDPontoDecimal, tagged 1523; 3 becomes bytes 0
        ' and 3.
        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(4) _
                            & Chr(nUDPontoDecimal.Value \ 256) & Chr(nUDPontoDecimal.Value Mod 256)
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1523

        End If

    End Sub

    Private Sub cmdCalZeroSaidaAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalZeroSaidaAnalog.Click
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)
            Dim tempout As Single = 0
            ' Adding the control value to 65536 encodes a negative offset as a 16-bit
            ' two's-complement pair: -100 gives 65436, split as 65436 \ 256 = 255 and 65436 Mod
            ' 256 = 156, then sent after code 6 under tag 1524.
            tempout = 65536 - (nUDZeroSaidaAnalog.Value * -1)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(6) & Chr(tempout \ 256) & Chr(tempout Mod 256)
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1524
        End If
    End Sub
    ''' <summary>
    ''' Code 7 with the nUDCalSaidaAnalog value, high byte first, tagged 1525.
    ''' </summary>
    Private Sub cmdSpamSaidaAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamSaidaAnalog.Click
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(7) & _
                            Chr(nUDCalSaidaAnalog.Value \ 256) & Chr(nUDCalSaidaAnalog.Value Mod 256)
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1525

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation first; only a Yes answer with bit 1 set queues code 10 with four zero
    ''' bytes under tag 1517.
    ''' </summary>
    Private Sub cmdDefaultCal_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click


        Dim strDisp As New DialogResult
        strDisp = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If strDisp = System.Windows.Forms.DialogResult.Yes Then

            Dim lngItem As Long = 0
            Dim strBufferSend As String = ""

            If gintOnLineStatus And 1 Then
                lngItem = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngItem)

                strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(10) & vbNullChar & vbNullChar & vbNullChar & vbNullChar
                gAsyncCmmdSend(lngItem).Buffer = strBufferSend
                gAsyncCmmdSend(lngItem).TimeOut = 1000
                gAsyncCmmdSend(lngItem).CommandIndex = 1517
            End If

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then queues code 11 with two zero bytes under tag 1518.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim strDisp As New DialogResult
        strDisp = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", _
                                  "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If strDisp = System.Windows.Forms.DialogResult.Yes Then

            Dim lngItem As Long = 0
            Dim strBufferSend As String = ""

            If gintOnLineStatus And 1 Then
                lngItem = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngItem)

                strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(11) & vbNullChar & vbNullChar
                gAsyncCmmdSend(lngItem).Buffer = strBufferSend
                gAsyncCmmdSend(lngItem).TimeOut = 1000
                gAsyncCmmdSend(lngItem).CommandIndex = 1518

            End If

        End If

    End Sub

    ''' <summary>
    ''' Code 12 with two zero bytes, tagged 1528; cmdSpan88mV_Click builds the same bytes under tag
    ''' 1510.
    ''' </summary>
    Private Sub cmdvalordetensaocel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdvalordetensaocel.Click
        Dim lngItem As Long = 0
        Dim strBufferSend As String = ""

        If gintOnLineStatus And 1 Then
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItem)

            strBufferSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibWCC201 \ 256) & Chr(gintSenhaCalibWCC201 Mod 256) & Chr(12) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngItem).Buffer = strBufferSend
            gAsyncCmmdSend(lngItem).TimeOut = 1000
            gAsyncCmmdSend(lngItem).CommandIndex = 1528

        End If
    End Sub

    ''' <summary>
    ''' Seeds the decimal-point control from gintENGDP_WCC201, so cmdPontoDecimal_Click resends the
    ''' stored value unless the user changes it. It also fixes the window size in code and sets
    ''' DefColorError as the starting background of both sent text boxes.
    ''' </summary>
    Private Sub frmWCC201_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the stored value lies outside the control's Minimum..Maximum, NumericUpDown raises
        ' ArgumentOutOfRangeException and the rest of Load does not run.
        Me.nUDPontoDecimal.Value = CDec(gintENGDP_WCC201)
        Me.Size = New System.Drawing.Size(825, 613)

        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError

        ' The three tooltips carry Portuguese help for the span, reference-weight and
        ' weight-removal steps, built by concatenating lines with vbNewLine.
        Me.ToolTip1.SetToolTip(ttp1, "O valor configurado neste campo será o valor indicado no registro 40001 quando a célula de " & vbNewLine & _
            "carga estiver medindo o valor máximo permitido pela mesma, ou seja, o span da medição." & vbNewLine & vbNewLine & _
             "Exemplo 1: ao utilizar uma célula de carga para 10Kg, configurar este campo com o valor de " & vbNewLine & _
              "10000, pois assim, após ajustado, quando a célula de carga for submetida a um peso de 10Kg " & vbNewLine & _
               "o registro modbus 40001 irá indicar exatamente 10000 quando o ponto decimal estiver " & vbNewLine & _
               "configurado com o valor 0, caso o ponto decimal esteja configurado para 3 será indicado 10,000." & vbNewLine & vbNewLine & _
                "Exemplo 2: ao utilizar células de carga maiores, será necessário utilizar diferentes valores " & vbNewLine & _
                "neste campo, por exemplo, com uma célula de carga para 500Kg, configure este campo com o valor " & vbNewLine & _
                "de 5000 e o ponto decimal para 1, assim o equipamento irá medir normalmente e o valor do " & vbNewLine & _
                "registro 40001 será legível com até uma casa decimal de precisão. Neste mesmo caso, quando a " & vbNewLine & _
                "célula de carga estiver submetida a um peso de 500Kg será indicado o valor 500,0 no registro 40001." & vbNewLine & _
            vbNewLine & "Note que quanto maior a capacidade de medição da célula de carga, menor será a precisão da medição.")

        Me.ToolTip2.SetToolTip(ttp2, "Neste campo o usuário deverá informar o valor do peso padrão utilizado para ajustar o WCC201 " & vbNewLine & _
                               "em unidade de engenharia, conforme configurado no campo anterior, independente do ponto decimal." & vbNewLine & vbNewLine & _
                               "Exemplo: para uma célula de carga de 5Kg e um peso padrão de 3Kg configure o campo ""Span Célula " & vbNewLine & _
                               "de Carga"" com o valor 5000 e o campo ""Peso Padrão"" com o valor 3000, em seguida coloque o peso na" & vbNewLine & _
                               "balança, espere estabilizar, e clique no botão Span no campo ""Span Scala Peso Padrão""." & vbNewLine & _
                               "Caso o ponto decimal esteja configurado como 0 será indicado o valor 3000 no registro modbus 40001, " & vbNewLine & _
                               "porém o recomendado (neste caso) seria utilizar o ponto decimal como 3, assim seria indicado o valor 3,000." & vbNewLine & vbNewLine & _
                               "OBS.: Recomenda-se utilizar peso padrão de confiança e o mais próximo possível do span da célula de carga, " & vbNewLine & _
                               "sempre respeitando o limite máximo da mesma.")

        Me.ToolTip3.SetToolTip(ttp3, "Após ajustado este parâmetro (assim como indicado no help do item anterior) remover o peso padrão da balança.")

    End Sub
    ''' <summary>
    ''' Reads the password through getPassword and accepts only numeric text whose value lies in
    ''' 0..32767. It stores the value in gintSenhaCalibWCC201 for every later frame and queues the
    ''' password frame under tag 1505, which FunBln_WCC201_SendSenhaCalibrar looks for.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        'Função que monta comando de envio de senha para entrar na Calibração Celula de Carga
        Dim CmdAsync As Long = 0
        Dim CmdAsyncSend As String = ""

        If gintOnLineStatus And 1 Then
            Dim numericPass As Integer = 0
            Dim intPass As String = ""
            'Save password that is used in serial command
            Dim tempPass As String = String.Empty
            Call getPassword(tempPass)

            ' IsNumeric accepts decimals, so "12.7" passes the range test and CInt rounds it to
            ' 13. "40000" fails the range test and "abc" fails IsNumeric; each resets the stored
            ' password to 0, shows the gintLanguage + 250 text and queues nothing.
            If IsNumeric(tempPass) Then
                If CDbl(tempPass) <= 32767 And CDbl(tempPass) >= 0 Then
                    numericPass = CInt(tempPass)
                    ' Two-byte encoding, high byte first: 1234 gives Chr(4) & Chr(210); the upper
                    ' bound of 32767 keeps the high byte at 127 or below.
                    intPass = (Chr(numericPass \ 256) & Chr(numericPass Mod 256))
                    gintSenhaCalibWCC201 = numericPass

                Else
                    'aqui entra no caso de o usuario digitar uma senha grande em um #
                    gintSenhaCalibWCC201 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    tempPass = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWCC201 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                tempPass = String.Empty
                Exit Sub
            End If

            'ENVIA COMANDO ASSINCRONO

            CmdAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CmdAsync)
            ' Unlike the command frames, this one has no command code: the password bytes are
            ' followed directly by three zero bytes.
            CmdAsyncSend = Chr(gbytID) & "@" & intPass & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(CmdAsync).Buffer = CmdAsyncSend
            gAsyncCmmdSend(CmdAsync).TimeOut = 1000
            gAsyncCmmdSend(CmdAsync).CommandIndex = 1505
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tab control from scratch, so repeated calls do not duplicate pages; level 1
    ''' users get the serial-change tab first, then the load-cell tab.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        cmdSalvar.Enabled = True
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        'add tabs do menu

        tabCalibracao.TabPages.Add(tabCalibCarga)
        tabCalibCarga.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Level 0 users get only the load-cell tab; Clear removes the serial tab if an earlier call
    ''' had added it.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        cmdSalvar.Enabled = True
        tabCalibracao.TabPages.Add(tabCalibCarga)
        tabCalibCarga.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Only levels 1 and 0 change anything. For any other loggedLevel, gbLogin and gbAcesso stay as
    ''' they were and gbCalibracao stays hidden, as FunBln_WCC201_SendSenhaCalibrar left it.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            ' The display name is frmADLogger's first name and surname joined by one space.
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True

            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True

            ajustaTabsExterno()
            gbCalibracao.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Both fields must be non-empty and pass frmADLogger.verificarCadastro before the password
    ''' frame is queued; the tabs appear only after FunBln_WCC201_SendSenhaCalibrar exchanges that
    ''' frame.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens frmADLogger modally, so this window waits until it closes.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub
End Class
