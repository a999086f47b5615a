' Drives calibration of a WTC211 device from this form. Button handlers build short command frames
' and append them to the shared gAsyncCmmdSend array, each tagged with a CommandIndex; two
' functions exchange frames with the device synchronously through MCO_FunboolEnvRecDado. Each
' frame is gbytID, an "@" character and the two bytes of gintSenhaCalibWTC211 (high byte first),
' followed by a command code and padding or data bytes. During a synchronous exchange both
' functions show frmPrgBar, a one-step status-bar progress and the wait cursor, and every exit
' path closes and hides them again. SubAtualizaValorCalib writes A/D readings into the twenty
' calibration text boxes and colours each one against a fixed acceptance window.
Partial Public Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends each queued password frame tagged 1701 and checks the reply. On an accepted reply it
    ''' sets bit 3 of gintOnLineStatus and calls liberarCalibração. The first failure ends the whole
    ''' function, so True means every matching entry was accepted. With no 1701 entry the loop does
    ''' nothing and False is returned.
    ''' </summary>
    Public Function FunBln_WTC211_SendSenhaCalibrar() As Boolean
        Dim bytI As Byte
        Dim bytJ As Boolean = False
        Dim strBuffer As String
        Dim bytTam1 As Integer = 0
        Dim bytTam2 As Integer = 0
        Dim bytRetrans As Integer = 0
        Dim strBufferOut As String = ""
        Dim intI As Integer = 0
        Dim intTam As Integer = 0
        Dim strBufferIN As String = ""
        Dim auxstring As String = ""
        Dim auxstring1 As String = ""
        ' Any runtime error jumps to sai_erro, which closes the progress UI and keeps whatever
        ' return value was last assigned; an error raised inside liberarCalibração therefore still
        ' returns True.
        On Error GoTo sai_erro

        FunBln_WTC211_SendSenhaCalibrar = False

        ' Every queued entry with CommandIndex 1701 is sent in turn, and the entries stay in the
        ' array. Each one starts from False, so a later one that exits early returns False.
        For intI = 0 To UBound(gAsyncCmmdSend)
            If gAsyncCmmdSend(intI).CommandIndex = 1701 Then
                FunBln_WTC211_SendSenhaCalibrar = False

                ' The save and reset buttons, the gbCalibracao group and frmMain's tmrOnLineComm
                ' timer are switched off here, and no exit path of this function switches them
                ' back on.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                Application.UseWaitCursor = True
                gbCalibracao.Visible = False

                Application.UseWaitCursor = True

                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()
                sub_EnableImg(True)
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With
                ' The progress display has a single step: the status panel runs from 0 to 1 and i
                ' becomes 1 just below, so the bar shows full before the exchange starts.
                sub_SettingPartProg(1, 1)

                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                Dim i As Long = 0
                i = 0
                sub_RxTxImg(False)

                i = i + 1
                sub_UpdatePrgBar(i, False)
                frmMain.sbStatusBar_Panel3.Value = i


                ' The frame queued by a click handler is sent unchanged.
                strBuffer = Nothing
                strBuffer = gAsyncCmmdSend(intI).Buffer
                bytTam1 = 0
                bytTam2 = 0

                ' MCO_FunboolEnvRecDado receives 9 as its size argument and a fixed 10 as its last
                ' argument; the TimeOut stored in the queue entry is not read here.
                bytTam1 = 9 'setando o tamanho do buffer
                strBufferIN = ""
                ' Attempts run from 1 to gbytNumRetrans + 1, so gbytNumRetrans = 2 gives three
                ' tries, and the attempt number is passed on. A failed send or receive shows a
                ' critical message and ends the function at once, without further tries.
                For bytRetrans = 1 To gbytNumRetrans + 1

                    If Not (MCO_FunboolEnvRecDado(bytRetrans, strBuffer, strBufferIN, bytTam1, False, 10)) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                    ' Pending window messages are processed only when gbytTipoConexao is below 2,
                    ' which lets the forms repaint between attempts for those connection types.
                    If gbytTipoConexao < 2 Then

                        Application.DoEvents()

                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strBufferIN)


                    'Resposta
                    'Verificando tamanho do buffer, se for igual a zero, provavelmente ocorreu um time-out e a adaptacao nao respondeu ao comando
                    If Len(strBufferIN) > 2 Then

                        'Comparando o CRC
                        If MCO_funbool_ComparaCRC(strBufferIN) Then

                            'Testando tipo de retorno, se for diferente de &HC0 entao executou o comando
                            If Asc(Mid(strBufferIN, 2, 1)) <> &HC0 Then
                                ' Any reply type other than &HC0 counts as success and leaves the
                                ' retry loop.
                                Exit For
                            ElseIf Asc(Mid(strBufferIN, 2, 1)) = &HC0 Then

                                ' verificando o tipo de erro


                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferIN, 3, 1)), Microsoft.VisualBasic.MsgBoxStyle.Information)
                                ' The message above appends the numeric value of reply byte 3, so
                                ' a third byte of Chr(5) shows text 104 followed by " 5". An error
                                ' reply ends the function with False and is not retried.
                                Application.UseWaitCursor = False

                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            'Erro de CRC na resposta
                        End If
                    End If

                    ' Execution reaches this check only after a reply of two characters or fewer,
                    ' or one that failed the CRC check. On the final attempt, for example attempt
                    ' 3 when gbytNumRetrans = 2, the function gives up silently and returns False.
                    If bytRetrans > gbytNumRetrans Then

                        Application.UseWaitCursor = False

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                Next bytRetrans

                ' Reached only when an accepted reply breaks the retry loop.
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                FunBln_WTC211_SendSenhaCalibrar = True
                ' OR sets bit 3 (value 8) to record the accepted password and leaves the other
                ' status bits, including the connection bit 0, untouched.
                gintOnLineStatus = gintOnLineStatus Or 8
                liberarCalibração()


                Application.UseWaitCursor = False


            End If
        Next intI

        Exit Function
