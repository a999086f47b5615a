Option Compare Text
''' <summary>
''' Calibration screen for a WMB101 device. Each calibration button appends a frame to the shared
''' gAsyncCmmdSend array, and the public functions send a frame and parse its reply.
''' SubAtualizaValorCalib writes the returned readings into the text boxes and colours each one
''' against its tolerance. The unlock sequence runs in this order: login, queue the password frame,
''' send it, then liberarCalibração shows the tabs that match the operator's level.
''' </summary>
Public Class frmWMB101_Calibracao

    ''' <summary>
    ''' Restores the Calibration menu entry on the main form and clears bit 8 of gintOnLineStatus.
    ''' FunBln_WMB101_SendSenhaCalibrar sets that bit after the device accepts the password, so
    ''' reopening the form starts locked again.
    ''' </summary>
    Private Sub frmWMB101_Calibracao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' And with Not 8 clears only the bit worth 8. Bit 1, which every queueing handler tests,
        ' keeps its value.
        gintOnLineStatus = gintOnLineStatus And (Not 8)
    End Sub

    ''' <summary>
    ''' Save and Reset stay disabled until liberarCalibração enables them after a successful login.
    ''' The default-parameters box starts in the error colour until SubAtualizaValorCalib case 9
    ''' marks it OK.
    ''' </summary>
    Private Sub frmWMB101_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False

        Me.Size = New Size(864, 625)
        txtCmdPrmDefault.BackColor = DefColorError
    End Sub

    ''' <summary>
    ''' Makes the form an MDI child of the main form's default instance and shows that parent, so
    ''' the form is created as a child window.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ''''''''''''''''''''''''''''''''''If you want to display a mdi child form from a standard form, this will definitely help!
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Sends every queued entry whose CommandIndex is 204, which is the password frame from
    ''' cmdSendPasswordCal. An entry is retried only while its reply is two characters or shorter.
    ''' On acceptance the function sets bit 8 and unlocks the UI. It returns True only if the last
    ''' 204 entry processed was accepted. Any send failure, &amp;HC0 reply, CRC mismatch or
    ''' exhausted retry count returns False at once.
    ''' </summary>
    Public Function FunBln_WMB101_SendSenhaCalibrar() As Boolean

        Dim blnReturn As Boolean
        Dim d As Byte
        Dim intOnLineCount, intLoopIncrement As Integer
        Dim intDelayTime As Short
        Dim intPartCount As Long

        Dim strBufferTx As String
        Dim strBufferRx As String

        strBufferRx = ""

        ' Any runtime error jumps to the handler at the end. The handler closes the progress form,
        ' hides the status-bar gauge and returns whatever blnReturn holds at that moment.
        On Error GoTo FunBln_WMB101_SendSenhaCalibrar_Error

        blnReturn = False

        ' The whole array is scanned, so every entry with index 204 is sent in array order.
        For intOnLineCount = 0 To gAsyncCmmdSend.Length - 1
            If (CInt(gAsyncCmmdSend(intOnLineCount).CommandIndex) = 204) Then 'Tabela 4.2 - 219 uso interno de comunicação
                ' The result is reset for each matching entry, so an earlier success does not
                ' carry over to a later entry.
                blnReturn = False

                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                Application.UseWaitCursor = True
                ' The calibration group stays hidden during the exchange. Only the success path
                ' shows it again, through liberarCalibração. Every failure path leaves it hidden.
                gbCalibracao.Visible = False 'libera click

                Application.UseWaitCursor = True

                ' Stops the main form's online communication timer before this direct exchange
                ' with the device.
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With
                ' The progress display is a single step: range 0 to 1, with the value set to 1
                ' just below.
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum() = 0
                frmMain.sbStatusBar_Panel3.Maximum() = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                intPartCount = 0
                sub_RxTxImg(False)
                intPartCount = intPartCount + 1
                sub_UpdatePrgBar(CInt(intPartCount), False)
                frmMain.sbStatusBar_Panel3.Value() = CInt(intPartCount)

                strBufferTx = Nothing
                strBufferTx = gAsyncCmmdSend(intOnLineCount).Buffer
                intDelayTime = 0
                intDelayTime = 9
                strBufferRx = ""
                ' Up to gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2,
                ' attempts 1, 2 and 3 run, and after a third short reply the check below (3 > 2)
                ' reports message 99 and gives up.
                For intLoopIncrement = 1 To (gbytNumRetrans + 1)
                    ' The attempt number is passed to the send routine as a Byte.
                    d = CByte(intLoopIncrement)

                    ' A failed send shows critical message 102 and returns False without trying
                    ' again.
                    If (MCO_FunboolEnvRecDado(d, strBufferTx, strBufferRx, intDelayTime, False, 0) = False) Then
                        Call MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        FunBln_WMB101_SendSenhaCalibrar = blnReturn
                        Exit Function
                    End If

                    ' The UI message pump runs only for connection types below 2.
                    If (gbytTipoConexao < 2) Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    ' The reply buffer goes through MCO_Sub_GeraCRC_TCP_Com before its length and
                    ' CRC are checked.
                    MCO_Sub_GeraCRC_TCP_Com(strBufferRx)
                    ' A reply of two characters or fewer counts as no answer and falls through to
                    ' the retry check.
                    If (Len(strBufferRx) > 2) Then
                        If (MCO_funbool_ComparaCRC(strBufferRx) = True) Then 'CHECA CRC
                            ' Mid is 1-based, so this tests the second character. Any value other
                            ' than &HC0 counts as acceptance and leaves the retry loop. A reply of
                            ' &HC0 returns False with no message.
                            If Not (Asc(Mid(strBufferRx, 2, 1)) = &HC0) Then
                                Exit For
                            Else 'ACK
                                If (Asc(Mid(strBufferRx, 2, 1)) = &HC0) Then 'ACK
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    FunBln_WMB101_SendSenhaCalibrar = blnReturn
                                    Exit Function
                                End If
                            End If
                        Else
                            ' A CRC mismatch is not retried. It shows message 106 and returns
                            ' False.
                            Call MsgBox(GetStrings(106 + gintLanguage), vbInformation + vbOKOnly)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            FunBln_WMB101_SendSenhaCalibrar = blnReturn
                            Exit Function
                        End If
                    End If 'Buffer length

                    ' Reached only after a short reply. On the last attempt the loop ends with
                    ' message 99 instead of sending again.
                    If (intLoopIncrement > gbytNumRetrans) Then
                        Call MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        FunBln_WMB101_SendSenhaCalibrar = blnReturn
                        Exit Function

                    End If 'INTLOOPINCREMENT > GBYTNUMRETRANS

                Next 'Ciclo Retransmitir

                ' This point is reached only through Exit For on an accepted reply.
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                blnReturn = True

                ' Bit 8 marks the calibration password as accepted until the form closes.
                gintOnLineStatus = (gintOnLineStatus Or 8)
                liberarCalibração()
                Application.UseWaitCursor = False
            End If

        Next

        FunBln_WMB101_SendSenhaCalibrar = blnReturn
        Exit Function

