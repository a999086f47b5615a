' Runs a calibration form that sends framed commands to a device over a shared link. Each button
' handler first checks that the link is not busy polling and that bit 1 of gintOnLineStatus is
' set. It then appends one command to the shared gAsyncCmmdSend array, with a 1000 timeout and its
' own CommandIndex. Every frame starts with gbytID, an "@" byte and the two bytes of
' gintSenhaCalibWUI211, then a sub-command byte and padding or data.
' FunBln_WUI211_SendSenhaCalibrar does not queue anything; it sends any entry already tagged
' CommandIndex 16 itself, with retries and CRC checking, and on success ORs 8 into
' gintOnLineStatus and calls liberarCalibração.
Option Compare Text

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans every gAsyncCmmdSend entry, index 0 included, and sends each one with CommandIndex 16
    ''' synchronously through MCO_FunboolEnvRecDado. Each matching entry resets the result to False
    ''' before its retry loop, so the value returned reflects the last matching entry reached. Every
    ''' early exit inside the retry loop therefore returns False.
    ''' </summary>
    Function FunBln_WUI211_SendSenhaCalibrar() As Boolean

        Dim bytLoopCount As Integer
        Dim lngLoop As Integer
        Dim strBuffer As String
        Dim strResp As String
        Dim n As Long

        ' The handler at the end only closes the progress form, hides the status bar and clears
        ' the wait cursor. The result keeps whatever value it held when the error happened.
        On Error GoTo FunBln_WUI211_SendSenhaCalibrar_error

        FunBln_WUI211_SendSenhaCalibrar = False

        For lngLoop = 0 To UBound(gAsyncCmmdSend)

            If gAsyncCmmdSend(lngLoop).CommandIndex = 16 Then
                FunBln_WUI211_SendSenhaCalibrar = False

                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                Application.UseWaitCursor = True

                gbCalibracao.Visible = False

                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(1)
                frmPrgBar.imgRXOff.BringToFront()

                sub_SettingPartProg(1, 1)

                ' A range of 0 to 1 with a single increment below means one step fills the status
                ' bar.
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1


                frmMain.sbStatusBar_Panel3.Visible = 1
                n = 0

                sub_RxTxImg(0)
                n = n + 1
                sub_UpdatePrgBar(n, 0)
                frmMain.sbStatusBar_Panel3.Value = n

                strBuffer = Nothing
                strBuffer = gAsyncCmmdSend(lngLoop).Buffer

                Dim Delay As Short
                ' Delay 9 and the attempt number are passed on each call, together with the frame
                ' and the reply variable.
                Delay = 9
                strResp = ""
                ' Makes up to gbytNumRetrans + 1 attempts. With gbytNumRetrans = 2, attempts 1, 2
                ' and 3 run, and the check at the bottom ends the function after attempt 3 if no
                ' usable reply came.
                For bytLoopCount = 1 To (gbytNumRetrans + 1)
                    ' A send/receive failure stops at once with message 102 (title 103), without
                    ' trying the remaining attempts. GetStrings is indexed by a base number plus
                    ' gintLanguage.
                    If Not MCO_FunboolEnvRecDado(bytLoopCount, strBuffer, strResp, Delay, False, 0) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = 0
                        Exit Function
                    End If

                    ' The message pump runs between attempts only when gbytTipoConexao is below 2.
                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    MCO_Sub_GeraCRC_TCP_Com(strResp)
                    ' A reply of two characters or fewer skips every check and counts as a failed
                    ' attempt. The loop then retries or, on the last attempt, shows message 99.
                    If Len(strResp) > 2 Then
                        If MCO_funbool_ComparaCRC(strResp) Then
                            ' A CRC-valid reply whose second byte is anything but &HC0 is the
                            ' success case and leaves the retry loop. &HC0 ends the function with
                            ' False and no message.
                            If Asc(Mid(strResp, 2, 1)) <> &HC0 Then
                                Exit For
                            End If

                            If Asc(Mid(strResp, 2, 1)) = &HC0 Then

                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = 0
                                Exit Function

                            End If

                        Else
                            ' A CRC mismatch is not retried; it shows message 106 and returns
                            ' False.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = 0
                            Exit Function
                        End If
                    End If

                    ' True only on the final attempt, so a short reply there ends with message 99
                    ' instead of another try.
                    If bytLoopCount > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = 0
                        Exit Function
                    End If


                Next bytLoopCount

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = 0

                FunBln_WUI211_SendSenhaCalibrar = True
                ' The OR keeps the other status bits unchanged and sets 8.
                gintOnLineStatus = gintOnLineStatus Or 8

                ' Runs only after a CRC-valid reply whose second byte is not &HC0.
                liberarCalibração()

                Application.UseWaitCursor = False
            End If
        Next lngLoop
        Exit Function
