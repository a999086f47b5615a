' Option Compare Text makes every string "=" in this file ignore case, including the read-button
' caption check in cmdCancelar_Click. This part of frmWMP511 localizes the form's captions,
' prepares the form on opening, reads register blocks from the device into the equipment's
' "_Modbus" table, and marks the document as changed when alarm-2 settings are edited. The
' monitoring read and its callers share global flags (gblnReadWMP511, gblnStopCyclicRead,
' gblnIsCyclic, gblnIsCommPolling, fblnStop) and the tmrComm timer; every failure path clears
' these the same way and sets the read button to string 127. Sub_InicializaFormWMP511 clears
' gblnSenhaOk, which limits later reads to rows flagged Mostrar = -1.
Option Compare Text

Imports DAO
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.Common
Imports GraphicsServer.GSNet.Widgets

Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each caption comes from GetStrings(base + gintLanguage), so gintLanguage is an offset added
    ''' to every base index, and controls that show the same text share a base (78 for all send
    ''' buttons, 125 for both alarm-type boxes). It also leaves only the read and OK buttons visible
    ''' and enabled, hiding send, cancel and the AD logger button.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWMP511()
        Me.Text = GetStrings(300 + gintLanguage)
        cmdEnviar.Visible = False
        cmdCancelar.Visible = False
        btnADLogger.Visible = False
        cmdLeitura.Visible = True
        cmdOk.Visible = True

        cmdLeitura.Enabled = True
        cmdOk.Enabled = True
        'Abas do frmWMP511
        tabEntradaPV.Text = GetStrings(301 + gintLanguage)
        tabAtuadorSP.Text = GetStrings(302 + gintLanguage)
        tabAlarmes.Text = GetStrings(32 + gintLanguage)
        tabComm.Text = GetStrings(5 + gintLanguage)
        tabMonitoracao.Text = GetStrings(31 + gintLanguage)
        tabCalibracao.Text = GetStrings(236 + gintLanguage)

        'Aba Entrada PV
        gbEnPV.Text = GetStrings(301 + gintLanguage)
        optInputPVFreq.Text = GetStrings(303 + gintLanguage)
        optInputPVAna.Text = GetStrings(304 + gintLanguage)
        lblFiltroFreq.Text = GetStrings(305 + gintLanguage)
        lblFrequenciaPV.Text = GetStrings(303 + gintLanguage)
        lblRotMin.Text = GetStrings(306 + gintLanguage)
        lblRotMax.Text = GetStrings(307 + gintLanguage)
        lblZero_retrans.Text = GetStrings(308 + gintLanguage)
        lblSpan_retrans.Text = GetStrings(309 + gintLanguage)

        'Botões
        cmdEnviar.Text = GetStrings(78 + gintLanguage)
        cmdLeitura.Text = GetStrings(151 + gintLanguage)
        cmdOk.Text = GetStrings(88 + gintLanguage)
        cmdCancelar.Text = GetStrings(87 + gintLanguage)

        'Aba Atuador SP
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

        'Aba Alarmes
        gdbAlarme1.Text = GetStrings(12 + gintLanguage)
        gbTipoAlarme1.Text = GetStrings(125 + gintLanguage)
        lblAlarme1histerese.Text = GetStrings(320 + gintLanguage)
        gdbAlarme2.Text = GetStrings(13 + gintLanguage)
        gbTipoAlarme2.Text = GetStrings(125 + gintLanguage)
        lblAlarme2histerese.Text = GetStrings(320 + gintLanguage)

        'Aba Comm
        lblAddress.Text = GetStrings(280 + gintLanguage) & ":"
        lblBaudRate.Text = GetStrings(321 + gintLanguage)
        lblParidade.Text = GetStrings(322 + gintLanguage)

        'Aba Alterando SP
        gbAlterarSP.Text = GetStrings(323 + gintLanguage)
        optSPLocal.Text = GetStrings(324 + gintLanguage)
        optSPRemoto.Text = GetStrings(325 + gintLanguage)
        cmdAlterarSp.Text = GetStrings(78 + gintLanguage)

        'Aba Manual
        gbAutManual.Text = GetStrings(326 + gintLanguage)
        optAutomatico.Text = GetStrings(21 + gintLanguage)
        optManual.Text = GetStrings(327 + gintLanguage)
        gbReles.Text = GetStrings(328 + gintLanguage)
        optUp.Text = GetStrings(329 + gintLanguage)
        optDown.Text = GetStrings(330 + gintLanguage)
        optParar.Text = GetStrings(127 + gintLanguage)
        gbUp.Text = GetStrings(329 + gintLanguage)
        gbDown.Text = GetStrings(330 + gintLanguage)

        'Aba Selecionando SP
        gbSPLocal.Text = GetStrings(324 + gintLanguage)
        gbSPRemoto.Text = GetStrings(325 + gintLanguage)
        gbAlarme1.Text = GetStrings(12 + gintLanguage)
        gbAlarme2.Text = GetStrings(13 + gintLanguage)

        'Aba Monitoração
        gbPVFreq.Text = GetStrings(331 + gintLanguage)
        gbPVAna.Text = GetStrings(332 + gintLanguage)

        'VBWidgets Monitorações
        Dim xBandaPV As Meter = VbWidgetPVSP.Widget.DeviceList.GetDevice(0)
        Dim lblBorderPV As WidgetBorderLabel = xBandaPV.BorderLabelList(3)
        Dim lblBorderSP As WidgetBorderLabel = xBandaPV.BorderLabelList(4)
        lblBorderPV.Text = GetStrings(333 + gintLanguage)
        lblBorderSP.Text = GetStrings(334 + gintLanguage)

        'Aba Senha
        gbSenha.Text = GetStrings(335 + gintLanguage)
        lblSenha.Text = GetStrings(234 + gintLanguage)
        cmdConfSenha.Text = GetStrings(336 + gintLanguage)

        'Aba Calibracao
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

        'Serial
        gdbSerial.Text = GetStrings(345 + gintLanguage)
        cmdLerSerial.Text = GetStrings(77 + gintLanguage)
        cmdEnviarSerial.Text = GetStrings(78 + gintLanguage)
    End Sub

    ''' <summary>
    ''' Runs the setup steps in order: stop polling, set its period, adjust menus, fill the fields,
    ''' then set control states.
    ''' </summary>
    Private Sub Sub_InicializaFormWMP511()

        tmrComm.Enabled = False
        ' Timer.Interval is in milliseconds, so the monitor period is multiplied by 1000; a period
        ' of 2 gives 2000 ms. The timer is disabled first so no tick fires during setup.
        tmrComm.Interval = gsngMonitorPeriod * 1000
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        Call AtualizaCampos()

        ' Only bit 0 of gintOnLineStatus decides whether reading is allowed: a status of 3 enables
        ' the read button, 2 disables it.
        If (gintOnLineStatus And 1) <> 0 Then
            cmdLeitura.Enabled = True
        Else
            cmdLeitura.Enabled = False
        End If
        gbCalibracao.Visible = False
        gdbSerial.Visible = False
        ' With gblnSenhaOk False, Sub_MonitoringReadWMP511 counts only rows with Mostrar = -1
        ' until this flag is set True again.
        gblnSenhaOk = False
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub


    Private Sub optAlarme2_Off_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAlarme2_Off.CheckedChanged
        ' The Focused test lets only changes made by the user mark the document; changes made in
        ' code while the control lacks focus are ignored.
        If optAlarme2_Off.Focused = True Then
            ' A change is recorded and written to the table only when a file is open or has been
            ' saved.
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Closing is refused while the read button shows string 127, the caption that every
        ' failure path of Sub_MonitoringReadWMP511 sets; because of Option Compare Text the match
        ' ignores case.
        If cmdLeitura.Text = GetStrings(127 + gintLanguage) Then
            MsgBox(GetStrings(275 + gintLanguage), vbInformation)
            Exit Sub
        End If
        Me.Close()
    End Sub

    Public Sub Sub_MonitoringReadWMP511()
        Dim blnIsPolling As Boolean = False
        Dim bytI As Integer
        Dim intJ As Integer
        Dim intK As Integer
        Dim intNumRecord As Integer
        Dim intNumLoops As Integer
        Dim intNumPacks As Integer
        Dim intResto As Integer
        Dim ByteOffset As Integer
        Dim bytByteOffset As Integer
        Dim i As Integer
        Dim j As Integer
        Dim bytbyteQtde As Integer
        Dim shrCounter As Short
        Dim valor As Integer

        Dim intiOffset As Integer
        Dim intiNumRead As Integer
        Dim intIncremento As Integer
        Dim intInicio As Integer
        Dim LngOffset As Integer
        Dim rsDBWinSCADA As Recordset
        Dim strsql1 As String
        Dim strComando As String
        Dim strFromModbus As String = 0
        Dim strToModbus As String = 0
        Dim strSNDRead As String = 0
        Dim strRCVRead As String = 0
        Dim intUltimo As Integer
        Dim intIDEqui As Integer = 0
        Dim strMyEqui As String = ""

        ' Any runtime error jumps to the handler at the end, which closes an open recordset and
        ' resets the shared flags.
        On Error GoTo ErroMSCOMM_WMP511

        Call Sub_GetIDandNomeEqui(intIDEqui, strMyEqui)

        ' Only equipment ID 4 proceeds; any other ID goes straight to the error handler, so the
        ' user sees message 99 as after a failed read.
        Select Case intIDEqui
            Case 4    'WMP511
            Case Else
                GoTo ErroMSCOMM_WMP511
        End Select


        ' Without the password, only rows flagged Mostrar = -1 are counted, so fewer registers are
        ' requested.
        If gblnSenhaOk = False Then
            strsql1 = "SELECT * FROM " & strMyEqui & "_Modbus " & _
               "Where Mostrar = -1; "
        Else
            strsql1 = "SELECT * FROM " & strMyEqui & "_Modbus ; "
        End If


        rsDBWinSCADA = gdbTrab.OpenRecordset(strsql1, RecordsetTypeEnum.dbOpenDynaset)

        ' A DAO dynaset reports a full RecordCount only after MoveLast; an empty result leaves
        ' intNumRecord at 0.
        If Not rsDBWinSCADA.EOF Then
            rsDBWinSCADA.MoveLast()
            intNumRecord = rsDBWinSCADA.RecordCount
            rsDBWinSCADA.MoveFirst()
        End If

        Debug.WriteLine(intNumRecord)

        rsDBWinSCADA.Close()
        rsDBWinSCADA = Nothing

        strComando = vbNullString

        ' Registers are read in blocks of 100. With 250 rows this gives 3 loops and 50 for the
        ' last block; with 200 the remainder 0 turns into 2 loops with a full last block of 100.
        intNumLoops = intNumRecord \ 100 + 1
        intResto = intNumRecord Mod 100

        If intResto = 0 And intNumLoops <> 1 Then
            intNumLoops = intNumLoops - 1
            intResto = 100
        End If

        ' Polling is paused so no timer tick starts another read mid-transfer; blnIsPolling
        ' remembers to restart it afterwards.
        If Me.tmrComm.Enabled = True Then
            blnIsPolling = True
            Me.tmrComm.Stop()
        End If

        For bytI = 1 To intNumLoops Step 1
            If bytI <= intNumLoops - 1 Then
                ' The block's start register (bytI - 1) * 100 is split into high and low bytes:
                ' block 4 starts at 300, giving high 1 and low 44.
                bytByteOffset = ((bytI - 1) * 100) \ 256
                ByteOffset = ((bytI - 1) * 100) Mod 256
                bytbyteQtde = 0
                shrCounter = 100
                ' The frame follows the Modbus read-holding-registers layout: unit address,
                ' function 3, start high/low, quantity high/low. The quantity high byte is always
                ' 0, and each full block asks for 100 registers.
                strComando = Chr(gbytID) & Chr(&H3) & Chr(bytByteOffset) & Chr(ByteOffset) & Chr(bytbyteQtde) & Chr(shrCounter)
            Else
                If intNumLoops = 1 And intResto <> 0 Then
                    bytByteOffset = ((bytI - 1) * 100) \ 256
                    ByteOffset = ((bytI - 1) * 100) Mod 256
                Else
                    bytByteOffset = ((bytI - 1) * 100) \ 256
                    ByteOffset = ((bytI - 1) * 100) Mod 256
                End If
                bytbyteQtde = 0
                ' The last block requests only intResto registers, the remainder computed above.
                shrCounter = intResto
                strComando = Chr(gbytID) & Chr(&H3) & Chr(bytByteOffset) & Chr(ByteOffset) & Chr(bytbyteQtde) & Chr(shrCounter)
            End If

            Dim ntam As Short = 0
            Dim k As Integer = 0

            ' Expected reply length: address, function and byte count, then 2 bytes per register
            ' and 2 CRC bytes; 100 registers give 205.
            ntam = CShort(((bytbyteQtde * 256) + shrCounter) * 2 + 5)
            strRCVRead = ""

            ' Up to gbytNumRetrans + 1 attempts are made, but only a reply of 2 bytes or fewer
            ' leads to a retry. A send failure, a CRC mismatch or an exception reply ends the read
            ' at once.
            For intJ = 1 To gbytNumRetrans + 1
                System.Windows.Forms.Application.DoEvents()
                ' A failed exchange aborts the whole read without retrying: polling stops, the
                ' main online timer is re-enabled, and the shared flags are cleared.
                If MCO_FunboolEnvRecDado(CType(intJ, Byte), strComando, strRCVRead, ntam, False, k) = False Then
                    tmrComm.Enabled = False
                    frmMain.tmrOnLineComm.Enabled = True
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    gblnReadWMP511 = False
                    gblnStopCyclicRead = True
                    gblnIsCyclic = False
                    cmdLeitura.Text = GetStrings(127 + gintLanguage)
                    fblnStop = False
                    gblnIsCommPolling.IsCommPoll = False
                    Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                Else
                    ' After a successful exchange the status bar shows receive lit and transmit
                    ' dark.
                    frmMain.sbarLbl_Rx.Image = My.Resources.CommLightOn1
                    frmMain.sbarLbl_Tx.Image = My.Resources.CommLightOff1
                End If

                If gbytTipoConexao < 2 Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(strRCVRead)

                If Len(strRCVRead) > 2 Then
                    If MCO_funbool_ComparaCRC(strRCVRead) = True Then
                        ' 131 is function 3 with its high bit set (0x83), the Modbus exception
                        ' reply; its third byte is the exception code that the message at 350
                        ' shows.
                        If Asc(Mid(strRCVRead, 2, 1)) <> 131 Then
                            intiOffset = (bytI - 1) * 100
                            ' The third byte is the data byte count, and the data starts at the
                            ' fourth byte.
                            intiNumRead = Asc(Mid(strRCVRead, 3, 1))
                            strRCVRead = Mid(strRCVRead, 4, intiNumRead)
                            ' Each register takes two bytes, so a full block 2 covers offsets 100
                            ' to 100 + 200 \ 2 - 1 = 199.
                            intUltimo = intiOffset + (intiNumRead \ 2) - 1

                            ' Rows are walked in ascending Offset order, and each row takes the
                            ' next two data bytes by its position, not by its own Offset value.
                            strsql1 = "SELECT * FROM " & strMyEqui & _
                            "_Modbus WHERE Offset >= " & intiOffset & _
                                    " AND Offset <= " & intUltimo & _
                                    " ORDER BY Offset ASC ;"
                            rsDBWinSCADA = gdbTrab.OpenRecordset(strsql1, RecordsetTypeEnum.dbOpenDynaset)
                            If Not rsDBWinSCADA.EOF Then
                                intInicio = 1
                                While rsDBWinSCADA.EOF = False
                                    rsDBWinSCADA.Edit()
                                    ' valor is recomputed only when the data holds at least two
                                    ' bytes; otherwise each row gets the value left from before,
                                    ' which is 0 at first.
                                    If Len(strRCVRead) >= 2 Then
                                        ' The register is big-endian: bytes 1 and 44 give 1 * 256
                                        ' + 44 = 300. The word is held in the String strFromModbus
                                        ' and converted implicitly for the arithmetic below.
                                        strFromModbus = Asc(Mid(strRCVRead, intInicio, 1)) * 256 + Asc(Mid(strRCVRead, intInicio + 1, 1))
                                        'Caso seja complemento de 2
                                        If (strFromModbus And 32768) <> 0 Then
                                            valor = -1 * (65536 - strFromModbus)
                                        Else
                                            valor = strFromModbus
                                        End If
                                    End If
                                    rsDBWinSCADA.Fields("Valor").Value = valor
                                    ' The data pointer advances two bytes per row, in step with
                                    ' the register order.
                                    intInicio = intInicio + 2
                                    LngOffset = rsDBWinSCADA.Fields("offset").Value
                                    rsDBWinSCADA.Update(UpdateTypeEnum.dbUpdateRegular, False)
                                    rsDBWinSCADA.MoveNext()
                                End While
                            End If
                            rsDBWinSCADA.Close()
                            rsDBWinSCADA = Nothing
                            ' Exit For leaves only the retry loop once the block is stored, so the
                            ' outer loop moves on to the next block.
                            Exit For
                        Else
                            If Asc(Mid(strRCVRead, 2, 1)) = 131 Then
                                tmrComm.Enabled = False
                                frmMain.tmrOnLineComm.Enabled = True
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strRCVRead, 3, 1)), MsgBoxStyle.Information)
                                gblnReadWMP511 = False
                                gblnStopCyclicRead = True
                                cmdLeitura.Text = GetStrings(127 + gintLanguage)
                                fblnStop = False
                                gblnIsCyclic = False
                                gblnIsCommPolling.IsCommPoll = False
                                Windows.Forms.Application.UseWaitCursor = False
                                Exit Sub
                            End If
                        End If
                    Else
                        ' A CRC mismatch aborts with message 106 instead of retrying.
                        tmrComm.Enabled = False
                        gblnReadWMP511 = False
                        cmdLeitura.Text = GetStrings(127 + gintLanguage)
                        fblnStop = False
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        frmMain.tmrOnLineComm.Enabled = True
                        gblnIsCommPolling.IsCommPoll = False
                        System.Windows.Forms.Application.UseWaitCursor = False
                        gblnStopCyclicRead = True
                        gblnIsCyclic = False
                        Exit Sub
                    End If
                End If

                ' This is reached only after a reply of 2 bytes or fewer. On the last attempt the
                ' read aborts with message 99; otherwise the loop retries.
                If intJ > gbytNumRetrans Then
                    tmrComm.Enabled = False
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    gblnStopCyclicRead = True
                    cmdLeitura.Text = GetStrings(127 + gintLanguage)
                    fblnStop = False
                    gblnIsCyclic = False
                    gblnReadWMP511 = False
                    frmMain.tmrOnLineComm.Enabled = True

                    gblnIsCommPolling.IsCommPoll = False
                    Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                End If
            Next intJ

        Next
        ' Polling restarts only if it was running before the read and fblnStop does not request a
        ' stop.
        If Not fblnStop Then
            If blnIsPolling Then
                tmrComm.Start()
            End If
        End If

        System.Windows.Forms.Application.UseWaitCursor = False

        Exit Sub
ErroMSCOMM_WMP511:
        ' The recordset is closed only if one was still open when the error occurred.
        If rsDBWinSCADA IsNot Nothing Then
            rsDBWinSCADA.Close()
            rsDBWinSCADA = Nothing
        End If
        tmrComm.Enabled = False
        MsgBox(GetStrings(99 + gintLanguage))
        gblnStopCyclicRead = True
        cmdLeitura.Text = GetStrings(127 + gintLanguage)
        fblnStop = False
        gblnIsCyclic = False
        gblnReadWMP511 = False
        frmMain.tmrOnLineComm.Enabled = True

        gblnIsCommPolling.IsCommPoll = False
        Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub lblRotMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRotMin.Click

    End Sub

    Private Sub lblRotMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRotMax.Click

    End Sub

    Private Sub txtHistereseAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHistereseAlarme2.KeyPress
        Dim Key_Input As Short
        Key_Input = Asc(e.KeyChar)
        ' Only backspace (8) and ASCII digits 48–57 pass. Any other key, including a minus sign or
        ' decimal point, is rejected with a beep, so the hysteresis can be typed only as a
        ' non-negative whole number.
        Select Case Key_Input
            Case 8  'backspace
            Case 48 To 57   'Números
            Case Else
                e.KeyChar = ""
                Beep()
        End Select

    End Sub

    Private Sub txtHistereseAlarme2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistereseAlarme2.TextChanged
        ' Uses the same gating as optAlarme2_Off: only user edits while a file is open or saved
        ' mark the document changed and update the table.
        If txtHistereseAlarme2.Focused = True Then
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                Call frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTableWMP511()
            End If
        End If
    End Sub

End Class
