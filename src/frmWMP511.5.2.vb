' The form puts captions on its controls from a string table, prepares its initial state, and
' reads the device's registers with Modbus function 3 in blocks of up to 100. Each value is
' decoded as a signed 16-bit number and written to the Valor column of the table named by the
' equipment name plus "_Modbus", with rows matched by offset. Change handlers act only when their
' control has focus and a file is open or saved: they mark the document as changed and call
' Sub_UpdTableWMP511. Reading pauses tmrComm while it runs. Every failure path resets the same
' group of global flags, shows a message and exits.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class frmWMP511
	Inherits System.Windows.Forms.Form

	Public Sub sub_UpdateLanguage_frmWMP511()
        ' Every caption is looked up by adding gintLanguage to a fixed string index, so the same
        ' offset picks the language for all controls.
        Me.Text = GetStrings(300 + gintLanguage)
        ' After relocalizing, only the Read and OK buttons are shown and enabled; Send, Cancel and
        ' the logger button are hidden.
        cmdEnviar.Visible = False
        cmdCancelar.Visible = False
        btnADLogger.Visible = False
        cmdLeitura.Visible = True
        cmdOk.Visible = True
        cmdLeitura.Enabled = True
        cmdOk.Enabled = True

        tabEntradaPV.Text = GetStrings(301 + gintLanguage)
        tabAtuadorSP.Text = GetStrings(302 + gintLanguage)

        tabAlarmes.Text = GetStrings(32 + gintLanguage)
        tabComm.Text = GetStrings(5 + gintLanguage)
        tabMonitoracao.Text = GetStrings(31 + gintLanguage)
        tabCalibracao.Text = GetStrings(236 + gintLanguage)

        gbEnPV.Text = GetStrings(301 + gintLanguage)
        optInputPVFreq.Text = GetStrings(303 + gintLanguage)
        optInputPVAna.Text = GetStrings(304 + gintLanguage)
        lblFiltroFreq.Text = GetStrings(305 + gintLanguage)
        lblFrequenciaPV.Text = GetStrings(303 + gintLanguage)
        lblRotMin.Text = GetStrings(306 + gintLanguage)
        lblRotMax.Text = GetStrings(307 + gintLanguage)
        lblZero_retrans.Text = GetStrings(308 + gintLanguage)
        lblSpan_retrans.Text = GetStrings(309 + gintLanguage)

        cmdEnviar.Text = GetStrings(78 + gintLanguage)
        cmdLeitura.Text = GetStrings(151 + gintLanguage)
        cmdOk.Text = GetStrings(88 + gintLanguage)
        cmdCancelar.Text = GetStrings(87 + gintLanguage)

        gdbSelSP.Text = GetStrings(310 + gintLanguage)
        optRemotoSP.Text = GetStrings(20 + gintLanguage)
        optManualSP.Text = GetStrings(311 + gintLanguage)
        lblRotMinAtuadorFechaSP.Text = GetStrings(312 + gintLanguage)
        lblRotMaxAtuadoAbertoSP.Text = GetStrings(313 + gintLanguage)
        lblTempExcursaoValSP.Text = GetStrings(314 + gintLanguage)
        lblTempReleLig.Text = GetStrings(315 + gintLanguage)
        lblTempReleDeslig.Text = GetStrings(316 + gintLanguage)
        lblZonaMorta.Text = GetStrings(317 + gintLanguage)
        LblRotProt.Text = GetStrings(318 + gintLanguage)
        lblRotFechaAtuador.Text = GetStrings(319 + gintLanguage)

        gdbAlarme1.Text = GetStrings(12 + gintLanguage)
        gbTipoAlarme1.Text = GetStrings(125 + gintLanguage)
        lblAlarme1histerese.Text = GetStrings(320 + gintLanguage)

        gdbAlarme2.Text = GetStrings(13 + gintLanguage)
        gbTipoAlarme2.Text = GetStrings(125 + gintLanguage)
        lblAlarme2histerese.Text = GetStrings(320 + gintLanguage)

        lblAddress.Text = GetStrings(280 + gintLanguage) & ":"
        lblBaudRate.Text = GetStrings(321 + gintLanguage)
        lblParidade.Text = GetStrings(322 + gintLanguage)
        gbAlterarSP.Text = GetStrings(323 + gintLanguage)
        optSPLocal.Text = GetStrings(324 + gintLanguage)
        optSPRemoto.Text = GetStrings(325 + gintLanguage)
        cmdAlterarSp.Text = GetStrings(78 + gintLanguage)
        gbAutManual.Text = GetStrings(326 + gintLanguage)
        optAutomatico.Text = GetStrings(21 + gintLanguage)
        optManual.Text = GetStrings(327 + gintLanguage)
        gbReles.Text = GetStrings(328 + gintLanguage)
        optUp.Text = GetStrings(329 + gintLanguage)
        optDown.Text = GetStrings(330 + gintLanguage)
        optParar.Text = GetStrings(127 + gintLanguage)
        gbUp.Text = GetStrings(329 + gintLanguage)
        gbDown.Text = GetStrings(330 + gintLanguage)
        gbSPLocal.Text = GetStrings(324 + gintLanguage)
        gbSPRemoto.Text = GetStrings(325 + gintLanguage)
        gbAlarme1.Text = GetStrings(12 + gintLanguage)
        gbAlarme2.Text = GetStrings(13 + gintLanguage)
        gbPVFreq.Text = GetStrings(331 + gintLanguage)
        gbPVAna.Text = GetStrings(332 + gintLanguage)
        ' The casts expect device 0 of the widget to be a Meter with at least five border labels;
        ' otherwise the cast or the Item lookup throws.
        With CType(VbWidgetPVSP.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter)
            CType(.BorderLabelList.Item(3), GraphicsServer.GSNet.Widgets.WidgetBorderLabel).Text = GetStrings(333 + gintLanguage)
            CType(.BorderLabelList.Item(4), GraphicsServer.GSNet.Widgets.WidgetBorderLabel).Text = GetStrings(334 + gintLanguage)
        End With
        gbSenha.Text = GetStrings(335 + gintLanguage)
        lblSenha.Text = GetStrings(234 + gintLanguage)
        cmdConfSenha.Text = GetStrings(336 + gintLanguage)
        gbCalibracao.Text = GetStrings(236 + gintLanguage)
        lblZero_do_AD.Text = GetStrings(337 + gintLanguage)
        lblSpan_do_AD.Text = GetStrings(338 + gintLanguage)
        lblZero_do_AD1.Text = GetStrings(339 + gintLanguage)
        lblSpan_do_AD1.Text = GetStrings(340 + gintLanguage)
        lblZero_pwm.Text = GetStrings(341 + gintLanguage)
        lblSpan_pwm.Text = GetStrings(342 + gintLanguage)
        lblSetPoint.Text = GetStrings(343 + gintLanguage)
        lblSetPoint1.Text = GetStrings(343 + gintLanguage)
        lblPV.Text = GetStrings(344 + gintLanguage)
        lblPV1.Text = GetStrings(344 + gintLanguage)

        cmdSendZeroAD.Text = GetStrings(78 + gintLanguage)
        cmdSendSpanAD.Text = GetStrings(78 + gintLanguage)
        cmdSendZeroAD1.Text = GetStrings(78 + gintLanguage)
        cmdSendSpanAD1.Text = GetStrings(78 + gintLanguage)

        gdbSerial.Text = GetStrings(345 + gintLanguage)
        cmdLerSerial.Text = GetStrings(77 + gintLanguage)
        cmdEnviarSerial.Text = GetStrings(78 + gintLanguage)

    End Sub

	Private Sub Sub_InicializaFormWMP511()
		tmrComm.Enabled = False
		' The monitor period is in seconds and the timer wants milliseconds, so 0.5 becomes 500.
		tmrComm.Interval = CInt(gsngMonitorPeriod * 1000)
		' The timer is left disabled here, so cyclic reading starts only when other code enables
		' it.
		frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
		Call AtualizaCampos()
		' Only bit 0 of the online status decides whether reading is allowed; for example, a
		' status of 3 enables the Read button and 2 disables it.
		If (gintOnLineStatus And 1) Then
			cmdLeitura.Enabled = True
		Else
			cmdLeitura.Enabled = False
		End If
		' Calibration and serial groups start hidden and the password flag is cleared. This also
		' limits Sub_MonitoringReadWMP511 to rows flagged Mostrar until the password is accepted
		' again.
		gbCalibracao.Visible = False
		gdbSerial.Visible = False
		gblnSenhaOk = False
		frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
		
	End Sub

	Private Sub optAlarme2_Off_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAlarme2_Off.CheckedChanged
		' The Focused check limits this to user clicks, so captions or values set by code do not
		' mark the file as changed.
		If optAlarme2_Off.Focused = True Then
			If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
				frmMain.Sub_IndicarMudanca((True))
				Sub_UpdTableWMP511()
			End If
		End If
	End Sub

	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Me.Close()
	End Sub

	Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        ' Closing is refused while the Read button shows string 127, which is the caption every
        ' failure path in Sub_MonitoringReadWMP511 sets.
        If cmdLeitura.Text = GetStrings(127 + gintLanguage) Then
            MsgBox(GetStrings(275 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Close()
    End Sub

    Public Sub Sub_MonitoringReadWMP511()
        ' Reads all configured registers from the device in one pass, block by block, with
        ' retries, and stores the decoded values in the database.
        Dim bytCounter As Integer = 0
        Dim iBlock As Integer = 0
        Dim iCounter As Integer = 0
        Dim endInt As Integer = 0
        Dim lngReadCounter As Integer = 0
        Dim iTotalCounter As Integer = 0
        Dim lngOffset As Integer = 0
        Dim bytLowByte As Integer = 0
        Dim bytHiByte As Integer = 0
        Dim bytNumReadBytes As Integer = 0
        Dim bytRespCount As Integer = 0
        Dim iValue As Integer = 0
        Dim strMessage As String = CStr(0)
        Dim strCRC_Res As String = CStr(0)
        Dim strMsg As String = CStr(0)
        Dim strLine As String = CStr(0)
        Dim rs As DAO.Recordset
        Dim t0 As Integer = 0
        Dim tname As String = ""
        On Error GoTo err_handler
        ' Sub_GetIDandNomeEqui fills the equipment type and the table prefix; the select query is
        ' built only when the type is 4.
        Sub_GetIDandNomeEqui(t0, tname)
		If t0 = 4 Then
			If gblnSenhaOk = False Then
				' Without the password, only rows with Mostrar = -1 (DAO True) are counted; after
				' the password is accepted, every row is counted.
				strMsg = "SELECT * FROM " & tname & "_Modbus Where Mostrar = -1; "
			Else
				strMsg = "SELECT * FROM " & tname & "_Modbus ; "
			End If
		End If

		rs = gdbTrab.OpenRecordset(strMsg, DAO.RecordsetTypeEnum.dbOpenDynaset)
		If rs.EOF = False Then
			' DAO fills RecordCount only up to the rows already visited, so MoveLast is needed to
			' get the full count.
			rs.MoveLast(0)
			iCounter = rs.RecordCount
			rs.MoveFirst()
		End If
		' This recordset only gives the row count, which sets how many registers are requested.
		rs.Close()
		rs = Nothing
		strLine = vbNullString
        'Acha numero de blocos de 100 valores(READ FOR 100 VAL)

        lngReadCounter = (iCounter \ 100) + 1
        ' The count is split into blocks of 100. For example, 250 rows give 3 blocks with 50 in
        ' the last; 200 rows give 3 with remainder 0, cut to 2 below; 0 rows give 1 block with
        ' remainder 0.
        iTotalCounter = iCounter Mod 100
		' An exact multiple of 100 would otherwise leave an extra empty block; a single block is
		' kept even when the count is 0.
		If iTotalCounter = 0 And lngReadCounter <> 1 Then
			lngReadCounter = lngReadCounter - 1
		End If
		Dim fblnRestartTimer As Boolean = False

		' The timer is stopped so that a tick cannot start another read while DoEvents runs inside
		' the loop. It is restarted at the end only if it was running.
		If tmrComm.Enabled = True Then
			fblnRestartTimer = True
			tmrComm.Stop()
		End If
		For iBlock = 1 To lngReadCounter
			If iBlock <= (lngReadCounter - 1) Then
				' The start register is (block - 1) * 100, split into high and low bytes; block 4
				' starts at 300, so the bytes are 1 and 44. lngOffset holds the high byte here and
				' bytHiByte the high byte of the count.
				lngOffset = ((iBlock - 1) * 100) \ 256
				bytLowByte = ((iBlock - 1) * 100) Mod 256
				bytHiByte = 0
				bytNumReadBytes = 100
				' Frame layout: device ID, function 3, start high, start low, count high, count
				' low.
				strLine = (Chr(gbytID) & Chr(&H3) & Chr((lngOffset)) & Chr(bytLowByte) & Chr(bytHiByte) & Chr(bytNumReadBytes))
			Else
				' Both branches compute the same start address; only the register count of the
				' last block differs from earlier blocks.
				If lngReadCounter = 1 And iTotalCounter <> 0 Then
					lngOffset = ((iBlock - 1) * 100) \ 256
					bytLowByte = ((iBlock - 1) * 100) Mod 256
				Else
					lngOffset = ((iBlock - 1) * 100) \ 256
					bytLowByte = ((iBlock - 1) * 100) Mod 256
				End If
                bytHiByte = 0
                ' The last block asks for the remainder, or 100 when the count is an exact
                ' multiple; with no rows it asks for 0 registers.
                If iTotalCounter = 0 And iCounter > 0 Then
                    bytNumReadBytes = 100
                Else
                    bytNumReadBytes = iTotalCounter
                End If
                strLine = (Chr(gbytID) & Chr(&H3) & Chr((lngOffset)) & Chr(bytLowByte) & Chr(bytHiByte) & Chr(bytNumReadBytes))
            End If
            Dim iLenResponse As Short = (0)
            Dim sngTemp As Integer = 0
            ' The expected reply is 2 bytes per register plus 5 bytes (address, function, byte
            ' count and two CRC bytes), so 100 registers give 205 bytes.
            iLenResponse = ((bytHiByte * 256 + bytNumReadBytes) * 2 + 5)
            strMessage = ""
            ' Up to gbytNumRetrans + 1 attempts are made. A failed send or a bad reply ends the
            ' read at once; only a reply of 2 bytes or less leads to another try.
            For bytCounter = 1 To (gbytNumRetrans + 1)
                'Comunicação com o Dispositivo
                System.Windows.Forms.Application.DoEvents()
                ' A failed exchange stops cyclic reading, hands polling back to the main form's
                ' online timer and shows the failure message.
                If Not MCO_FunboolEnvRecDado(bytCounter, strLine, strMessage, iLenResponse, False, 0) Then
                    tmrComm.Enabled = False
                    frmMain.tmrOnLineComm.Enabled = True
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    gblnReadWMP511 = False
                    gblnStopCyclicRead = True
                    gblnIsCyclic = False
                    cmdLeitura.Text = GetStrings(127 + gintLanguage)
                    fblnStop = False
                    gblnIsCommPolling.IsCommPoll = False
                    Application.UseWaitCursor = False
                    Exit Sub
                Else
                    frmMain.sbarLbl_Rx.Image = My.Resources.CommLightOn1
                    frmMain.sbarLbl_Tx.Image = My.Resources.CommLightOff1
                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    ' The reply is passed through this routine before the length and CRC checks.
                    MCO_Sub_GeraCRC_TCP_Com(strMessage)
                    If Len(strMessage) > 2 Then
                        If MCO_funbool_ComparaCRC(strMessage) Then
                            ' Function code 0x83 is function 3 with the exception bit set; byte 3
                            ' is the exception code shown in the message.
                            If Asc(Mid(strMessage, 2, 1)) = &H83 Then
                                'Tinha gravado a solicitação do mestre, então podia existir um erro no modbus, o
                                'slave podia não reconhecer esta função, o indicador não poderia parar por
                                'este motivo, será retirada a leitura deste loop e será para todos os outros
                                'motivos
                                tmrComm.Enabled = False
                                frmMain.tmrOnLineComm.Enabled = True
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strMessage, 3, 1)), MsgBoxStyle.Information)
                                gblnReadWMP511 = False
                                gblnStopCyclicRead = True
                                cmdLeitura.Text = GetStrings(127 + gintLanguage)
                                fblnStop = False
                                gblnIsCyclic = False
                                gblnIsCommPolling.IsCommPoll = False
                                Application.UseWaitCursor = False
                                Exit Sub
                            Else
                                ' endInt is the first register of this block. The byte count from
                                ' byte 3 trims strMessage down to the data bytes only.
                                endInt = ((iBlock - 1) * 100)
                                bytRespCount = Asc(Mid(strMessage, 3, 1))
                                strMessage = Mid(strMessage, 4, bytRespCount)
                                ' This is the last register covered by the reply; a full block 2
                                ' gives 100 + 200 / 2 - 1 = 199.
                                Dim Cont As Integer = ((((endInt + (bytRespCount) / 2) - 1)))
                                strMsg = "SELECT * FROM " & tname & "_Modbus WHERE Offset >= " & CStr(endInt) & " AND Offset <= " & CStr(Cont) & " ORDER BY Offset ASC ;"
                                rs = gdbTrab.OpenRecordset(strMsg, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                ' Rows are sorted by Offset, so each row takes the next pair of
                                ' data bytes, in order.
                                If Not rs.EOF Then
                                    Dim Cont2 As Integer = 1
                                    Do While Not rs.EOF
                                        rs.Edit()
                                        If Len(strMessage) >= 2 Then
                                            ' Registers are big-endian. For bytes FF FE the value
                                            ' is 65534; bit 15 is set, so it is stored as -(65536
                                            ' - 65534) = -2.
                                            iValue = ((Asc(Mid(strMessage, Cont2, 1)) * (256)) + Asc(Mid(strMessage, Cont2 + 1, 1)))
                                            If &H8000 And (iValue) Then
                                                sngTemp = -1 * ((&H10000 - (iValue)))
                                            Else
                                                sngTemp = iValue
                                            End If
                                        End If
                                        ' If the reply holds fewer than 2 data bytes, the value
                                        ' from the previous row is written again.
                                        rs.Fields("Valor").Value = sngTemp
                                        Cont2 = Cont2 + 2

                                        lngOffset = rs.Fields("offset").Value
                                        rs.Update(1, False)
                                        rs.MoveNext()
                                    Loop
                                End If
                                rs.Close()
                                rs = Nothing
                                ' One good reply ends the retry loop for this block.
                                Exit For
                            End If
                        Else 'Erro de CRC
                            ' CRC mismatch: the read is abandoned with the same flag reset as the
                            ' other failures.
                            tmrComm.Enabled = False
                            gblnReadWMP511 = False
                            cmdLeitura.Text = GetStrings(127 + gintLanguage)
                            fblnStop = False
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            frmMain.tmrOnLineComm.Enabled = True
                            gblnIsCommPolling.IsCommPoll = False
                            Application.UseWaitCursor = False
                            gblnStopCyclicRead = True
                            gblnIsCyclic = False
                            Exit Sub
                        End If
                    End If
                    ' This is reached only when a short reply arrived on the last allowed attempt.
                    If bytCounter > gbytNumRetrans Then
                        tmrComm.Enabled = False
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        gblnStopCyclicRead = True
                        cmdLeitura.Text = GetStrings(127 + gintLanguage)
                        fblnStop = False
                        gblnIsCyclic = False
                        gblnReadWMP511 = False
                        frmMain.tmrOnLineComm.Enabled = True
                        gblnIsCommPolling.IsCommPoll = False
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If
                End If 'Fim-Não fez a leitura de todos os parâmetros do WMP511
            Next
        Next
        ' fblnStop set elsewhere keeps the timer stopped even if it was running when the read
        ' began.
        If fblnStop = False Then
            If fblnRestartTimer Then
                tmrComm.Start()
            End If
        End If
        Application.UseWaitCursor = False
        Exit Sub
' Any runtime error, including database errors, ends here: the open recordset is closed and
' reading is stopped as on a timeout.
err_handler:
        If Not rs Is Nothing Then rs.Close()
        tmrComm.Enabled = False
        MsgBox(GetStrings(99 + gintLanguage))
        gblnStopCyclicRead = True
        cmdLeitura.Text = GetStrings(127 + gintLanguage)
        fblnStop = False
        gblnIsCyclic = False
        gblnReadWMP511 = False
        frmMain.tmrOnLineComm.Enabled = True
        gblnIsCommPolling.IsCommPoll = False
        Application.UseWaitCursor = False
        Exit Sub
    End Sub

  
    Private Sub lblRotMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblRotMin.Click

    End Sub

    Private Sub lblRotMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblRotMax.Click

    End Sub

    Private Sub txtHistereseAlarme2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHistereseAlarme2.KeyPress
        ' Only backspace (8) and the digits 0 to 9 (48 to 57) are accepted; any other key is
        ' replaced with a null character and beeps, so it never reaches the text box.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If (KeyAscii <> 8) Then
            If KeyAscii > 47 And KeyAscii < 58 Then 'ver, son valores numericos
                Exit Sub
            Else
                eventArgs.KeyChar = ChrW(0)
                Beep()
            End If
        End If
    End Sub


    Private Sub txtHistereseAlarme2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHistereseAlarme2.TextChanged
        ' As with the alarm option, only typing into the focused box marks the file as changed and
        ' updates the table.
        If txtHistereseAlarme2.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca((True))
                Sub_UpdTableWMP511()
            End If
        End If
    End Sub

End Class