FunBln_WUI211_SendSenhaCalibrar_error:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = 0
        Application.UseWaitCursor = False


    End Function

    ''' <summary>
    ''' Turns any reading button still showing "Parar" back to "Ler" before closing. Each reset
    ''' clears bit value 64 of gintOnLineStatus through the mask &amp;HFFFFFFBF, and both buttons
    ''' clear the same bit.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        ' fillDataGrid is 1 only while the first button is checked and reset, then returns to 0.
        fillDataGrid = 1

        ' Under Option Compare Text, StrComp here ignores case, so "parar" also matches.
        If StrComp(cmdLerCu10.Text, "Parar") = 0 Then
            cmdLerCu10.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And &HFFFFFFBF
        End If

        fillDataGrid = 0

        If StrComp(cmdLerPT100_1.Text, "Parar") = 0 Then
            cmdLerPT100_1.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And &HFFFFFFBF
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues sub-command 20 as CommandIndex 37. Unlike most handlers here, the frame ends with two
    ''' zero bytes instead of three, so it is seven characters long.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSalvar.Click

        Dim lNCode As Long
        Dim strBuffer As String

        ' While polling is active, the click shows message 133 and queues nothing.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' And 1 is nonzero only when bit 1 is set; otherwise the click does nothing and shows no
        ' message.
        If gintOnLineStatus And 1 Then
            ' Grows the shared array by one and fills the new last slot. With UBound 3, the entry
            ' goes into slot 4 and earlier entries are kept.
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            ' The value is split high byte first: gintSenhaCalibWUI211 = 1000 gives Chr(3) then
            ' Chr(232), because 1000 \ 256 = 3 and 1000 Mod 256 = 232.
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(20) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 37

        End If

    End Sub

    ''' <summary>
    ''' Queues sub-command 1 with three zero bytes as CommandIndex 17, using the same guards and
    ''' frame layout as cmdSalvar_Click.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZero.Click
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 17

        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so no control click is wired to it by this declaration. It queues
    ''' sub-command 2 with two zero bytes as CommandIndex 18.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(2) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 18

        End If

    End Sub

    ''' <summary>
    ''' Queues sub-command 9 with three zero bytes as CommandIndex 20.
    ''' </summary>
    Private Sub cmdSpan176mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan176mV.Click
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(9) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 20
        End If
    End Sub

    ''' <summary>
    ''' Queues sub-command 10 with three zero bytes as CommandIndex 22.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan88mV.Click
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(10) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 22
        End If
    End Sub

    ''' <summary>
    ''' Queues sub-command 11 with three zero bytes as CommandIndex 24.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan44mV.Click
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(11) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 24
        End If
    End Sub

    ''' <summary>
    ''' Queues sub-command 8 with three zero bytes as CommandIndex 26.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan5V.Click
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(8) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 26
        End If

    End Sub

    ''' <summary>
    ''' Queues sub-command 13 with three zero bytes as CommandIndex 27.
    ''' </summary>
    Private Sub cmdZeroPT100_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZeroPT100_350mV.Click

        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(13) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 27

        End If


    End Sub

    ''' <summary>
    ''' Queues sub-command 14 with three zero bytes as CommandIndex 29.
    ''' </summary>
    Private Sub cmdSpanPT100_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanPT100_350mV.Click

        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(14) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 29

        End If

    End Sub

    ''' <summary>
    ''' Handles clicks on cmdSpanCorrente_20mA. It queues sub-command 12 with three zero bytes as
    ''' CommandIndex 31.
    ''' </summary>
    Private Sub cmdSpanCorrente_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanCorrente_20mA.Click
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(12) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 31

        End If

    End Sub

    ''' <summary>
    ''' Queues sub-command 15 as CommandIndex 32. The last two bytes carry the value typed into
    ''' txtZeroSaidaAna instead of zero padding.
    ''' </summary>
    Private Sub cmdZeroSaidaAnalogica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZeroSaidaAnalogica.Click
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            Dim value As Single
            Dim valuestring As String

            value = 0
            valuestring = ""

            ' Empty text shows message 250 and queues nothing, just like an invalid number.
            If txtZeroSaidaAna.Text.Length > 0 Then
                If IsNumeric(txtZeroSaidaAna.Text) AndAlso CDbl(txtZeroSaidaAna.Text) >= 0 AndAlso CDbl(txtZeroSaidaAna.Text) <= 65535 Then
                    ' IsNumeric accepts decimals, and CInt rounds them half to even, so "12.5"
                    ' gives 12 and "13.5" gives 14. Numbers outside 0 to 65535 show message 250
                    ' and queue nothing.
                    value = CInt(txtZeroSaidaAna.Text)
                    ' The value is split high byte first: 1000 becomes Chr(3) & Chr(232), giving
                    ' an eight-character frame after the zero byte.
                    valuestring = Chr(CInt(value) \ 256) + Chr(CInt(value Mod 256))
                Else
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(15) & Chr(0) & valuestring
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 32

        End If

    End Sub

    ''' <summary>
    ''' Queues sub-command 16 as CommandIndex 33. The 16 here is the frame's sub-command byte, so
    ''' FunBln_WUI211_SendSenhaCalibrar, which looks for CommandIndex 16, does not pick this entry
    ''' up.
    ''' </summary>
    Private Sub cmdSpanSAnaCorrente_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanSAnaCorrente.Click
        Dim lNCode As Long
        Dim strBuffer As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            lNCode = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lNCode)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(16) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lNCode).Buffer = strBuffer
            gAsyncCmmdSend(lNCode).TimeOut = 1000
            gAsyncCmmdSend(lNCode).CommandIndex = 33

        End If

    End Sub

End Class
