' Builds calibration command frames for a connected instrument, queues them in the shared
' gAsyncCmmdSend array, and sends the queued frame tagged with command index 16 while driving a
' progress display. Every handler except cmdOk_Click first refuses to act while
' gblnIsCommPolling.IsCommPoll is set. It then queues only when bit &H1 of gintOnLineStatus is
' set, appending one entry that holds the frame, a timeout of 1000 and a command index. Every
' frame starts with the gbytID character, "@" and the two bytes of gintSenhaCalibWUI211, followed
' by a code byte and data bytes. FunBln_WUI211_SendSenhaCalibrar transmits with retries through
' MCO_FunboolEnvRecDado and checks the reply's CRC and status byte. On acceptance it ORs 8 into
' gintOnLineStatus and calls liberarCalibração.
Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------
    ' Procedure : FunBln_WUI211_SendSenhaCalibrar
    ' DateTime  : 27/05/2008 10:39
    ' Purpose   : COMANDO PARA ENVIAR SENHA PARA CALIBRAÇÃO
    '---------------------------------------------------------------------------------------
    '
    Public Function FunBln_WUI211_SendSenhaCalibrar() As Boolean
        ' Scans gAsyncCmmdSend for entries tagged with command index 16 and runs one full
        ' send/receive exchange for each; any runtime error jumps to Error_Rtn. The result is True
        ' only if at least one entry is tagged 16 and every such entry is accepted, because any
        ' failed exchange leaves the function at once with False.
        On Error GoTo Error_Rtn
        Dim intSndRtnCount As Integer
        Dim RcvBuffer As String
        Dim SndBuffer As String
        Dim intRcvRtnCount As Integer

        FunBln_WUI211_SendSenhaCalibrar = False
        ' UBound gives the last index, so the scan covers the whole queue; entries with other
        ' command indexes are passed over, and a matched entry is not removed from the array here.
        For intRcvRtnCount = 0 To UBound(gAsyncCmmdSend)
            If gAsyncCmmdSend(intRcvRtnCount).CommandIndex = 16 Then
                ' Reset for each matching entry, so a True left by an earlier accepted entry does
                ' not survive into the next exchange.
                FunBln_WUI211_SendSenhaCalibrar = False

                ' Prepares the form for the exchange by disabling save and reset, hiding the
                ' calibration group, turning on the wait cursor and stopping
                ' frmMain.tmrOnLineComm. The failure exits below restore only the cursor, the
                ' progress form and the status panel.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False
                Application.UseWaitCursor = True
                Me.gbCalibracao.Visible = False
                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                sub_SettingPartProg(1, 1)
                ' The status-bar range is 0 to 1 and the value is set to 1 before anything is
                ' sent, so the panel shows a full bar for the whole exchange rather than advancing
                ' with each attempt.
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                Dim iProgress As Long
                iProgress = 0
                Call sub_RxTxImg(False)
                iProgress = iProgress + 1
                sub_UpdatePrgBar(iProgress, False)
                frmMain.sbStatusBar_Panel3.Value = iProgress

                'Transfere comando para Buffer de envio
                SndBuffer = Nothing
                ' The frame is sent exactly as stored in the queue entry; nothing is added or
                ' changed here.
                SndBuffer = gAsyncCmmdSend(intRcvRtnCount).Buffer

                'Envia Comando para Tranmissor
                Dim iComd As Short = 0
                iComd = 9
                RcvBuffer = ""

                ' Attempts are numbered from 1 to gbytNumRetrans + 1, so gbytNumRetrans counts the
                ' retries after the first try; the attempt number is passed to
                ' MCO_FunboolEnvRecDado as a byte.
                For intSndRtnCount = 1 To (gbytNumRetrans + 1)
                    'Call para envio de comando e recebimento de dado
                    If MCO_FunboolEnvRecDado(CByte(intSndRtnCount), SndBuffer, RcvBuffer, iComd, False, 0) = False Then
                        ' A False from the send/receive call is not retried: message 102 is shown
                        ' and the function leaves with False.
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        Call frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    'Se for TCP, inserir doEvents para permitir eventos de Timer
                    '(nesta versão apenas o Timeout)
                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    '------------------------------------------------------------
                    Call MCO_Sub_GeraCRC_TCP_Com(RcvBuffer)
                    ' Replies of two characters or fewer skip the CRC and status tests and drop
                    ' straight to the retry check below.
                    If Len(RcvBuffer) > 2 Then
                        If MCO_funbool_ComparaCRC(RcvBuffer) = True Then
                            ' With a valid CRC, a second character of code 192 counts as
                            ' acceptance and ends the retry loop.
                            If Asc(Mid(RcvBuffer, 2, 1)) = 192 Then
                                Exit For
                            ElseIf Asc(Mid(RcvBuffer, 2, 1)) <> 192 Then
                                ' Any other status code with a good CRC ends the function with
                                ' False, shows no message and is not retried.
                                Call frmPrgBar.Close()
                                Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            ' A CRC mismatch is not retried either: message 106 is shown and the
                            ' function returns False.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information) ' Msg433
                            Application.UseWaitCursor = False
                            Call frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                    ' Reached after a short reply. Example with gbytNumRetrans = 2: attempts 1 and
                    ' 2 fail the tests 1 > 2 and 2 > 2 and retry. Attempt 3 passes 3 > 2, so
                    ' message 99 is shown and the function returns False.
                    If intSndRtnCount > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)   'Msg433
                        Application.UseWaitCursor = False
                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next intSndRtnCount

                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                ' On success, True is set and 8 is ORed into gintOnLineStatus, leaving the &H1 bit
                ' that the click handlers test unchanged. liberarCalibração then runs, and the
                ' outer loop goes on to any later entry tagged 16.
                FunBln_WUI211_SendSenhaCalibrar = True
                gintOnLineStatus = gintOnLineStatus Or 8
                liberarCalibração()
                Application.UseWaitCursor = False
            End If
        Next intRcvRtnCount
        ' Reached after the full scan; if no entry had index 16, the form was never changed and
        ' the result is still False.
        Exit Function
