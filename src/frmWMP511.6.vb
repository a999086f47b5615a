' Handles a WMP511 device form. The click handlers add command frames to the shared gAsyncCmmdSend
' array, and each frame carries a CommandIndex. Two functions send frames directly, retry them and
' check the CRC of each reply. cmdConfSenha_Click queues the password write as index 7;
' FunBln_SendSenha_WMP511 later finds that entry, sends it, and on success sets gblnSenhaOk and
' shows the calibration, serial and logger controls. FunBln_WMP_Calibrar writes a fixed value to a
' configured register; on success it passes the form's AD and PWM readings to
' passDataADLoggerWMP511 when a logger database path is set. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text
Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a fixed two-byte value to register pintRegister and returns True only when the device
    ''' answers with a reply whose CRC checks and whose function byte is not 134; every other
    ''' outcome returns False. The register must have a row in WMP511_Config, or the function
    ''' returns without sending anything. Each exit closes the progress form, hides the status panel
    ''' and clears the wait cursor.
    ''' </summary>
    Public Function FunBln_WMP_Calibrar(ByVal pintRegister As Integer) As Boolean

        Dim X As Integer
        Dim strResposta As String = CStr(0)
        Dim strSQL As String = CStr(0)
        Dim strComando As String = CStr(0)
        Dim rsConfig As DAO.Recordset
        Dim last As Long

        On Error GoTo ErroSaida

        System.Windows.Forms.Application.UseWaitCursor = True

        frmPrgBar.Show()
        Sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        ' The progress range is 0 to 1 because only one frame is sent, so the single step taken
        ' before the send fills it.
        Sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        last = 0
        ' The recordset is opened only to test whether a row exists for this offset. It is closed
        ' before any communication starts, so it is not held open during the retries.
        strSQL = "SELECT * FROM WMP511_Config Where Offset = " & CStr(pintRegister) & "; "
        rsConfig = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim blnTemConfig As Boolean = (rsConfig.EOF = False)
        rsConfig.Close()
        If blnTemConfig Then

            Sub_RxTxImg(False)
            last += 1
            Sub_UpdatePrgBar(last, False)
            frmMain.sbStatusBar_Panel3.Value = last

            strComando = Nothing
            ' The frame is the ID, function 6, the register high byte, the register low byte, then
            ' the fixed bytes 5 and 220. For register 300 the address bytes are Chr(1) and
            ' Chr(44), because 300 \ 256 = 1 and 300 Mod 256 = 44.
            strComando = Chr(gbytID) & Chr(6) & Chr(pintRegister \ 256) & _
                Chr(pintRegister Mod 256) & Chr(5) & Chr(220)

            Dim Error1 As Short
            Dim TimerVal As Integer

            Error1 = 0
            TimerVal = 0
            Error1 = 8

            strResposta = ""

            ' Makes gbytNumRetrans + 1 attempts; with gbytNumRetrans = 2, X runs 1, 2, 3. Only a
            ' reply of two characters or fewer moves on to the next attempt. A good reply leaves
            ' through Exit For, and a send failure, a 134 reply or a bad CRC ends the function.
            For X = 1 To gbytNumRetrans + 1
                ' A False from the send routine ends the function at once, so the retry count
                ' applies only to short replies.
                If MCO_FunboolEnvRecDado(CByte(X), strComando, strResposta, Error1, False, 0) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    'SAIDA FORÇADA
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function
                End If
                ' DoEvents lets the UI repaint between attempts, but only when gbytTipoConexao is
                ' below 2.
                If gbytTipoConexao < 2 Then System.Windows.Forms.Application.DoEvents()
                Call MCO_Sub_GeraCRC_TCP_Com(strResposta)
                'VERIFICA O CRC
                If Len(strResposta) > 2 Then
                    If MCO_funbool_ComparaCRC(strResposta) Then
                        ' Byte 2 of the reply is compared with 134, which is 6 + 128. Such a reply
                        ' is reported as a rejection and byte 3 is shown in the message; any other
                        ' value counts as success.
                        If Asc(Mid(strResposta, 2, 1)) <> 134 Then Exit For
                        If Asc(Mid(strResposta, 2, 1)) = 134 Then

                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strResposta, 3, 1)) & "", MsgBoxStyle.Information)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function

                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                ' Reached only after a short reply. On the last attempt it reports failure;
                ' otherwise the loop would end normally and fall into the success path below.
                If X > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next

        Else
            System.Windows.Forms.Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If

        ' Reached only through Exit For after a good reply. The result is set True before the
        ' logger step, so an error inside passDataADLoggerWMP511 still returns True through the
        ' handler below.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WMP_Calibrar = True
        gbReles.Enabled = True

        If strADLogDBPath <> "" Then
            passDataADLoggerWMP511()
        End If

        System.Windows.Forms.Application.UseWaitCursor = False

        Exit Function

' Every runtime error lands here, including one raised inside passDataADLoggerWMP511. The return
' value keeps whatever was assigned before the error.
ErroSaida:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Logs the six calibration readings on the form through frmADLogger after the operator
    ''' confirms the result. Nothing happens unless all six text boxes are non-empty, and Cancel
    ''' leaves without logging.
    ''' </summary>
    Public Sub passDataADLoggerWMP511()

        Dim intZeroAD, intSpanAD, intZeroAD1, intSpanAD1, intZeroPwm, intSpanPwm As Integer
        Dim objectConnectionResponse As System.Windows.Forms.DialogResult
        Dim connectionValid As Integer

        If txtZero_do_AD.Text <> "" And txtSpan_do_AD.Text <> "" And txtZero_do_AD1.Text <> "" And _
        txtSpan_do_AD1.Text <> "" And txtZero_pwm.Text <> "" And txtSpan_pwm.Text <> "" Then

            objectConnectionResponse = New System.Windows.Forms.DialogResult()

            ' Yes logs connectionValid = 1 and No logs 0. With YesNoCancel buttons, closing the
            ' dialog also returns Cancel, so the three branches cover every possible result.
            objectConnectionResponse = MessageBox.Show("A calibração foi concluída com sucesso?" + vbCrLf + vbCrLf + "Sim, os valores de AD estão corretos e o equipamento foi calibrado." + vbCrLf + "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." + vbCrLf + _
           "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," + vbCrLf + "não registrar valores ainda.", "Atenção", System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question)

            If objectConnectionResponse = System.Windows.Forms.DialogResult.Yes Then
                connectionValid = 1
            ElseIf objectConnectionResponse = System.Windows.Forms.DialogResult.No Then
                connectionValid = 0
            ElseIf objectConnectionResponse = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim currentColor As String

            ' The colour tag is VERDE only when all six boxes have the DefColorOK background. One
            ' box of any other colour makes it VERMELHO.
            If txtZero_do_AD.BackColor = Mod_General.DefColorOK And txtSpan_do_AD.BackColor = Mod_General.DefColorOK And txtZero_do_AD1.BackColor = Mod_General.DefColorOK And _
            txtSpan_do_AD1.BackColor = Mod_General.DefColorOK And txtZero_pwm.BackColor = Mod_General.DefColorOK And txtSpan_pwm.BackColor = Mod_General.DefColorOK Then
                currentColor = "VERDE"
            Else
                currentColor = "VERMELHO"
            End If

            ' The only check so far is that the text is non-empty. CInt raises an error for
            ' non-numeric text and rounds fractional text, with ties going to the even integer.
            intZeroAD = CInt(txtZero_do_AD.Text)
            intSpanAD = CInt(txtSpan_do_AD.Text)
            intZeroAD1 = CInt(txtZero_do_AD1.Text)
            intSpanAD1 = CInt(txtSpan_do_AD1.Text)
            intZeroPwm = CInt(txtZero_pwm.Text)
            intSpanPwm = CInt(txtSpan_pwm.Text)

            Dim i, li, ls As Integer
            i = 0
            li = 0
            ls = 0
            Dim strFirmware As String = ""
            ' The version string is built only when FunGetFirmwareVersion returns False, by
            ' joining i, li and ls with dots; for example 2, 1 and 7 give "2.1.7". A True result
            ' logs an empty string.
            If FunGetFirmwareVersion(i, li, ls) = False Then
                strFirmware = i & "." & li & "." & ls
            Else
                strFirmware = ""
            End If
            Dim strGarravel As String
            ' The program's own four-part assembly version is logged next to the device firmware
            ' version.
            strGarravel = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision


            ' nUDSerial.Value supplies the serial number. The prompt's Cancel text asks the
            ' operator to stop if that serial is wrong.
            frmADLogger.WMP511_ADLog(nUDSerial.Value, connectionValid, currentColor, intZeroAD, intSpanAD, intZeroAD1, intSpanAD1, intZeroPwm, intSpanPwm, strFirmware, strGarravel)
        End If

    End Sub

    ''' <summary>
    ''' Sends the password frame that cmdConfSenha_Click queued with CommandIndex 7. On a good reply
    ''' it sets gblnSenhaOk and shows the calibration, serial, info and logger controls. If no
    ''' queued entry has index 7, the function returns False and those controls stay hidden.
    ''' </summary>
    Public Function FunBln_SendSenha_WMP511() As Boolean

        Dim intCmd As Integer
        Dim strResposta As String = CStr(0)
        Dim strBuffer As String = CStr(0)
        Dim intTentativa As Integer

        On Error GoTo ErroSai

        ' The flag is cleared and the protected group boxes are hidden first, so any failure below
        ' leaves the password state locked.
        gblnSenhaOk = False

        gbCalibracao.Visible = False
        gdbSerial.Visible = False

        System.Windows.Forms.Application.UseWaitCursor = True

        'STOP POOLING
        frmMain.tmrOnLineComm.Enabled = False

        ' Each queued entry with index 7 is sent in turn. A failure on one entry ends the whole
        ' function, so later entries are not tried, and this function does not remove entries from
        ' gAsyncCmmdSend.
        For intCmd = 0 To gAsyncCmmdSend.Length - 1
            If gAsyncCmmdSend(intCmd).CommandIndex = 7 Then
                frmPrgBar.Show()
                Sub_EnableImg(True)
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With
                frmMain.sbStatusBar_Panel3.Visible = True
                Dim last As Long = 0
                strBuffer = gAsyncCmmdSend(intCmd).Buffer
                Call Sub_SettingPartProg(1, 1)

                last = 0
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                Sub_RxTxImg(False)
                last += 1
                Sub_UpdatePrgBar(last, False)
                frmMain.sbStatusBar_Panel3.Value = last

                System.Windows.Forms.Application.DoEvents()
                'SELECT CASE se codigo = 7 LE SENHA DO WMP511 (NAO PRECISA SER MODIFICADA PARA NOVAS CONEXOES ETHERNET)

                Dim Error1 As Short
                Dim TimerVal As Integer

                Error1 = 0
                TimerVal = 0

                Error1 = 8

                strResposta = ""
                For intTentativa = 1 To gbytNumRetrans + 1
                    ' The first argument is intCmd, the entry's position in the queue, and the
                    ' last is 20. FunBln_WMP_Calibrar passes the attempt number and 0 in those
                    ' places.
                    If MCO_FunboolEnvRecDado(intCmd, strBuffer, strResposta, Error1, False, 20) = False Then
                        frmMain.tmrOnLineComm.Enabled = True
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gbCalibracao.Visible = False
                        gdbSerial.Visible = False
                        Exit Function
                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strResposta)
                    'VERIFICA O CRC
                    If Len(strResposta) > 2 Then
                        If MCO_funbool_ComparaCRC(strResposta) Then
                            ' This is the same reply test as in FunBln_WMP_Calibrar. Here a 134
                            ' reply exits without a message, so a refused password shows only as
                            ' the controls staying hidden.
                            If Asc(Mid(strResposta, 2, 1)) <> 134 Then Exit For
                            If Asc(Mid(strResposta, 2, 1)) = 134 Then
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                gbCalibracao.Visible = False
                                gdbSerial.Visible = False
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            gbCalibracao.Visible = False
                            gdbSerial.Visible = False
                            Exit Function
                        End If
                    End If

                    ' Only a short reply reaches this test on the last attempt. It reports failure
                    ' instead of falling through to the unlock code.
                    If intTentativa > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gbCalibracao.Visible = False
                        gdbSerial.Visible = False
                        Exit Function
                    End If
                Next

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                ' The unlock happens once per matching entry, and the loop then keeps scanning the
                ' rest of the queue.
                FunBln_SendSenha_WMP511 = True
                gblnSenhaOk = True

                gbCalibracao.Visible = True
                gdbSerial.Visible = True
                infoButton.Visible = True
                btnADLogger.Visible = True

            End If
        Next
        System.Windows.Forms.Application.UseWaitCursor = False

        Exit Function

' Unlike the other exits, the error path also clears gblnIsCommPolling.IsCommPoll.
ErroSai:

        MsgBox(GetStrings(99 + gintLanguage))
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False
        System.Windows.Forms.Application.UseWaitCursor = False
        gbCalibracao.Visible = False
        gdbSerial.Visible = False
        Exit Function

    End Function

    ''' <summary>
    ''' Queues a function-3 frame with CommandIndex 5 and timeout 1000 when bit 0 of
    ''' gintOnLineStatus is set. It refuses while gblnIsCommPolling.IsCommPoll is set and does
    ''' nothing when offline.
    ''' </summary>
    Private Sub cmdEnviar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEnviar.Click
        Dim lngNovo As Long
        Dim strCmd As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        'SE ESTÁ ON LINE
        If (gintOnLineStatus And 1) Then
            ' Grows the shared queue by one and fills the new last slot. UBound needs the array to
            ' be dimensioned already.
            lngNovo = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNovo)
            strCmd = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            'CONFIGURA OS COMANDOS
            gAsyncCmmdSend(lngNovo).Buffer = strCmd
            gAsyncCmmdSend(lngNovo).TimeOut = 1000
            gAsyncCmmdSend(lngNovo).CommandIndex = 5
        End If
    End Sub

    ''' <summary>
    ''' Uses the same fixed function-6 bytes as the other handlers; only CommandIndex 10 sets it
    ''' apart. Unlike cmdEnviar_Click, it has no polling check.
    ''' </summary>
    Private Sub cmdAlterarSp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAlterarSp.Click
        Dim lngNovo As Long
        Dim strCmd As String

        If (gintOnLineStatus And 1) Then
            lngNovo = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNovo)
            strCmd = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            'CONFIGURA OS COMANDOS
            gAsyncCmmdSend(lngNovo).Buffer = strCmd
            gAsyncCmmdSend(lngNovo).TimeOut = 1000
            ' Sub_UpdTableWMP511 runs as soon as the entry is queued, before any frame is sent.
            gAsyncCmmdSend(lngNovo).CommandIndex = 10
            'This procedure update the table after Sucess to send setup for Device
            Sub_UpdTableWMP511()
        End If
    End Sub

    Private Sub txtAterarParaSPLocal_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAterarParaSPLocal.TextChanged

    End Sub

    Private Sub cmdLeitura_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmdLeitura.DragDrop

    End Sub

    ''' <summary>
    ''' Keeps the set-point radio pairs in step. Manual selects optSPLocal and allows editing;
    ''' anything else selects optSPRemoto and locks editing. The change mark and table update run
    ''' only while optManualSP has focus, so changes made from code are skipped, and only when a
    ''' file is open or saved.
    ''' </summary>
    Private Sub optManualSP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optManualSP.CheckedChanged
        If optManualSP.Checked Then
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
            optSPLocal.Checked = True
        Else
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False
            optSPRemoto.Checked = True
        End If
        If optManualSP.Focused = True Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same focus and file-status guard as optManualSP_CheckedChanged.
    ''' </summary>
    Private Sub optRemotoSP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optRemotoSP.CheckedChanged
        If optRemotoSP.Focused = True Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    Private Sub VbWidgetUp_Load(ByVal sender As Object, ByVal e As EventArgs) Handles VbWidgetUp.Load

    End Sub

    ''' <summary>
    ''' Writes the password to the register whose Offset is stored for Mnemonico 'Senha', or to 28
    ''' when no such row exists. The frame is queued as CommandIndex 7 for FunBln_SendSenha_WMP511
    ''' to send.
    ''' </summary>
    Private Sub cmdConfSenha_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConfSenha.Click
        Dim lngNovo As Long
        Dim strCmd As String

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        'SE ESTÁ ON LINE
        If (gintOnLineStatus And 1) Then
            Dim rsSenha As DAO.Recordset
            Dim strSQL As String = ""
            Dim intOffset As Integer = 0
            strSQL = "SELECT * FROM WMP511_Config Where Mnemonico = 'Senha'; "
            rsSenha = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsSenha.EOF = False Then
                intOffset = rsSenha.Fields("Offset").Value
            Else
                intOffset = 28
            End If
            rsSenha.Close()

            Dim Senhainteiro As Integer = 0
            Dim Senhachar As String = CStr(0)

            ' Text that is not a number from 0 to 65535 leaves Senhachar as "0", so the frame
            ' then carries one character instead of two.
            If IsNumeric(txtSenha.Text) AndAlso CDbl(txtSenha.Text) >= 0 AndAlso CDbl(txtSenha.Text) <= 65535 Then
                Senhainteiro = CInt(txtSenha.Text)
                ' For example, 1234 gives Chr(4) & Chr(210), because 1234 \ 256 = 4 and 1234 Mod
                ' 256 = 210. CDbl accepts fractional text, which CInt then rounds.
                Senhachar = Chr(Senhainteiro \ 256) & Chr(Senhainteiro Mod 256)

            End If

            lngNovo = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNovo)
            ' With the default offset 28, the address bytes are Chr(0) and Chr(28).
            strCmd = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & _
            Chr(intOffset Mod 256) & Senhachar
            'CONFIGURA OS COMANDOS
            gAsyncCmmdSend(lngNovo).Buffer = strCmd
            gAsyncCmmdSend(lngNovo).TimeOut = 1000
            gAsyncCmmdSend(lngNovo).CommandIndex = 7

        End If
    End Sub

    Private Sub cmdUp_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub cmdChangeAutManual_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub optAutomatico_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optAutomatico.CheckedChanged
    End Sub

    Private Sub optUp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDown.CheckedChanged, optUp.CheckedChanged, optParar.CheckedChanged
    End Sub

    Private Sub optParar_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optParar.CheckedChanged
    End Sub

    Private Sub optDown_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDown.CheckedChanged
    End Sub

    Private Sub optDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optDown.Click, optUp.Click, optParar.Click
        ' While gblnComesFromUpdWMP is True, clicks on Up, Down and Stop queue nothing.
        If gblnComesFromUpdWMP = False Then
            Dim lngNovo As Long
            Dim strCmd As String
            ' A click is dropped when bits 16 and 32 of FunIntGetValue(3) already match the
            ' clicked option. For example, with value 16, clicking optUp does nothing but optDown
            ' queues a frame; with neither bit set, optParar does nothing.
            If (FunIntGetValue(3) And 16) = 16 And sender.Equals(optUp) Then
                Exit Sub
            End If
            If (FunIntGetValue(3) And 32) = 32 And sender.Equals(optDown) Then
                Exit Sub
            End If
            If (FunIntGetValue(3) And 16) = 0 And (FunIntGetValue(3) And 32) = 0 And sender.Equals(optParar) Then
                Exit Sub
            End If
            'SE ESTÁ ON LINE
            If (gintOnLineStatus And 1) Then
                lngNovo = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(0 To lngNovo)
                strCmd = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
                'CONFIGURA OS COMANDOS
                gAsyncCmmdSend(lngNovo).Buffer = strCmd
                gAsyncCmmdSend(lngNovo).TimeOut = 1000
                gAsyncCmmdSend(lngNovo).CommandIndex = 9
                ' While gblnReadWMP511 is set, the form's tmrComm is stopped and
                ' frmMain.tmrOnLineComm is started.
                If gblnReadWMP511 = True Then
                    tmrComm.Enabled = False
                    frmMain.tmrOnLineComm.Enabled = True
                End If
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues CommandIndex 8 for both the Manual and the Automatic click, with the same frame and
    ''' no check of the current state.
    ''' </summary>
    Private Sub optAutomatico_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optManual.Click, optAutomatico.Click
        Dim lngNovo As Long
        Dim strCmd As String

        'SE ESTÁ ON LINE
        If (gintOnLineStatus And 1) Then
            lngNovo = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNovo)
            strCmd = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            'CONFIGURA OS COMANDOS
            gAsyncCmmdSend(lngNovo).Buffer = strCmd
            gAsyncCmmdSend(lngNovo).TimeOut = 1000
            gAsyncCmmdSend(lngNovo).CommandIndex = 8
            If gblnReadWMP511 = True Then
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Sub_UpdTableWMP511()
        End If
    End Sub

    Private Sub optManual_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optManual.CheckedChanged
    End Sub

    Private Sub cmdCalibrar_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Queues CommandIndex 12. The frame bytes are fixed as in the other function-6 handlers, so
    ''' only the index differs from their entries.
    ''' </summary>
    Private Sub cmdSendZeroAD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSendZeroAD.Click
        Dim lngNovo As Long
        Dim strCmd As String

        'SE ESTÁ ON LINE
        If (gintOnLineStatus And 1) Then
            lngNovo = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNovo)
            strCmd = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            'CONFIGURA OS COMANDOS
            gAsyncCmmdSend(lngNovo).Buffer = strCmd
            gAsyncCmmdSend(lngNovo).TimeOut = 1000
            gAsyncCmmdSend(lngNovo).CommandIndex = 12
            If gblnReadWMP511 = True Then
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If
            Sub_UpdTableWMP511()
        End If
    End Sub

End Class