' Error exit: it undoes only the progress window, the status panel and the wait cursor, and the
' disabled buttons and stopped timer stay as they are.
sai_erro:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function


    ''' <summary>
    ''' Performs one synchronous exchange of pstrBuffer and returns two 16-bit values from the reply
    ''' through the ByRef parameters. pintTimeOut, which defaults to 2000, is passed straight to
    ''' MCO_FunboolEnvRecDado. The ByRef outputs are written only on an accepted reply, so when
    ''' False is returned the caller's variables keep their previous values.
    ''' </summary>
    Public Function FunBln_WTC211_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim bytI As Byte
        Dim bytJ As Boolean = False
        Dim bytTam1 As Integer = 0
        Dim bytTam2 As Integer = 0
        Dim bytRetrans As Integer = 0
        Dim strBufferOut As String = ""
        Dim strBufferIN As String = ""

        FunBln_WTC211_Calibrar = False

        Application.UseWaitCursor = True

        On Error GoTo sai_erro

        frmPrgBar.Show()
        sub_EnableImg(True)

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim i As Long = 0
        i = 0
        sub_RxTxImg(False)

        i = i + 1
        sub_UpdatePrgBar(i, False)
        frmMain.sbStatusBar_Panel3.Value = i

        bytTam1 = 0
        bytTam2 = 0
        ' The size argument of 9 matches the highest reply byte read below, byte 9.
        bytTam1 = 9 'setando o tamanho do BuffeIn
        strBufferIN = ""


        ' The loop runs exactly once, so there is no retransmission; on success, Exit For skips
        ' the failure checks at its end.
        For bytRetrans = 1 To 1

            ' A failed send or receive returns False with no message, unlike
            ' FunBln_WTC211_SendSenhaCalibrar.
            If Not (MCO_FunboolEnvRecDado(bytRetrans, pstrBuffer, strBufferIN, bytTam1, False, pintTimeOut)) Then

                frmPrgBar.Close()
                Application.UseWaitCursor = False

                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIN)
            'Resposta
            'Verificando tamanho do buffer, se for igual a zero, provavelmente ocorreu um time-out e a adaptacao nao respondeu ao comando
            If Len(strBufferIN) > 2 Then

                'Comparando o CRC
                If MCO_funbool_ComparaCRC(strBufferIN) Then

                    'Testando tipo de retorno, se for diferente de &HC0 entao executou o comando
                    If Asc(Mid(strBufferIN, 2, 1)) <> &HC0 Then
                        ' Reply bytes 6-7 and 8-9 are read as big-endian unsigned 16-bit values.
                        ' For example, bytes &H40 and &H10 give 64 * 256 + 16 = 16400, and the
                        ' result always lies between 0 and 65535.
                        pintBufferIn = Asc(Mid(strBufferIN, 6, 1)) * 256 + Asc(Mid(strBufferIN, 7, 1))
                        pintBufferInAD = Asc(Mid(strBufferIN, 8, 1)) * 256 + Asc(Mid(strBufferIN, 9, 1))
                        Exit For


                    ElseIf Asc(Mid(strBufferIN, 2, 1)) = &HC0 Then

                        ' An &HC0 error reply returns False silently here, without showing the
                        ' device's error code.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If

                Else
                    ' A CRC mismatch is reported with message 106 and is not retried.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)

                    Application.UseWaitCursor = False

                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function

                End If 'fim de erro de CRC

            End If 'erro de timeout

            ' With a single pass bytRetrans is always 1 here. This branch therefore runs whenever
            ' the reply had two characters or fewer: message 99 is shown and False is returned.
            If bytRetrans > 0 Then

                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False

                frmPrgBar.Close()

                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function

            End If 'final da quantidade de retransmissões

        Next bytRetrans

        ' Only an accepted reply reaches this point, after both ByRef values have been filled.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WTC211_Calibrar = True
        Application.UseWaitCursor = False
        Exit Function

