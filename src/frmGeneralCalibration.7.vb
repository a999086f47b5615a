' Queues calibration commands for a connected device and sends the one that unlocks calibration.
' Each button handler checks that polling is not running and that bit 1 of gintOnLineStatus is
' set. It then appends one entry to the shared gAsyncCmmdSend array, holding a frame, a 1000
' timeout and a CommandIndex tag. Every frame has the same header and differs in its command byte
' and trailing bytes. FunBln_WUI211_SendSenhaCalibrar scans that array, transmits only entries
' tagged DesbloquearCalibração, and on an accepted reply sets bit 8 of gintOnLineStatus and calls
' liberarCalibração. The click handlers send nothing themselves; they only grow the queue.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a DesbloquearCalibração entry gets a reply that is longer than two
    ''' characters, passes MCO_funbool_ComparaCRC, and does not have &amp;HC0 as its second
    ''' character. If the array holds no such entry, the result stays False and nothing is sent. Any
    ''' failed exchange exits at once, so entries after it are never reached.
    ''' </summary>
    Public Function FunBln_WUI211_SendSenhaCalibrar() As Boolean
        Dim lngStartTime As Integer = 0
        Dim lngCount As Integer = 0
        Dim bytNumTrans As Integer = 0
        Dim bytNumRetrans As Integer = 0
        Dim bytSeverityLevel As Integer = 0
        Dim bytNumOfParam As Integer = 0
        Dim i As Integer = 0
        Dim intCmmdSendLen As Integer = 0
        Dim strCmmdSend As String = ""
        Dim strCmmdRec As String = ""
        Dim strTemp As String = ""

        ' A runtime error jumps to ErrorHandle, which closes frmPrgBar, hides the status panel and
        ' clears the wait cursor. No message is shown, and the return value stays as last
        ' assigned.
        On Error GoTo ErrorHandle
        FunBln_WUI211_SendSenhaCalibrar = False

        ' Every entry is visited, but only DesbloquearCalibração entries match the Select. Entries
        ' are read and never removed here.
        For i = 0 To gAsyncCmmdSend.Length - 1

            Select Case gAsyncCmmdSend(i).CommandIndex

                Case Is = enumCommandIndex.DesbloquearCalibração
                    FunBln_WUI211_SendSenhaCalibrar = False

                    ' Before the exchange the form disables save and reset, hides gbCalibracao and
                    ' stops frmMain.tmrOnLineComm, so that timer does not fire while this exchange
                    ' runs.
                    Call Sub_RemovePrgBtn()
                    cmdSalvar.Enabled = False
                    cmdResetCalib.Enabled = False
                    Application.UseWaitCursor = True
                    gbCalibracao.Visible = False
                    Application.UseWaitCursor = True
                    frmMain.tmrOnLineComm.Enabled = False

                    frmPrgBar.Show()
                    Call sub_EnableImg(True)

                    With frmPrgBar
                        .imgRXOff.Visible = True
                        .imgRXOff.BringToFront()
                    End With


                    ' The exchange counts as one step: the status panel range is 0 to 1, and
                    ' lngStartTime is raised to 1 so the bar and panel show it as full before the
                    ' send.
                    Call sub_SettingPartProg(1, 1)

                    With frmMain
                        .sbStatusBar_Panel3.Minimum = 0
                        .sbStatusBar_Panel3.Maximum = 1
                        .sbStatusBar_Panel3.Visible = True
                    End With

                    lngStartTime = 0

                    Call sub_RxTxImg(False)
                    lngStartTime = lngStartTime + 1
                    Call sub_UpdatePrgBar(lngStartTime, False)
                    frmMain.sbStatusBar_Panel3.Value = lngStartTime
                    strCmmdSend = vbNullString
                    strCmmdSend = gAsyncCmmdSend(i).Buffer
                    bytSeverityLevel = 0
                    bytNumOfParam = 0
                    ' The buffer comes unchanged from the queued entry, and severity 9 is what the
                    ' send/receive call gets.
                    bytSeverityLevel = 9
                    strCmmdRec = ""

                    ' Makes at most gbytNumRetrans + 1 attempts, passing the attempt number to the
                    ' sender. For example, with gbytNumRetrans = 2, bytNumTrans runs 1, 2, 3. A
                    ' third attempt with no usable reply makes 3 > 2 true below, which ends the
                    ' function.
                    For bytNumTrans = 1 To gbytNumRetrans + 1

                        ' A False return from the send/receive call is not retried. It shows
                        ' message 102, undoes the progress display and returns False.
                        If MCO_FunboolEnvRecDado(bytNumTrans, strCmmdSend, strCmmdRec, bytSeverityLevel, False, 0) = False Then
                            MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                        ' Connection types 2 and above skip DoEvents, so pending window messages
                        ' are handled only on the lower types.
                        If gbytTipoConexao < 2 Then '如果是直连通讯就需要响应Doevents()
                            Call System.Windows.Forms.Application.DoEvents()
                        End If

                        ' Runs on the raw reply before any length or CRC check below.
                        Call MCO_Sub_GeraCRC_TCP_Com(strCmmdRec)

                        'detect if communication is successful
                        If Len(strCmmdRec) > 2 Then ' received a valid data
                            If MCO_funbool_ComparaCRC(strCmmdRec) Then ' CRC check is valid
                                ' The second character decides the outcome. Any value other than
                                ' &HC0 is taken as success and leaves the retry loop. A value of
                                ' &HC0 ends the function quietly with False and no message.
                                If Asc(Mid(strCmmdRec, 2, 1)) <> &HC0 Then 'Ack Message? Yes
                                    Exit For
                                End If

                                If Asc(Mid(strCmmdRec, 2, 1)) = &HC0 Then
                                    System.Windows.Forms.Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If

                            Else 'if CRC error

                                ' A reply with a bad CRC is not resent. It shows message 106 and
                                ' returns False, unlike a missing reply, which is retried.
                                MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function

                            End If

                        End If

                        ' Reached only when the reply had two characters or fewer. Earlier
                        ' attempts loop back and resend the same buffer. Only the final attempt
                        ' shows message 99 and gives up.
                        If bytNumTrans > gbytNumRetrans Then

                            'The device is not responding...
                            MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function

                        End If

                    Next bytNumTrans

                    ' Or 8 sets one bit and leaves the others as they were. For example, a status
                    ' of 1 becomes 9. liberarCalibração runs after the bit is set and after the
                    ' progress form is closed.
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    FunBln_WUI211_SendSenhaCalibrar = True
                    gintOnLineStatus = gintOnLineStatus Or 8
                    liberarCalibração()
                    System.Windows.Forms.Application.UseWaitCursor = False

            End Select

        Next

        Exit Function
