' Queues calibration commands for a device and sends the calibration password command, updating
' the form as each step runs. Each click handler checks that polling is idle and that bit 1 of
' gintOnLineStatus is set. It then appends one entry to the shared gAsyncCmmdSend array: a byte
' frame, a 1000 timeout and a command index. FunBln_WUI211_SendSenhaCalibrar reads that same array
' for WUI211_senhaCalibrar entries and sends each one itself, with retries and a reply check. A
' successful reply adds 8 to gintOnLineStatus and calls liberarCalibração.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when at least one queued WUI211_senhaCalibrar entry exists and every such
    ''' entry gets a reply with a valid CRC whose second byte is not 192. Any failure returns False
    ''' at once, and matched entries stay in the queue.
    ''' </summary>
    Function FunBln_WUI211_SendSenhaCalibrar() As Boolean

        Dim StrCmmdToSend As String
        Dim bId, bNumOp As Short
        Dim bytNumTasks As Integer
        Dim bWusId, lngStartTask, _
        aa, alloc As Integer
        Dim isRun, strMask, strMask_c, strMask_ As String
        Dim contTask As Integer
        Dim strBuffer1, strBuffer As String
        Dim bytRetArrayofTasks As Boolean

        On Error GoTo ErrorHandler
        FunBln_WUI211_SendSenhaCalibrar = False

        ' Scans every queue slot, so two matching entries are each sent in turn, and the progress
        ' bar and wait cursor are set up again for each.
        For contTask = 0 To (UBound(gAsyncCmmdSend))

            If gAsyncCmmdSend(contTask).CommandIndex = Mod_Comm.eTabCommand.WUI211_senhaCalibrar Then
                ' Resets the result for each matching entry, so True only reflects an entry that
                ' went through the whole exchange.
                FunBln_WUI211_SendSenhaCalibrar = False

                ' Save and reset stay disabled and the calibration group stays hidden on every
                ' exit path of this function; only the success path goes on to liberarCalibração.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                Application.UseWaitCursor = True


                gbCalibracao.Visible = False

                Application.UseWaitCursor = True

                ' The online timer is switched off here, and no exit path of this function
                ' switches it back on.
                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()


                sub_EnableImg(True)

                'Init TxRxProgress Bar
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With
                ' The exchange counts as one step: the status bar runs from 0 to 1 and is advanced
                ' once below, before the first send.
                sub_SettingPartProg(1, 1)

                'Turn on Progress Bar

                With frmMain
                    .sbStatusBar_Panel3.Minimum = 0
                    .sbStatusBar_Panel3.Maximum = 1
                    .sbStatusBar_Panel3.Visible = True
                End With


                'Wait Response
                Dim intInd As Long = 0
                sub_RxTxImg(False)
                intInd = intInd + 1 : sub_UpdatePrgBar(intInd, False)
                frmMain.sbStatusBar_Panel3.Value = intInd

                strBuffer1 = vbNullString
                ' The frame queued by the click handlers is sent unchanged; strBuffer receives the
                ' reply.
                strBuffer1 = gAsyncCmmdSend(contTask).Buffer

                Dim bWaitFor As Short = Nothing
                Dim intBytesToReceive As Integer = Nothing

                bWaitFor = 9
                strBuffer = ""

                ' Makes gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2 attempts
                ' 1, 2 and 3 run, and the out-of-range message can only appear on attempt 3.
                For bWusID = 1 To gbytNumRetrans + 1

                    ' A False result from the send/receive call stops at once with message 102,
                    ' with no further attempts.
                    If Not MCO_FunboolEnvRecDado(bWusID, strBuffer1, strBuffer, bWaitFor, False, 0) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()
                        Application.UseWaitCursor = False

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    ' The message pump runs between attempts only for connection types below 2.
                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    'CRC Verification
                    MCO_Sub_GeraCRC_TCP_Com(strBuffer)

                    ' A reply of two characters or fewer skips the CRC checks and counts as a
                    ' failed attempt, so the loop moves on to the retry test below.
                    If Len(strBuffer) > 2 Then
                        If MCO_funbool_ComparaCRC(strBuffer) Then
                            ' A valid reply whose second byte is 192 is a rejection. It returns
                            ' False with no message box; any other second byte ends the loop as a
                            ' success.
                            If Asc(Mid(strBuffer, 2, 1)) = 192 Then
                                'Rejected Command

                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()

                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            Else

                                Exit For
                            End If
                        Else
                            '"AD - Configuration Command Rejected." , "AD - Comando de Configuração Rejeitado."
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)

                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()


                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    'Commnunication Error
                    If bWusID > gbytNumRetrans Then
                        'AB - Device Out of Range -> retransmission number
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, Nothing)

                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next bWusID

                ' Only the success path reaches this point; the loop left through its Exit For.
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                FunBln_WUI211_SendSenhaCalibrar = True


                ' Adds 8 to the status flags. The click handlers below test only the value 1, so
                ' this does not change whether they queue commands.
                gintOnLineStatus = gintOnLineStatus Or 8
                liberarCalibração()

                System.Windows.Forms.Application.UseWaitCursor = False

            End If
        Next contTask

        ' If no queue entry matched, the function ends here and still returns False.
        Exit Function

        'Erro na comunicação
ErrorHandler:

        ' Every runtime error comes here with no message, and the function returns whatever result
        ' was last assigned. An error raised inside liberarCalibração, after the result was set to
        ' True, therefore still returns True.
        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False
        Exit Function

    End Function


    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues a 7-character frame with command byte &amp;H14 and two trailing nulls, using the
    ''' literal index 37 instead of an enum member.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSalvar.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            ' While communication polling is active, the click only shows message 133 and queues
            ' nothing.
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Under Option Strict Off, any nonzero result of the And counts as True. Without bit 1 set
        ' the click does nothing and shows no message.
        If gintOnLineStatus And 1 Then
            ' Appends one slot past the current upper bound, so entries queued earlier keep their
            ' indexes.
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            ' The frame is the device ID byte, "@", the password high byte, the password low byte,
            ' the command byte and padding. For example, a password of 4660 gives 4660 \ 256 = 18
            ' and 4660 Mod 256 = 52.
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H14) & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = 37

        End If

    End Sub

    ''' <summary>
    ''' Queues the zero command: byte &amp;H1 with three nulls, 8 characters in all.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZero.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then

            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H1) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Zero

        End If

    End Sub

    ''' <summary>
    ''' Queues command byte &amp;H2 with only two trailing nulls, 7 characters, like the save frame.
    ''' It has no Handles clause, so a click reaches it only if it is wired up by other means.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H2) & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Span_10V

        End If
    End Sub

    ''' <summary>
    ''' Queues command byte &amp;H9 with three nulls. It has no Handles clause.
    ''' </summary>
    Private Sub cmdSpan176mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H9) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Span_176mV

        End If

    End Sub

    ''' <summary>
    ''' Queues command byte &amp;HA with three nulls, 8 characters.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan88mV.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HA) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Span_88mV
        End If

    End Sub

    ''' <summary>
    ''' Queues command byte &amp;HB with three nulls, 8 characters.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan44mV.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HB) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Span_44mV
        End If

    End Sub

    ''' <summary>
    ''' Queues command byte &amp;H8 with three nulls, 8 characters.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan5V.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H8) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Span_5V

        End If

    End Sub

    ''' <summary>
    ''' Queues command byte &amp;HD with three nulls. It has no Handles clause.
    ''' </summary>
    Private Sub cmdZeroPT100_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HD) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Zero_PT100_350mV
        End If

    End Sub

    ''' <summary>
    ''' Queues command byte &amp;HE with three nulls. It has no Handles clause.
    ''' </summary>
    Private Sub cmdSpanPT100_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HE) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Span_PT100_350mV

        End If
    End Sub

    ''' <summary>
    ''' Handles cmdSpanCorrente_20mA and queues command byte &amp;HC with three nulls under the
    ''' index WUI211_calibAD_Span_Corrente_350mV.
    ''' </summary>
    Private Sub cmdSpanCorrente_350mV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanCorrente_20mA.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HC) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibAD_Span_Corrente_350mV
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one sends a value typed by the user. The text is checked
    ''' first; when the check passes, one frame is queued that carries the rounded value as two
    ''' bytes.
    ''' </summary>
    Private Sub cmdZeroSaidaAnalogica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZeroSaidaAnalogica.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            Dim zeroSaidaAna As Single = 0.0
            Dim zeroSaidaAnaB As String = ""
            If Me.txtZeroSaidaAna.Text.Length > 0 Then
                ' IsNumeric runs first and AndAlso short-circuits, so CDbl never sees non-numeric
                ' text. The bounds keep the rounded value inside two bytes, so the high byte never
                ' goes past 255.
                If IsNumeric(Me.txtZeroSaidaAna.Text) AndAlso CDbl(Me.txtZeroSaidaAna.Text) >= -0.5 AndAlso CDbl(Me.txtZeroSaidaAna.Text) < 65535.5 Then
                    ' CInt rounds to an integer with banker's rounding, so "12.6" becomes 13 and
                    ' "12.5" becomes 12. Text that does not round to 0 through 65535 shows
                    ' message 250 instead.
                    zeroSaidaAna = CInt(Me.txtZeroSaidaAna.Text)
                    'Troca do formato Intel -> Motorolla --- [1234]H -> [12][34]H
                    zeroSaidaAnaB = Chr(zeroSaidaAna \ 256) & Chr(CInt(zeroSaidaAna Mod 256))
                Else
                    ' Numeric text that is out of range shows message 250 and queues nothing.
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                ' An empty text box is also refused with message 250 before anything is queued.
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The entry is appended only after validation succeeds, so a refused value leaves the
            ' queue untouched.
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            ' The frame is command byte &HF, one null, then the value high byte first. For
            ' example, 300 gives 300 \ 256 = 1 and 300 Mod 256 = 44, so it ends with bytes 1 and
            ' 44, 8 characters in all.
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&HF) & vbNullChar & zeroSaidaAnaB
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibDAC_Zero
        End If
    End Sub

    ''' <summary>
    ''' Queues command byte &amp;H10 with three nulls, 8 characters.
    ''' </summary>
    Private Sub cmdSpanSAnaCorrente_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanSAnaCorrente.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H10) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibDAC_Span_Corrente
        End If

    End Sub

    ''' <summary>
    ''' Queues command byte &amp;H11 with three nulls, 8 characters.
    ''' </summary>
    Private Sub cmdSpanSAnaTensao_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanSAnaTensao.Click
        Dim intGasync As Long = 0
        Dim buff As String = ""
        'Para cada click, ReDim gAsyncCmmdSend, para adicionar o comando na fila
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            intGasync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intGasync)
            buff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(&H11) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(intGasync).Buffer = buff
            gAsyncCmmdSend(intGasync).TimeOut = 1000
            gAsyncCmmdSend(intGasync).CommandIndex = Mod_Comm.eTabCommand.WUI211_calibDAC_Span_Tensao
        End If
    End Sub

End Class