sai_erro:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Queues command code 22, tagged 1704, followed by two zero bytes. For example,
    ''' gintSenhaCalibWTC211 = 1234 gives password bytes 1234 \ 256 = 4 and 1234 Mod 256 = 210.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim intIndex As Long
        intIndex = 0
        Dim strBuffer As String = ""

        ' Bit 0 of gintOnLineStatus gates queuing; when it is clear the click does nothing and
        ' gives no feedback.
        If (gintOnLineStatus And 1) Then 'verifica se existe conexão
            ' The array grows by one slot through ReDim Preserve. gAsyncCmmdSend must already be
            ' dimensioned, because UBound on an unallocated array raises an exception, and this
            ' handler has no error trap.
            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To intIndex)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(22) & Chr(0) & Chr(0) 'ENVIO DE COMANDO
            gAsyncCmmdSend(intIndex).Buffer = strBuffer
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = 1704
        End If 'existe conexao
    End Sub

    ''' <summary>
    ''' Handles cmdZeroC0 and queues command code 1, tagged 1707, with the same frame layout and
    ''' online check as cmdSalvar_Click.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC0.Click
        Dim intIndex As Long
        intIndex = 0
        Dim strBuffer As String = ""


        If (gintOnLineStatus And 1) Then 'verifica se existe conexão
            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To intIndex)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(1) & Chr(0) & Chr(0) 'ENVIO DE COMANDO
            gAsyncCmmdSend(intIndex).Buffer = strBuffer
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = 1707

        End If 'existe conexão

    End Sub

    ''' <summary>
    ''' Shows an A/D reading for the calibration point chosen by pintIndex. The box turns
    ''' DefColorError outside an inclusive window and DefColorOK inside it. Indexes 1-5 map to the
    ''' zero boxes C0-C4, 6-10 to the PT100 span boxes, 11-15 to the mV zero boxes and 16-20 to the
    ''' mV span boxes. Any other index leaves the boxes unchanged.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim sngBategranauxi As Single = 0
        Dim intValue As Integer = 0
        Dim strTemp1 As String = ""
        Call Sub_GetIDandNomeEqui(intValue, strTemp1)
        Dim intmaior As Integer = 0
        Dim intmeio As Integer = 0
        Dim intmenor As Integer = 0

        Dim blretorno As Boolean = FunGetFirmwareVersion(intmaior, intmeio, intmenor)

        Dim intVersion1, intVersion2 As Integer


        intVersion1 = 0
        intVersion2 = 0

        Select Case pintIndex
            Case 1
                ' The zero window is 15620 to 17268 inclusive: 15619 is flagged, 15620 and 17268
                ' are OK, and 17269 is flagged again. The Text property receives the number
                ' through implicit conversion.
                If (pintValorAD < 15620) Or (pintValorAD > 17268) Then
                    Me.txtZeroC0.BackColor = DefColorError
                Else
                    Me.txtZeroC0.BackColor = DefColorOK
                End If
                Me.txtZeroC0.Text = pintValorAD
            Case 2
                If (pintValorAD < 15620) Or (pintValorAD > 17268) Then
                    Me.txtZeroC1.BackColor = DefColorError
                Else
                    Me.txtZeroC1.BackColor = DefColorOK
                End If
                Me.txtZeroC1.Text = pintValorAD
            Case 3
                If (pintValorAD < 15620) Or (pintValorAD > 17268) Then
                    Me.txtZeroC2.BackColor = DefColorError
                Else
                    Me.txtZeroC2.BackColor = DefColorOK
                End If
                Me.txtZeroC2.Text = pintValorAD
            Case 4
                If (pintValorAD < 15620) Or (pintValorAD > 17268) Then
                    Me.txtZeroC3.BackColor = DefColorError
                Else
                    Me.txtZeroC3.BackColor = DefColorOK
                End If
                Me.txtZeroC3.Text = pintValorAD
            Case 5
                If (pintValorAD < 15620) Or (pintValorAD > 17268) Then
                    Me.txtZeroC4.BackColor = DefColorError
                Else
                    Me.txtZeroC4.BackColor = DefColorOK
                End If
                Me.txtZeroC4.Text = pintValorAD
            Case 6
                ' The PT100 span window is 9543 to 10352 inclusive; for example 10000 is OK and
                ' 10353 is flagged.
                If (pintValorAD < 9543) Or (pintValorAD > 10352) Then
                    Me.txtSpanPT100C0.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C0.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C0.Text = pintValorAD
            Case 7
                If (pintValorAD < 9543) Or (pintValorAD > 10352) Then
                    Me.txtSpanPT100C1.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C1.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C1.Text = pintValorAD
            Case 8
                If (pintValorAD < 9543) Or (pintValorAD > 10352) Then
                    Me.txtSpanPT100C2.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C2.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C2.Text = pintValorAD
            Case 9
                If (pintValorAD < 9543) Or (pintValorAD > 10352) Then
                    Me.txtSpanPT100C3.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C3.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C3.Text = pintValorAD
            Case 10
                If (pintValorAD < 9543) Or (pintValorAD > 10352) Then
                    Me.txtSpanPT100C4.BackColor = DefColorError
                Else
                    Me.txtSpanPT100C4.BackColor = DefColorOK
                End If
                Me.txtSpanPT100C4.Text = pintValorAD
            Case 11
                ' The mV zero window is 45056 to 64512 inclusive. Its readings lie above 32767, in
                ' the upper half of the unsigned 16-bit range.
                If (pintValorAD < 45056) Or (pintValorAD > 64512) Then
                    Me.txtZeroMVC0.BackColor = DefColorError
                Else
                    Me.txtZeroMVC0.BackColor = DefColorOK
                End If
                Me.txtZeroMVC0.Text = pintValorAD
            Case 12
                If (pintValorAD < 45056) Or (pintValorAD > 64512) Then
                    Me.txtZeroMVC1.BackColor = DefColorError
                Else
                    Me.txtZeroMVC1.BackColor = DefColorOK
                End If
                Me.txtZeroMVC1.Text = pintValorAD
            Case 13
                If (pintValorAD < 45056) Or (pintValorAD > 64512) Then
                    Me.txtZeroMVC2.BackColor = DefColorError
                Else
                    Me.txtZeroMVC2.BackColor = DefColorOK
                End If
                Me.txtZeroMVC2.Text = pintValorAD
            Case 14
                If (pintValorAD < 45056) Or (pintValorAD > 64512) Then
                    Me.txtZeroMVC3.BackColor = DefColorError
                Else
                    Me.txtZeroMVC3.BackColor = DefColorOK
                End If
                Me.txtZeroMVC3.Text = pintValorAD
            Case 15
                If (pintValorAD < 45056) Or (pintValorAD > 64512) Then
                    Me.txtZeroMVC4.BackColor = DefColorError
                Else
                    Me.txtZeroMVC4.BackColor = DefColorOK
                End If
                Me.txtZeroMVC4.Text = pintValorAD
            Case 16
                ' The mV span window is 16118 to 16507 inclusive, only 389 counts wide and the
                ' narrowest of the four.
                If (pintValorAD < 16118) Or (pintValorAD > 16507) Then
                    Me.txtSpanMVC0.BackColor = DefColorError
                Else
                    Me.txtSpanMVC0.BackColor = DefColorOK
                End If
                Me.txtSpanMVC0.Text = pintValorAD
            Case 17
                If (pintValorAD < 16118) Or (pintValorAD > 16507) Then
                    Me.txtSpanMVC1.BackColor = DefColorError
                Else
                    Me.txtSpanMVC1.BackColor = DefColorOK
                End If
                Me.txtSpanMVC1.Text = pintValorAD
            Case 18
                If (pintValorAD < 16118) Or (pintValorAD > 16507) Then
                    Me.txtSpanMVC2.BackColor = DefColorError
                Else
                    Me.txtSpanMVC2.BackColor = DefColorOK
                End If
                Me.txtSpanMVC2.Text = pintValorAD
            Case 19
                If (pintValorAD < 16118) Or (pintValorAD > 16507) Then
                    Me.txtSpanMVC3.BackColor = DefColorError
                Else
                    Me.txtSpanMVC3.BackColor = DefColorOK
                End If
                Me.txtSpanMVC3.Text = pintValorAD
            Case 20
                If (pintValorAD < 16118) Or (pintValorAD > 16507) Then
                    Me.txtSpanMVC4.BackColor = DefColorError
                Else
                    Me.txtSpanMVC4.BackColor = DefColorOK
                End If
                Me.txtSpanMVC4.Text = pintValorAD
            Case 66 'para envio de dados de calibração.
                If pintValorAD < 32768 Then
                Else
                    pintValorAD = (&H10000 - pintValorAD) * -1
                End If
        End Select

    End Sub


    ''' <summary>
    ''' Queues command code 11, tagged 1702, with two zero bytes after it. This handler carries no
    ''' Handles clause.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intIndex As Long
        intIndex = 0
        Dim strBuffer As String = ""


        If (gintOnLineStatus And 1) Then 'verifica se existe conexão
            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To intIndex)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(11) & Chr(0) & Chr(0) 'ENVIO DE COMANDO
            gAsyncCmmdSend(intIndex).Buffer = strBuffer
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = 1702

        End If 'existe conexão

    End Sub

    ''' <summary>
    ''' Delegates straight to MDC_SubSendCmd11, without the gintOnLineStatus bit 0 check that the
    ''' other handlers make.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' Queues command code 21, tagged 1705, carrying the nUDSerial value as high byte then low
    ''' byte; for example, a serial of 1000 becomes bytes 3 and 232.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim intIndex As Long
        intIndex = 0
        Dim strBuffer As String = ""

        If (gintOnLineStatus And 1) Then 'verifica se existe conexão


            Dim sngBategranauxi As Single = 0
            Dim strValue As String = ""

            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To intIndex)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(21) & Chr(Convert.ToInt64(nUDSerial.Value) \ 256) & Chr(nUDSerial.Value Mod 256)

            gAsyncCmmdSend(intIndex).Buffer = strBuffer
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = 1705

        End If 'existe conexao
    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' After a Yes answer, clears the text of all twenty calibration boxes on the form. No command
    ''' is queued, and the box colours stay as SubAtualizaValorCalib last set them.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim res As New DialogResult
        res = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If res = Windows.Forms.DialogResult.Yes Then

            Me.txtZeroC0.Text = ""
            Me.txtZeroC1.Text = ""
            Me.txtZeroC2.Text = ""
            Me.txtZeroC3.Text = ""
            Me.txtZeroC4.Text = ""
            Me.txtSpanPT100C0.Text = ""
            Me.txtSpanPT100C1.Text = ""
            Me.txtSpanPT100C2.Text = ""
            Me.txtSpanPT100C3.Text = ""
            Me.txtSpanPT100C4.Text = ""
            Me.txtZeroMVC0.Text = ""
            Me.txtZeroMVC1.Text = ""
            Me.txtZeroMVC2.Text = ""
            Me.txtZeroMVC3.Text = ""
            Me.txtZeroMVC4.Text = ""
            Me.txtSpanMVC0.Text = ""
            Me.txtSpanMVC1.Text = ""
            Me.txtSpanMVC2.Text = ""
            Me.txtSpanMVC3.Text = ""
            Me.txtSpanMVC4.Text = ""

        ElseIf res = Windows.Forms.DialogResult.No Then
            'quando clicar em nao
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues command code 23, tagged 1703, only after a Yes answer. Unlike the other frames it
    ''' carries four zero bytes after the code instead of two. If the answer is Yes but bit 0 is
    ''' clear, nothing happens and no message is shown.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click
        Dim res As New DialogResult
        res = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If res = Windows.Forms.DialogResult.Yes Then

            Dim intIndex As Long
            intIndex = 0
            Dim strBuffer As String = ""
            If (gintOnLineStatus And 1) Then 'verifica se existe conexão
                intIndex = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(0 To intIndex)
                strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(23) & Chr(0) & Chr(0) & Chr(0) & Chr(0) 'ENVIO DE COMANDO

                gAsyncCmmdSend(intIndex).Buffer = strBuffer
                gAsyncCmmdSend(intIndex).TimeOut = 1000
                gAsyncCmmdSend(intIndex).CommandIndex = 1703

            End If 'existe conexao
        ElseIf res = Windows.Forms.DialogResult.No Then
            'quando clicar em nao
        End If
    End Sub

    ''' <summary>
    ''' Queues command code 24, tagged 1706, with two trailing zero bytes, after a Yes answer and
    ''' only while bit 0 of gintOnLineStatus is set.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim res As New DialogResult
        res = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If res = Windows.Forms.DialogResult.Yes Then

            Dim intIndex As Long
            intIndex = 0
            Dim strBuffer As String = ""
            If (gintOnLineStatus And 1) Then 'verifica se existe conexão
                intIndex = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(0 To intIndex)
                strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(24) & Chr(0) & Chr(0) 'ENVIO DE COMANDO

                gAsyncCmmdSend(intIndex).Buffer = strBuffer
                gAsyncCmmdSend(intIndex).TimeOut = 1000
                gAsyncCmmdSend(intIndex).CommandIndex = 1706

            End If 'existe conexao
        ElseIf res = Windows.Forms.DialogResult.No Then
            'quando clicar em nao
        End If
    End Sub
End Class