Error_Rtn:
        ' Reached through On Error, and the return value is False.
        FunBln_WUI211_SendSenhaCalibrar = False
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Closes the form only; queued entries in gAsyncCmmdSend are neither cleared nor sent here.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSalvar_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click

        ' Queues the frame with code byte 20 under command index 37; nothing is transmitted from
        ' this handler.
        Dim nIndex As Long
        Dim strTxBuffer As String

        nIndex = 0
        strTxBuffer = ""

        ' While IsCommPoll is set, message 133 is shown and the queue is left untouched.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        ' The And result is used as a truth value, so any nonzero result passes. When bit &H1 is
        ' clear, the click does nothing and shows no message.
        If gintOnLineStatus And &H1 Then

            ' The new slot is one past the current last index; ReDim Preserve keeps every earlier
            ' entry, so repeated clicks accumulate in click order.
            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)

            ' Layout is device ID, "@", password high byte (integer division by 256), password low
            ' byte (Mod 256), code 20 and two zero bytes, seven characters in all. Example: a
            ' password of 1234 gives the bytes 4 and 210, since 4 * 256 + 210 = 1234.
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(20) & Chr(0) & Chr(0)

            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            ' FunBln_WUI211_SendSenhaCalibrar sends only entries tagged 16, so this entry, tagged
            ' 37, is not picked up by that function.
            gAsyncCmmdSend(nIndex).CommandIndex = 37

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdZero_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click

        ' Same pattern as cmdSalvar_Click, but with code byte 1 followed by three zero bytes,
        ' eight characters in all, tagged with command index 17.
        Dim nIndex As Long
        Dim strTxBuffer As String


        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then
            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 17

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpan10V_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Builds a seven-character frame with code byte 2 and two zero bytes, tagged 18; no
        ' Handles clause is attached to this Sub.
        Dim nIndex As Long
        Dim strTxBuffer As String


        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then

            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(2) & Chr(0) & Chr(0)

            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 18

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpan176mV_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpan176mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Code byte 9 plus three zero bytes, tagged 20; this Sub also has no Handles clause.
        Dim nIndex As Long
        Dim strTxBuffer As String


        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then

            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(9) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 20

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpan88mV_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan88mV.Click

        ' Code byte 10 plus three zero bytes, queued under command index 22.
        Dim nIndex As Long
        Dim strTxBuffer As String

        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then
            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(10) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 22

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpan44mV_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click

        ' Code byte 11 plus three zero bytes, queued under command index 24.
        Dim nIndex As Long
        Dim strTxBuffer As String
        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then

            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(11) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 24

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpan5V_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click

        ' Code byte 8 plus three zero bytes, queued under command index 26.
        Dim nIndex As Long
        Dim strTxBuffer As String

        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then

            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(8) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 26

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdZeroPT100_350mV_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdZeroPT100_350mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Code byte 13 plus three zero bytes, tagged 27; no Handles clause is attached.
        Dim nIndex As Long
        Dim strTxBuffer As String

        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then
            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)

            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(13) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 27

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpanPT100_350mV_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpanPT100_350mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Code byte 14 plus three zero bytes, tagged 29; no Handles clause is attached.
        Dim nIndex As Long
        Dim strTxBuffer As String


        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then

            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(14) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 29

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpanCorrente_350mV_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpanCorrente_350mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA.Click

        ' Bound to cmdSpanCorrente_20mA.Click despite its name; queues code byte 12 plus three
        ' zero bytes under command index 31.
        Dim nIndex As Long
        Dim strTxBuffer As String


        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then

            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(12) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 31

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdZeroSaidaAnalogica_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdZeroSaidaAnalogica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSaidaAnalogica.Click

        ' Queues code byte 15, a zero byte and a two-byte value read from txtZeroSaidaAna, tagged
        ' 32. The text box is validated only inside the online branch, so nothing is checked when
        ' bit &H1 is clear.
        Dim nIndex As Long
        Dim strTxBuffer As String

        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then

            Dim Temp As Single = 0
            Dim StRes As String = ""

            ' An empty, non-numeric or out-of-range box shows message 250 and queues nothing.
            If txtZeroSaidaAna.Text.Length > 0 Then
                ' The range test uses Math.Round, which rounds halves to even, so 65535.4 passes
                ' as 65535 and -0.4 passes as 0. CInt below also rounds halves to even, so 2.5
                ' becomes 2.
                If IsNumeric(txtZeroSaidaAna.Text) = True AndAlso Math.Round(CDbl(txtZeroSaidaAna.Text)) >= 0 AndAlso Math.Round(CDbl(txtZeroSaidaAna.Text)) <= 65535 Then
                    Temp = CInt(txtZeroSaidaAna.Text)
                    ' Splits the value into a high and a low byte. Example: 1000 gives 3 and 232
                    ' (3 * 256 + 232 = 1000), and 65535 gives 255 and 255.
                    StRes = Chr(Temp \ 256) & Chr(Temp Mod 256)
                Else
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            ' The frame is ID, "@", the two password bytes, code 15, a zero byte and the two value
            ' bytes, eight characters in all.
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(15) & Chr(0) & StRes
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 32

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpanSAnaCorrente_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpanSAnaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanSAnaCorrente.Click

        ' Code byte 16 plus three zero bytes, tagged 33. This code byte has no link to the command
        ' index 16 that FunBln_WUI211_SendSenhaCalibrar matches, because that match is made on
        ' CommandIndex.
        Dim nIndex As Long
        Dim strTxBuffer As String


        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then
            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(16) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 33

        End If

    End Sub


    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSpanSAnaTensao_Click
    ' DateTime  : 22/05/2008 09:37
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanSAnaTensao.Click

        ' Code byte 17 plus three zero bytes, queued under command index 34, following the same
        ' polling and online checks as the other handlers.
        Dim nIndex As Long
        Dim strTxBuffer As String

        nIndex = 0
        strTxBuffer = ""

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information) ' Msg557
            Exit Sub

        End If

        If gintOnLineStatus And &H1 Then

            nIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(nIndex)
            strTxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(17) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(nIndex).Buffer = strTxBuffer
            gAsyncCmmdSend(nIndex).TimeOut = 1000
            gAsyncCmmdSend(nIndex).CommandIndex = 34

        End If

    End Sub

End Class