ErrorHandle:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

        Exit Function
    End Function

    ''' <summary>
    ''' Each of cmdLerCu10 and cmdLerPT100_1 whose caption reads "Parar", ignoring case, is reset to
    ''' "Ler", and bit 64 is cleared. For example, a status of 73 (64 + 8 + 1) And Not 64 gives 9.
    ''' Clearing the bit twice has the same effect as clearing it once. The form closes whatever the
    ''' captions were.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        fillDataGrid = 1
        If StrComp(cmdLerCu10.Text, "Parar", CompareMethod.Text) = 0 Then
            cmdLerCu10.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And (Not 64)
        End If
        fillDataGrid = 0
        If StrComp(cmdLerPT100_1.Text, "Parar", CompareMethod.Text) = 0 Then
            cmdLerPT100_1.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And (Not 64)
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Queues an EsperarReconfigurar entry with command byte &amp;H14 followed by two zero bytes.
    ''' While polling runs, message 133 is shown and nothing is queued. When bit 1 of
    ''' gintOnLineStatus is clear, the click does nothing and shows no message.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSalvar.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                ' gAsyncCmmdSend must already be allocated, because UBound is taken on it. ReDim
                ' Preserve grows it by one and keeps the earlier entries. For example, UBound 3
                ' gives a new slot at index 4 and a length of 5.
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                ' Frame layout: gbytID, "@", then gintSenhaCalibWUI211 as a high byte and a low
                ' byte, then the command byte and the trailing bytes. For example, 4660 gives
                ' Chr(18) & Chr(52), because 4660 \ 256 = 18 and 4660 Mod 256 = 52.
                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H14) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.EsperarReconfigurar
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same header as the save frame, with command byte &amp;H1. It adds three zero bytes rather
    ''' than two, so this frame is one character longer than the save frame.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZero.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H1) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.CapacitanceZero
            End If
        End If
    End Sub
    ''' <summary>
    ''' This frame uses command byte &amp;H2 and two zero bytes, the same length as the save frame.
    ''' The entry is tagged CapacitanceSpan10V.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H2) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.CapacitanceSpan10V
            End If
        End If
    End Sub

    ''' <summary>
    ''' This frame uses command byte &amp;H9 followed by three zero bytes, tagged
    ''' CapacitanceSpan176mV.
    ''' </summary>
    Private Sub cmdSpan176mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan176mV.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H9) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.CapacitanceSpan176mV
            End If
        End If
    End Sub

    ''' <summary>
    ''' This frame uses command byte &amp;HA followed by three zero bytes, tagged
    ''' CapacitanceSpan88mV.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan88mV.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HA) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.CapacitanceSpan88mV
            End If
        End If
    End Sub

    ''' <summary>
    ''' This frame uses command byte &amp;HB followed by three zero bytes, tagged
    ''' CapacitanceSpan44mV.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan44mV.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HB) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.CapacitanceSpan44mV
            End If
        End If
    End Sub

    ''' <summary>
    ''' This frame uses command byte &amp;H8 followed by three zero bytes, tagged CapacitanceSpan5V.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan5V.Click

        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H8) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.CapacitanceSpan5V
            End If
        End If
    End Sub

    ''' <summary>
    ''' This frame uses command byte &amp;HD followed by three zero bytes, tagged PT100Zero.
    ''' </summary>
    Private Sub cmdZeroPT100_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZeroPT100_350mV.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HD) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.PT100Zero
            End If
        End If
    End Sub

    ''' <summary>
    ''' This frame uses command byte &amp;HE followed by three zero bytes, tagged PT100Span350mV.
    ''' </summary>
    Private Sub cmdSpanPT100_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanPT100_350mV.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HE) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.PT100Span350mV
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on cmdSpanCorrente_20mA clicks. It queues command byte &amp;HC with three zero bytes,
    ''' tagged mASpan350mV.
    ''' </summary>
    Private Sub cmdSpanCorrente_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanCorrente_20mA.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HC) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.mASpan350mV
            End If
        End If
    End Sub

    ''' <summary>
    ''' The only handler that reads user input. The value in txtZeroSaidaAna replaces the last two
    ''' zero bytes of the frame, so the frame keeps the same length as the fixed zero/span frames.
    ''' Invalid input shows message 250 and queues nothing, and the array is not grown in that case.
    ''' </summary>
    Private Sub cmdZeroSaidaAnalogica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZeroSaidaAnalogica.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then

                Dim intSpan As Single = 0
                Dim Spancmmd As String = ""

                ' Empty text is rejected here, before IsNumeric is used.
                If (txtZeroSaidaAna.Text.Length > 0) Then
                    ' AndAlso keeps CDbl from running unless IsNumeric passed, so text such as
                    ' "abc" reaches the message instead of raising. An entry like "70000" is
                    ' numeric but fails the upper bound.
                    If IsNumeric(txtZeroSaidaAna.Text) AndAlso CDbl(txtZeroSaidaAna.Text) >= 0 AndAlso CDbl(txtZeroSaidaAna.Text) <= 65535 Then

                        ' CInt rounds the entry to a whole number. The value must be 0 to 65535 to
                        ' fit in the two bytes below; any other shows message 250. For
                        ' example, 1000 gives Chr(3) & Chr(232), because 1000 \ 256 = 3 and 1000
                        ' Mod 256 = 232.
                        intSpan = CInt(txtZeroSaidaAna.Text)
                        Spancmmd = Chr(intSpan \ 256) & Chr(intSpan Mod 256)
                    Else
                        MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Else
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                ' Command byte &HF and a zero byte come before the two value bytes. For example,
                ' 1000 ends the frame with Chr(3) & Chr(232).
                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HF) & Chr(0) & Spancmmd

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.AnalogOutputZero
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues command byte &amp;H10 with three zero bytes, tagged AnalogOutputSpan. Unlike the
    ''' analog zero handler, it takes no value from the form.
    ''' </summary>
    Private Sub cmdSpanSAnaCorrente_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanSAnaCorrente.Click
        Dim lngCmmdSendLen As Long
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)

        Else

            If (gintOnLineStatus And 1) <> 0 Then
                lngCmmdSendLen = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngCmmdSendLen)

                strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H10) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngCmmdSendLen).Buffer = strCmmd
                gAsyncCmmdSend(lngCmmdSendLen).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSendLen).CommandIndex = enumCommandIndex.AnalogOutputSpan
            End If
        End If
    End Sub

End Class