FunBln_WMB101_SendSenhaCalibrar_Error:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        FunBln_WMB101_SendSenhaCalibrar = blnReturn
    End Function

    ''' <summary>
    ''' Queues the save frame, CommandIndex 205, with function byte 20 and zero option and parameter
    ''' bytes. The frame layout, shared by every handler below, is: device ID, "@", password high
    ''' byte, password low byte, function, option, parm1, parm2. For example, a password of 1234
    ''' gives Chr(4) &amp; Chr(210), because 1234 \ 256 = 4 and 1234 Mod 256 = 210.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        ' A nonzero And result converts to True. When bit 1 is clear the click does nothing and
        ' shows no message.
        If (gintOnLineStatus And 1) Then
            ' gAsyncCmmdSend must already be dimensioned, because UBound on a Nothing array raises
            ' an error and this handler has no error trap.
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ' Preserve keeps the entries already queued while the array grows by one slot at the
            ' end.
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(20) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            ' Every frame queued in this form carries a TimeOut of 1000.
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 205 'Tabela 4.2 - 221 Envia calibração
        End If

    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once and waits up to pintTimeOut. An accepted reply must pass the CRC check
    ''' and have a second byte other than &amp;HC0. From it, two big-endian 16-bit readings are
    ''' returned through the ByRef arguments. The function returns True only in that case, and then
    ''' calls passDataADLogger if a log database path is set.
    ''' </summary>
    Public Function FunBln_WMB101_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim blnReturn As Boolean
        Dim intDelayTime As Short
        Dim intPartCount As Long
        Dim aasync As String
        Dim intLoopCount As Integer

        blnReturn = False
        Application.UseWaitCursor = True

        On Error GoTo eFunBln_WMB101_Calibrar_Error
        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum() = 0
        frmMain.sbStatusBar_Panel3.Maximum() = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        intPartCount = 0
        sub_RxTxImg(False)
        intPartCount = intPartCount + 1
        sub_UpdatePrgBar(CInt(intPartCount), False)
        frmMain.sbStatusBar_Panel3.Value() = CInt(intPartCount)

        intDelayTime = 0
        intDelayTime = 9
        aasync = ""
        ' The loop runs exactly once, so there is no retransmission here, unlike
        ' FunBln_WMB101_SendSenhaCalibrar.
        For intLoopCount = 1 To 1
            ' On a failed send the function returns False silently. No message box is shown here.
            If (MCO_FunboolEnvRecDado(CByte(intLoopCount), pstrBuffer, aasync, intDelayTime, False, pintTimeOut) = False) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WMB101_Calibrar = blnReturn
                Exit Function
            End If

            MCO_Sub_GeraCRC_TCP_Com(aasync)
            If (Len(aasync) > 2) Then
                If (MCO_funbool_ComparaCRC(aasync) = True) Then 'CHECA CRC
                    If Not (Asc(Mid(aasync, 2, 1)) = &HC0) Then
                        ' Characters 6 and 7 form the first value, high byte first. For example,
                        ' bytes 1 and 244 give 1 * 256 + 244 = 500. Characters 8 and 9 give the AD
                        ' value the same way.
                        pintBufferIn = Asc(Mid(aasync, 6, 1)) * 256 + Asc(Mid(aasync, 7, 1))
                        pintBufferInAD = Asc(Mid(aasync, 8, 1)) * 256 + Asc(Mid(aasync, 9, 1))
                        Exit For
                    Else 'ACK
                        If (Asc(Mid(aasync, 2, 1)) = &HC0) Then 'ACK
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            FunBln_WMB101_Calibrar = blnReturn
                            Exit Function
                        End If
                    End If
                Else
                    Call MsgBox(GetStrings(106 + gintLanguage), vbInformation + vbOKOnly)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    FunBln_WMB101_Calibrar = blnReturn
                    Exit Function
                End If
            End If 'Buffer length

            ' Inside this loop the counter is always 1, so any reply of two characters or fewer
            ' ends immediately with message 99 and False.
            If (intLoopCount > 0) Then
                Call MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WMB101_Calibrar = blnReturn
                Exit Function

            End If 'INTLOOPINCREMENT > GBYTNUMRETRANS

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        blnReturn = True
        Application.UseWaitCursor = False

        ' passDataADLogger reads the form's text boxes, not the two values just parsed into the
        ' ByRef arguments.
        If (strADLogDBPath <> "") Then
            passDataADLogger()
        End If

        FunBln_WMB101_Calibrar = blnReturn
        Exit Function

eFunBln_WMB101_Calibrar_Error:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        FunBln_WMB101_Calibrar = blnReturn

    End Function

    ''' <summary>
    ''' Records one calibration in frmADLogger. It runs only when all eight result boxes are
    ''' non-empty. The operator's Yes or No becomes status 1 or 0, and Cancel records nothing. The
    ''' label "VERDE" is used only if all eight boxes carry DefColorOK; otherwise the label is
    ''' "VERMELHO".
    ''' </summary>
    Friend Sub passDataADLogger()
        Dim zadual, satu_mA_adual, scataV_adual As Integer
        Dim span4mA_AD, span20mA_AD As Integer
        Dim span5V_AD, span10V_AD As Integer
        Dim cal_sc_co_AD As Integer
        Dim statusResultado As Integer
        Dim msgResult As System.Windows.Forms.DialogResult = Nothing

        ' And evaluates all eight comparisons. A single empty box, for example after Reset, skips
        ' the whole dialog and logging.
        If ((((((((txtZeroEntTensao_AD.Text <> "") And (txt1mAEntCorrente.Text <> "")) And (txtCalibrarSaidaTensao.Text <> "")) And (txtSpan20mA_AD.Text <> "")) And _
             (txtSpan4mA_AD.Text <> "")) And (txtSpan10V_AD.Text <> "")) And (txtSpan5V_AD.Text <> "")) And (txtCaliSaidaCorrente.Text <> "")) Then

            msgResult = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If (msgResult = Windows.Forms.DialogResult.Yes) Then
                statusResultado = 1
            ElseIf (msgResult = Windows.Forms.DialogResult.No) Then
                statusResultado = 0
            ElseIf (msgResult = Windows.Forms.DialogResult.Cancel) Then
                ' Closing the dialog with the window button also returns Cancel, so nothing is
                ' logged in that case either.
                Exit Sub
            End If

            Dim valoresCompletos As String
            ' The colours checked here are the ones SubAtualizaValorCalib set when each reading
            ' arrived.
            If ((((((((txtZeroEntTensao_AD.BackColor = DefColorOK) And (txt1mAEntCorrente.BackColor = DefColorOK)) And (txtCalibrarSaidaTensao.BackColor = DefColorOK)) And (txtSpan20mA_AD.BackColor = DefColorOK)) And (txtSpan4mA_AD.BackColor = DefColorOK)) And (txtSpan10V_AD.BackColor = DefColorOK)) And (txtSpan5V_AD.BackColor = DefColorOK)) And (txtCaliSaidaCorrente.BackColor = DefColorOK)) Then
                valoresCompletos = "VERDE"
            Else
                valoresCompletos = "VERMELHO"
            End If

            ' Each text is converted to Integer implicitly, so decimal text is rounded. A box
            ' showing 9.98 is stored as 10.
            zadual = txtZeroEntTensao_AD.Text
            satu_mA_adual = txt1mAEntCorrente.Text
            scataV_adual = txtCalibrarSaidaTensao.Text
            span20mA_AD = txtSpan20mA_AD.Text
            span4mA_AD = txtSpan4mA_AD.Text
            span10V_AD = txtSpan10V_AD.Text
            span5V_AD = txtSpan5V_AD.Text
            cal_sc_co_AD = txtCaliSaidaCorrente.Text

            Dim firmwareVersion_major, firmwareVersion_minor, firmwareVersion_Revision As Integer
            Dim firmwareStr As String = ""
            If Not FunGetFirmwareVersion(firmwareVersion_major, firmwareVersion_minor, firmwareVersion_Revision) Then
                firmwareStr = firmwareVersion_major & "." & firmwareVersion_minor & "." & firmwareVersion_Revision
            Else
                firmwareStr = ""
            End If

            Dim ver As String
            ' The host application's own four-part version is logged alongside the device data.
            ver = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' The serial number is taken from the numeric up-down control at logging time. It
            ' therefore must match the device before Yes is pressed.
            frmADLogger.WMB101_ADLog(CInt(nUDSerial.Value), statusResultado, valoresCompletos, zadual, satu_mA_adual, scataV_adual, span20mA_AD, span4mA_AD, span10V_AD, span5V_AD, cal_sc_co_AD, firmwareStr, ver)

        End If

    End Sub

    ''' <summary>
    ''' Queues the zero-input step: function byte 1, option 1, CommandIndex 206. Its result arrives
    ''' as case 8 of SubAtualizaValorCalib.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(1) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 206  'Tabela 4.2 - 222 Calibração - zero
        End If
    End Sub

    ''' <summary>
    ''' Queues the 5 V span step: function byte 2, option 0, CommandIndex 207.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(2) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 207  '223 Span5V
        End If
    End Sub

    ''' <summary>
    ''' Shows one returned reading and colours it. Most pintValor values are in hundredths; for
    ''' example, 500 is shown as 5. The value is marked an error when it differs from its target by
    ''' more than 0.05, or exactly in cases 5 to 7. AD readings must fall inside a fixed inclusive
    ''' range. These colours later decide the "VERDE" or "VERMELHO" label in passDataADLogger.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim TelaCal As Single
        Dim buffer As Integer
        Dim strTagName As String = ""

        Sub_GetIDandNomeEqui(buffer, strTagName)

        Dim firmwareVersion_major, firmwareVersion_minor, firmwareVersion_Revision As Integer
        Dim blnFirmwareResult As Boolean = FunGetFirmwareVersion(firmwareVersion_major, firmwareVersion_minor, firmwareVersion_Revision)

        Select Case pintIndex
            Case 1 'Span 5V

                ' Distance from the 5.00 target in units. For example, 494 gives 0.06, which is
                ' the error colour, and 497 gives 0.03, which is OK.
                TelaCal = (500 - pintValor) / 100

                If ((TelaCal > 0.05) Or (TelaCal < -0.05)) Then
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If

                txtSpan5V.Text = (pintValor / 100)

                ' The AD reading is OK from 60779 to 62210 inclusive. Anything outside that range
                ' is an error.
                If ((pintValorAD < 60779) Or (pintValorAD > 62210)) Then
                    txtSpan5V_AD.BackColor = DefColorError
                Else
                    txtSpan5V_AD.BackColor = DefColorOK
                End If
                txtSpan5V_AD.Text = pintValorAD

            Case 2 'Span 10V
                ' Same check against a 10.00 target; 1003 gives -0.03, which is OK.
                TelaCal = (1000 - pintValor) / 100

                If ((TelaCal > 0.05) Or (TelaCal < -0.05)) Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                txtSpan10V.Text = pintValor / 100

                If ((pintValorAD < 62739) Or (pintValorAD > 63645)) Then
                    txtSpan10V_AD.BackColor = DefColorError
                Else
                    txtSpan10V_AD.BackColor = DefColorOK
                End If
                txtSpan10V_AD.Text = pintValorAD

            Case 3 'span 4 mA

                ' Target 4.00; 409 gives -0.09, which is the error colour.
                TelaCal = (400 - pintValor) / 100

                If ((TelaCal > 0.05) Or (TelaCal < -0.05)) Then
                    txtSpan4mA.BackColor = DefColorError
                Else
                    txtSpan4mA.BackColor = DefColorOK
                End If

                txtSpan4mA.Text = pintValor / 100

                If ((pintValorAD < 11908) Or (pintValorAD > 12055)) Then
                    txtSpan4mA_AD.BackColor = DefColorError
                Else
                    txtSpan4mA_AD.BackColor = DefColorOK
                End If
                txtSpan4mA_AD.Text = pintValorAD

            Case 4 'span 20mA

                ' Target 20.00, with the same ±0.05 tolerance.
                TelaCal = (2000 - pintValor) / 100

                If ((TelaCal > 0.05) Or (TelaCal < -0.05)) Then
                    txtSpan20mA.BackColor = DefColorError
                Else
                    txtSpan20mA.BackColor = DefColorOK
                End If

                txtSpan20mA.Text = pintValor / 100

                If ((pintValorAD < 59762) Or (pintValorAD > 60368)) Then
                    txtSpan20mA_AD.BackColor = DefColorError
                Else
                    txtSpan20mA_AD.BackColor = DefColorOK
                End If
                txtSpan20mA_AD.Text = pintValorAD

            Case 5 'Entrada Corrente 1mA

                ' Only an exact value of 0 is OK here. The text shows pintValor as received,
                ' without dividing by 100.
                TelaCal = pintValor

                If ((TelaCal > 0) Or (TelaCal < 0)) Then
                    txt1mAEntCorrente.BackColor = DefColorError
                Else
                    txt1mAEntCorrente.BackColor = DefColorOK
                End If
                txt1mAEntCorrente.Text = pintValor

            Case 6 'Calibrar Saída Tensão

                ' No tolerance: only exactly 1000, shown as 10, gives the OK colour.
                TelaCal = (1000 - pintValor) / 100

                If ((TelaCal > 0) Or (TelaCal < 0)) Then
                    txtCalibrarSaidaTensao.BackColor = DefColorError
                Else
                    txtCalibrarSaidaTensao.BackColor = DefColorOK
                End If

                txtCalibrarSaidaTensao.Text = pintValor / 100

            Case 7 'Calibrar Saida corrente

                '20mA
                TelaCal = (2000 - pintValor) / 100

                If ((TelaCal > 0) Or (TelaCal < 0)) Then
                    txtCaliSaidaCorrente.BackColor = DefColorError
                Else
                    txtCaliSaidaCorrente.BackColor = DefColorOK
                End If

                txtCaliSaidaCorrente.Text = pintValor / 100

            Case 8 'Zerando entrada

                ' With TelaCal fixed at 0, the voltage box is always coloured OK, so only the AD
                ' reading decides this pair.
                TelaCal = 0

                If ((TelaCal > 0.05) Or (TelaCal < -0.05)) Then
                    txtZeroEntTensao.BackColor = DefColorError
                Else
                    txtZeroEntTensao.BackColor = DefColorOK
                End If

                txtZeroEntTensao.Text = pintValor / 100

                ' The AD reading must be exactly 0.
                If ((pintValorAD < 0) Or (pintValorAD > 0)) Then
                    txtZeroEntTensao_AD.BackColor = DefColorError
                Else
                    txtZeroEntTensao_AD.BackColor = DefColorOK
                End If

                txtZeroEntTensao_AD.Text = pintValorAD

            ' Confirms the default-parameters command sent by cmdPrmDefault_Click.
            Case 9
                txtCmdPrmDefault.BackColor = DefColorOK
                txtCmdPrmDefault.Text = "OK"
        End Select
    End Sub

    ''' <summary>
    ''' Queues the 10 V span step: function byte 3, option 0, CommandIndex 208.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(3) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 208 'Tabela 4.2 - 224 Span10V
        End If
    End Sub

    ''' <summary>
    ''' Queues the 4 mA span step: function byte 5, option 0, CommandIndex 209.
    ''' </summary>
    Private Sub cmdSpan4mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan4mA.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(5) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 209  'Tabela 4.2 - 225 Span4mA
        End If
    End Sub

    ''' <summary>
    ''' Queues the 20 mA span step: function byte 6, option 0, CommandIndex 210.
    ''' </summary>
    Private Sub cmdSpan20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan20mA.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(6) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 210  'Tabela 4.2 - 226 Span 20mA
        End If
    End Sub

    ''' <summary>
    ''' Queues the current-input step: function byte 4, option 1, CommandIndex 211.
    ''' </summary>
    Private Sub cmd1mAEntCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1mAEntCorrente.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(4) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 211  'Tabela 4.2 - 227 Entrada corrente
        End If
    End Sub

    ''' <summary>
    ''' Queues the voltage-output step: function byte 7, option 1, CommandIndex 212.
    ''' </summary>
    Private Sub cmdCalibrarSaidaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalibrarSaidaTensao.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(7) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 212  'Tabela 4.2 - 228 calibrar saida de tensão
        End If
    End Sub

    ''' <summary>
    ''' Queues the current-output step: function byte 8, option 1, CommandIndex 213.
    ''' </summary>
    Private Sub cmdCaliSaidaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaliSaidaCorrente.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(8) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 213  'Tabela 4.2 - 229 calibrar saida de corrente
        End If
    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        MDC_SubSendCmd11()
    End Sub

    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then

            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            ' Function byte 24, option 1, then the serial number split high byte first. For
            ' example, serial 1000 gives Chr(3) & Chr(232).
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(24) & Chr(1) & Chr(CInt(CLng(nUDSerial.Value) \ 256)) & Chr(CInt(nUDSerial.Value Mod 256))
            'FLAG, opção, parm1, parm2

            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 214  'Tabela 4.2 - 230 Enviar número serial
        End If
    End Sub

    ''' <summary>
    ''' Closing the form runs FormClosed, which clears the password-accepted bit.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Clears the 13 result boxes on screen and restores their neutral colour after a Yes. Nothing
    ''' is sent to the device. The empty boxes also block passDataADLogger until new readings
    ''' arrive.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click

        Dim msgResult As System.Windows.Forms.DialogResult = Nothing

        msgResult = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If (msgResult = Windows.Forms.DialogResult.Yes) Then

            txt1mAEntCorrente.Text = String.Empty
            txt1mAEntCorrente.BackColor = System.Drawing.SystemColors.Control

            txtCalibrarSaidaTensao.Text = String.Empty
            txtCalibrarSaidaTensao.BackColor = System.Drawing.SystemColors.Control

            txtCaliSaidaCorrente.Text = String.Empty
            txtCaliSaidaCorrente.BackColor = System.Drawing.SystemColors.Control

            txtSpan10V.Text = String.Empty
            txtSpan10V.BackColor = System.Drawing.SystemColors.Control

            txtSpan10V_AD.Text = String.Empty
            txtSpan10V_AD.BackColor = System.Drawing.SystemColors.Control

            txtSpan20mA.Text = String.Empty
            txtSpan20mA.BackColor = System.Drawing.SystemColors.Control

            txtSpan20mA_AD.Text = String.Empty
            txtSpan20mA_AD.BackColor = System.Drawing.SystemColors.Control

            txtSpan4mA.Text = String.Empty
            txtSpan4mA.BackColor = System.Drawing.SystemColors.Control

            txtSpan4mA_AD.Text = String.Empty
            txtSpan4mA_AD.BackColor = System.Drawing.SystemColors.Control

            txtSpan5V.Text = String.Empty
            txtSpan5V.BackColor = System.Drawing.SystemColors.Control

            txtSpan5V_AD.Text = String.Empty
            txtSpan5V_AD.BackColor = System.Drawing.SystemColors.Control

            txtZeroEntTensao.Text = String.Empty
            txtZeroEntTensao.BackColor = System.Drawing.SystemColors.Control

            txtZeroEntTensao_AD.Text = String.Empty
            txtZeroEntTensao_AD.BackColor = System.Drawing.SystemColors.Control

        ElseIf (msgResult = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Asks twice before queuing the default-parameters frame. The second prompt appears only when
    ''' online. When offline, a Yes to the first prompt does nothing more.
    ''' </summary>
    Private Sub cmdPrmDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrmDefault.Click

        Dim msgResult As System.Windows.Forms.DialogResult = Nothing

        msgResult = MessageBox.Show("Deseja realmente enviar o comando Default?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If (msgResult = Windows.Forms.DialogResult.Yes) Then

            'Carrega parâmetros default
            Dim lngCounter As Long
            Dim strBuffer As String

            lngCounter = 0

            If (gintOnLineStatus And 1) Then

                If (MsgBox("Este comando irá alterar os parâmetros de configuração existentes para os parâmetros Default! Após concluir esta etapa é recomendado fazer o upload de configuração para manter iguais as configurações do equipamento e do Garravel. Selecione 'SIM' para continuar ou 'NÃO' para sair.", (MsgBoxStyle.YesNo + MsgBoxStyle.Information)) = MsgBoxResult.No) Then
                    Exit Sub
                End If

                lngCounter = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
                ' Function byte 15, option 1, CommandIndex 216.
                strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(15) & Chr(1) & Chr(0) & Chr(0)
                gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
                gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
                gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 216 'Tabela 4.2 - 231 carregar parâmetros default

                ' The box returns to neutral so that only the device's confirmation, in case 9 of
                ' SubAtualizaValorCalib, can turn it OK again.
                txtCmdPrmDefault.BackColor = System.Drawing.SystemColors.Control
                txtCmdPrmDefault.Text = ""

            End If

        ElseIf (msgResult = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()

    End Sub

    ''' <summary>
    ''' Rebuilds the tab control for level-1 users. The serial-number tab comes first, followed by
    ''' the general tab, and the serial tab's guidance text is filled in.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        Me.lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbCrLf & "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf & "e melhorar o nosso processo." & vbCrLf & vbCrLf & _
        "É muito importante que o número serial seja enviado corretamente" & vbCrLf & "para identificarmos os equipamentos irregulares." & vbCrLf & vbCrLf & _
        "Atenção:" & vbCrLf & vbCrLf & _
        "- Para equipamentos novos, envie o novo número serial" & vbCrLf & "  corretamente antes de registrar a calibração no ADLogger." & vbCrLf & vbCrLf & _
        "- Para equipamentos que já possuem um número serial válido" & vbCrLf & "  e serão calibrados novamente, mantenha o mesmo número serial." & vbCrLf & vbCrLf & _
        "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbCrLf & "  de AD não aceitáveis ou problemas no equipamento." & vbCrLf & vbCrLf & _
        "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbCrLf & "  estiver incorreto (pressione Cancelar ao final da calibração" & vbCrLf & "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Reads the calibration password and queues it as the 204 frame that
    ''' FunBln_WMB101_SendSenhaCalibrar looks for. The accepted value is stored in
    ''' gintSenhaCalibWMB101, which every other frame in this form embeds. A non-numeric or
    ''' out-of-range password resets it to 0, shows message 250 and queues nothing.
    ''' </summary>
    Private Sub cmdSendPasswordCal()

        Dim lngCounter As Long
        Dim strBuffer As String

        lngCounter = 0

        If (gintOnLineStatus And 1) Then
            Dim intSenha As Integer
            Dim strSenha As String
            Dim strSenhaHex As String
            intSenha = 0
            strSenha = ""
            strSenhaHex = ""
            getPassword(strSenha)

            If IsNumeric(strSenha) Then
                ' IsNumeric accepts decimals, so "12.7" passes the range check and becomes 13
                ' through CInt. The limit of 32767 keeps the value within two bytes.
                If (CDbl(strSenha) <= 32767 And CDbl(strSenha) >= 0) Then
                    intSenha = CInt(strSenha)
                    ' The password is split high byte first. For example, 300 gives Chr(1) &
                    ' Chr(44).
                    strSenhaHex = Chr(intSenha \ 256) & Chr(intSenha Mod 256)
                    gintSenhaCalibWMB101 = intSenha

                Else
                    gintSenhaCalibWMB101 = 0
                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation, Nothing)
                    strSenha = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWMB101 = 0
                MsgBox(GetStrings(250 + gintLanguage), vbExclamation, Nothing)
                strSenha = String.Empty
                Exit Sub
            End If

            lngCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngCounter))
            ' Function byte 0 and option 1 follow the password in this frame.
            strBuffer = Chr(gbytID) & "@" & strSenhaHex & Chr(0) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(CInt(lngCounter)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(lngCounter)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngCounter)).CommandIndex = 204
        End If
    End Sub

    ''' <summary>
    ''' Level-0 users see only the general tab.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Unlocks the screen according to frmADLogger.loggedLevel. Level 1 gets both tabs and level 0
    ''' only the general tab, and both enable Save and Reset. Any other level changes nothing, so
    ''' the calibration group stays hidden.
    ''' </summary>
    Private Sub liberarCalibração()

        If (frmADLogger.loggedLevel = 1) Then

            gbLogin.Visible = False
            gbAcesso.Visible = True

            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True

            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf (frmADLogger.loggedLevel = 0) Then

            gbLogin.Visible = False
            gbAcesso.Visible = True

            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True

            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Login needs both fields filled. A verified account only queues the password frame. The
    ''' screen unlocks later, when FunBln_WMB101_SendSenhaCalibrar gets an accepted reply.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        If (txtUsuario.Text <> "") And (txtSenha.Text <> "") Then

            Dim loggedin As Boolean

            loggedin = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If loggedin Then
                cmdSendPasswordCal()
            End If

        End If

    End Sub

End Class
