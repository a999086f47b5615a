' Runs the calibration screen for a WMB101 device: it unlocks calibration with a numeric password,
' queues one command per calibration step, shows each returned value against its tolerance, and
' can record the results. The click handlers do not talk to the device themselves. Each one
' appends a frame to the shared gAsyncCmmdSend queue, tagged with a CommandIndex from 204 to 216.
' FunBln_WMB101_SendSenhaCalibrar and FunBln_WMB101_Calibrar do the actual send and receive, and
' SubAtualizaValorCalib colours the text boxes. Bit 1 of gintOnLineStatus must be set before
' anything is queued, and bit 8 marks that calibration is unlocked. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Public Class frmWMB101_Calibracao

    ''' <summary>
    ''' Closing the form undoes what unlocking did. The calibration menu entry is handed back to the
    ''' main form's menu and toolbar adjuster, and the calibration flag is cleared.
    ''' </summary>
    Private Sub frmWMB101_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Clears only bit 8 (the flag set after the password is accepted) and keeps the other
        ' bits. For example, a status of 9 (online plus unlocked) becomes 1.
        gintOnLineStatus = gintOnLineStatus And Not 8
    End Sub

    ''' <summary>
    ''' The form opens locked. Save and reset stay disabled until liberarCalibração enables them
    ''' after a successful password exchange.
    ''' </summary>
    Private Sub frmWMB101_Calibracao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Me.Size = New Size(864, 625)
        ' The default-parameters status starts in the error colour. Only SubAtualizaValorCalib
        ' case 9 turns it to OK.
        txtCmdPrmDefault.BackColor = DefColorError

    End Sub


    ''' <summary>
    ''' The form makes itself an MDI child of the main form's default instance and shows that
    ''' parent. Constructing it therefore also brings up the main window.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Finds every queued entry tagged 204, which cmdSendPasswordCal adds, and sends its frame
    ''' synchronously with retries. On an accepted reply it sets bit 8 and reveals the calibration
    ''' controls. It returns True only if it reaches the success path. Every failure path closes the
    ''' progress window, hides the status-bar progress bar and clears the wait cursor before
    ''' leaving.
    ''' </summary>
    Public Function FunBln_WMB101_SendSenhaCalibrar() As Boolean

        Dim bytIndex As Integer = 0
        Dim intIndex As Integer = 0
        Dim strBufferIn As String = ""
        Dim strBufferOut As String = ""

        ' Any runtime error jumps to fim, which only tidies up the UI. The return value stays
        ' whatever was last assigned.
        On Error GoTo fim

        FunBln_WMB101_SendSenhaCalibrar = False

        ' Scans the whole queue. If several entries are tagged 204, each one is sent in turn, and
        ' each success repeats the unlock steps.
        For intIndex = 0 To UBound(gAsyncCmmdSend)
            If gAsyncCmmdSend(intIndex).CommandIndex = 204 Then 'Enviar senha do equi 
                FunBln_WMB101_SendSenhaCalibrar = False

                ' Locks the controls and hides the calibration group while the exchange runs.
                ' liberarCalibração shows them again only on success.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                System.Windows.Forms.Application.UseWaitCursor = True

                gbCalibracao.Visible = False

                System.Windows.Forms.Application.UseWaitCursor = True


                'Mostrar tela de progresso
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                Call sub_EnableImg(True)
                Call frmPrgBar.imgRXOff.BringToFront()
                ' The progress display is set up for a single step (minimum 0, maximum 1), so the
                ' one increment below fills it completely.
                Call sub_SettingPartProg(1, 1)

                '----- Set Status Bar for Progress bar -----
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                Dim lngPrgBarcont As Long = 0
                Call sub_RxTxImg(False)
                lngPrgBarcont = lngPrgBarcont + 1
                Call sub_UpdatePrgBar(lngPrgBarcont, False)
                frmMain.sbStatusBar_Panel3.Value = lngPrgBarcont
                '-------------------------------------
                'Envia senha para habilitar calibração 
                strBufferOut = Nothing

                ' Sends the exact buffer that cmdSendPasswordCal built: the device ID, "@", the
                ' two password bytes and four trailing bytes.
                strBufferOut = gAsyncCmmdSend(intIndex).Buffer

                Dim intCmdLenght As Short = 0
                ' Passed as the length argument to MCO_FunboolEnvRecDado. FunBln_WMB101_Calibrar
                ' uses the same value.
                intCmdLenght = 9


                strBufferIn = ""
                ' Allows up to gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2
                ' it tries three times, and the error after the third failed attempt ends the
                ' function.
                For bytIndex = 1 To (gbytNumRetrans + 1)

                    ' A False from the transport aborts at once, with a lost-transmission message.
                    ' It is not retried.
                    If MCO_FunboolEnvRecDado(bytIndex, strBufferOut, strBufferIn, intCmdLenght, False, 0) = False Then
                        MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage)) 'TRANSMISSÃO PERDIDA
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    Else
                        ' Pumps the message loop only when gbytTipoConexao is below 2, so the UI
                        ' stays responsive for those connection types.
                        If gbytTipoConexao < 2 Then
                            System.Windows.Forms.Application.DoEvents()
                        End If
                        ' Runs the CRC helper on the received buffer before MCO_funbool_ComparaCRC
                        ' checks it. The order matters because the comparison follows this call.
                        Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

                        ' A reply of two bytes or fewer skips every check and falls through to the
                        ' retry test below, so it counts as a failed attempt.
                        If Len(strBufferIn) > 2 Then
                            If MCO_funbool_ComparaCRC(strBufferIn) Then
                                ' Any reply with a valid CRC is accepted, unless its second byte
                                ' is 192. A reply with 192 in that position falls through to the
                                ' retry test and is sent again.
                                If Not Asc(Mid(strBufferIn, 2, 1)) = 192 Then 'Se o comando não é CRC errado 

                                    Exit For

                                ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then

                                Else
                                    System.Windows.Forms.Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            Else
                                ' A CRC mismatch is not retried. It shows a message and leaves
                                ' with the function still False.
                                MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If

                    End If

                    ' Reached only when the attempt did not hit Exit For. Once the attempt counter
                    ' passes gbytNumRetrans, the sending error is shown and the function gives up.
                    If bytIndex > gbytNumRetrans Then 'ERRO_NO_ENVIO 
                        MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                '-----------------------

                FunBln_WMB101_SendSenhaCalibrar = True
                ' Sets bit 8 so other code can see that calibration is unlocked. The Or keeps the
                ' online bit 1 and the other bits. FormClosed clears it again.
                gintOnLineStatus = gintOnLineStatus Or 8

                ' Which tabs and controls appear depends on frmADLogger.loggedLevel, read in
                ' liberarCalibração.
                Call liberarCalibração()

                System.Windows.Forms.Application.UseWaitCursor = False

            End If

        Next intIndex

        Exit Function

' The error exit shares the same cleanup as the normal failure paths. The wait cursor is cleared
' last.
fim:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Queues frame 205, but only when bit 1 of the status is set. The command byte is 20, followed
    ''' by three zero bytes. Like every queueing handler here, it grows the array by one with ReDim
    ''' Preserve, so existing entries keep their order.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            ' The frame is ID, "@", password high byte, password low byte, command, parameter and
            ' two more bytes. For example, with password 1234 the two password bytes are Chr(4)
            ' and Chr(210), because 1234 \ 256 = 4 and 1234 Mod 256 = 210.
            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(20) & vbNullChar & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 205
        End If
    End Sub

    ''' <summary>
    ''' Sends one calibration frame synchronously and, on a valid reply, returns two 16-bit values
    ''' through the ByRef parameters: the measured value and the raw AD reading. The caller is
    ''' expected to pass them on to SubAtualizaValorCalib. After success it may also offer to log
    ''' the results when an AD log database path is set.
    ''' </summary>
    Public Function FunBln_WMB101_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim bytIndex As Integer = 0
        Dim strBufferIn As String = ""

        FunBln_WMB101_Calibrar = False

        System.Windows.Forms.Application.UseWaitCursor = True

        On Error GoTo fim

        'Mostrar tela de progresso
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        Call frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)

        '----- Set Status Bar for Progress bar -----
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngPrgBarcont As Long = 0
        Call sub_RxTxImg(False)
        lngPrgBarcont = lngPrgBarcont + 1
        Call sub_UpdatePrgBar(lngPrgBarcont, False)
        frmMain.sbStatusBar_Panel3.Value = lngPrgBarcont
        '-------------------------------------

        Dim intCmdLenght As Short = 0
        intCmdLenght = 9

        strBufferIn = ""
        ' The loop runs exactly once, so there is no retransmission here. pintTimeOut (2000 by
        ' default) is passed to the transport.
        For bytIndex = 1 To 1

            If MCO_FunboolEnvRecDado(bytIndex, pstrBuffer, strBufferIn, intCmdLenght, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

                If Len(strBufferIn) > 2 Then
                    If MCO_funbool_ComparaCRC(strBufferIn) Then
                        If Not Asc(Mid(strBufferIn, 2, 1)) = 192 Then 'Se o comando não é CRC errado 

                            ' Bytes 6–7 and 8–9 of the reply are read big-endian. For example,
                            ' bytes 0x01 and 0xF4 give 1 × 256 + 244 = 500. The value is in
                            ' hundredths, so 500 is shown as 5.00.
                            pintBufferIn = Asc(Mid(strBufferIn, 6, 1)) * 256 + Asc(Mid(strBufferIn, 7, 1))
                            pintBufferInAD = Asc(Mid(strBufferIn, 8, 1)) * 256 + Asc(Mid(strBufferIn, 9, 1))
                            Exit For

                        ElseIf Not Asc(Mid(strBufferIn, 2, 1)) = 192 Then

                        Else
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

            End If

            ' Here bytIndex is always at least 1. Any path that does not reach Exit For therefore
            ' ends with the sending error, including a short reply or a second byte of 192.
            If bytIndex > 0 Then 'ERRO_NO_ENVIO 
                MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WMB101_Calibrar = True

        System.Windows.Forms.Application.UseWaitCursor = False

        ' Logging is skipped when no AD log database path is configured. The function has already
        ' returned True by this point.
        If strADLogDBPath = "" Then
            Exit Function
        End If
        ' Called after every successful step. passDataADLogger itself does nothing until all eight
        ' result boxes hold text.
        Call passDataADLogger()

        Exit Function

fim:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Collects the eight calibration results from the text boxes. It asks the user whether
    ''' calibration succeeded, labels the run by the result colours, and passes everything to
    ''' frmADLogger.WMB101_ADLog together with the serial number and the firmware and software
    ''' versions.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim intStatus As Integer

        ' The check needs all eight boxes to be non-empty. The displayed-value boxes txtSpan5V,
        ' txtSpan10V, txtSpan4mA, txtSpan20mA and txtZeroEntTensao are not part of it, so only
        ' their AD counterparts are checked.
        If txtZeroEntTensao_AD.Text <> "" And txt1mAEntCorrente.Text <> "" And txtCalibrarSaidaTensao.Text <> "" And txtSpan20mA_AD.Text <> "" And txtSpan4mA_AD.Text <> "" And txtSpan10V_AD.Text <> "" And txtSpan5V_AD.Text <> "" And txtCaliSaidaCorrente.Text <> "" Then
            Dim intZero, intSpan10V, intSpan5V, intSaidaTensao, int1mA, intSpan4mA, intSpan20mA, intSaidaCorrente As Integer
            Dim resposta As DialogResult

            resposta = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                       "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                       "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                       "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                       "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Yes records status 1 and No records status 0. Cancel, including closing the dialog,
            ' which returns Cancel, writes nothing so the serial number can still be corrected.
            If resposta = DialogResult.Yes Then
                intStatus = 1
            ElseIf resposta = DialogResult.No Then
                intStatus = 0
            ElseIf resposta = DialogResult.Cancel Then
                Exit Sub
            End If

            Dim strCor As String
            ' The label is "VERDE" only if every one of the eight boxes has the OK colour. A
            ' single box in the error colour or in the control colour makes it "VERMELHO".
            If txtZeroEntTensao_AD.BackColor = DefColorOK And txt1mAEntCorrente.BackColor = DefColorOK And txtCalibrarSaidaTensao.BackColor = DefColorOK And txtSpan20mA_AD.BackColor = DefColorOK And txtSpan4mA_AD.BackColor = DefColorOK And txtSpan10V_AD.BackColor = DefColorOK And txtSpan5V_AD.BackColor = DefColorOK And txtCaliSaidaCorrente.BackColor = DefColorOK Then
                strCor = "VERDE"
            Else
                strCor = "VERMELHO"
            End If

            ' CInt parses with the current culture and rounds to the nearest integer, with halves
            ' going to even. For example, a box showing "9.98" is stored as 10. Boxes filled with
            ' pintValor / 100 therefore lose their decimals.
            intZero = CInt(txtZeroEntTensao_AD.Text)
            int1mA = CInt(txt1mAEntCorrente.Text)
            intSaidaTensao = CInt(txtCalibrarSaidaTensao.Text)
            intSpan20mA = CInt(txtSpan20mA_AD.Text)
            intSpan4mA = CInt(txtSpan4mA_AD.Text)
            intSpan10V = CInt(txtSpan10V_AD.Text)
            intSpan5V = CInt(txtSpan5V_AD.Text)
            intSaidaCorrente = CInt(txtCaliSaidaCorrente.Text)

            Dim intVersaoMaior As Integer = 0
            Dim intVersaoMenor As Integer = 0
            Dim intVersaoRevisao As Integer = 0
            Dim strFirmware As String = ""
            If Not FunGetFirmwareVersion(intVersaoMaior, intVersaoMenor, intVersaoRevisao) Then
                strFirmware = intVersaoMaior & "." & intVersaoMenor & "." & intVersaoRevisao
            Else
                strFirmware = ""
            End If

            ' Uses the application's assembly version in four parts, major.minor.build.revision.
            Dim strVersaoSoftware As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' The serial number comes from the numeric control, the same value
            ' cmdEnviarSerial_Click sends to the device.
            frmADLogger.WMB101_ADLog(CInt(nUDSerial.Value), intStatus, strCor, intZero, int1mA, intSaidaTensao, intSpan20mA, intSpan4mA, intSpan10V, intSpan5V, intSaidaCorrente, strFirmware, strVersaoSoftware)
        End If
    End Sub

    ''' <summary>
    ''' Queues frame 206 with command byte 1 and parameter 1. Its result is expected back in
    ''' SubAtualizaValorCalib case 8.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(1) & Chr(1) & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 206
        End If
    End Sub

    ''' <summary>
    ''' Queues frame 207 with command byte 2 and no parameter.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(2) & vbNullChar & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 207
        End If
    End Sub

    ''' <summary>
    ''' Shows one calibration result, chosen by pintIndex. pintValor is in hundredths and is
    ''' compared with a fixed target, with a tolerance of ±0.05, that is ±5 hundredths. For indexes
    ''' 1–4 and 8 it also checks the AD reading against a fixed window. Out-of-range results get the
    ''' error colour and the rest get the OK colour.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim sngDiferenca As Single = 0
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

        Dim intVersaoMaior As Integer = 0
        Dim intVersaoMenor As Integer = 0
        Dim intVersaoRevisao As Integer = 0
        Call FunGetFirmwareVersion(intVersaoMaior, intVersaoMenor, intVersaoRevisao)

        Select Case pintIndex
            Case 1
                ' The target here is 500. For example, 506 gives (500 − 506) / 100 = −0.06, which
                ' is outside ±0.05 and so shown as an error, while 504 gives −0.04, which is OK.
                ' The text shows 5.06 or 5.04.
                sngDiferenca = (500 - pintValor) / 100
                If sngDiferenca > 0.05 Or sngDiferenca < -0.05 Then
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If
                txtSpan5V.Text = pintValor / 100
                ' The AD window is inclusive, so 60779 and 62210 are both accepted. Values one
                ' outside either end are flagged.
                If pintValorAD < 60779 Or pintValorAD > 62210 Then
                    txtSpan5V_AD.BackColor = DefColorError
                Else
                    txtSpan5V_AD.BackColor = DefColorOK
                End If
                txtSpan5V_AD.Text = pintValorAD
            Case 2
                sngDiferenca = (1000 - pintValor) / 100
                If sngDiferenca > 0.05 Or sngDiferenca < -0.05 Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                txtSpan10V.Text = pintValor / 100
                ' Same rule with target 1000 and an AD window of 62739 to 63645.
                If pintValorAD < 62739 Or pintValorAD > 63645 Then
                    txtSpan10V_AD.BackColor = DefColorError
                Else
                    txtSpan10V_AD.BackColor = DefColorOK
                End If
                txtSpan10V_AD.Text = pintValorAD
            Case 3
                sngDiferenca = (400 - pintValor) / 100
                If sngDiferenca > 0.05 Or sngDiferenca < -0.05 Then
                    txtSpan4mA.BackColor = DefColorError
                Else
                    txtSpan4mA.BackColor = DefColorOK
                End If
                txtSpan4mA.Text = pintValor / 100
                ' Target 400, with the AD window 11908 to 12055.
                If pintValorAD < 11908 Or pintValorAD > 12055 Then
                    txtSpan4mA_AD.BackColor = DefColorError
                Else
                    txtSpan4mA_AD.BackColor = DefColorOK
                End If
                txtSpan4mA_AD.Text = pintValorAD
            Case 4
                sngDiferenca = (2000 - pintValor) / 100
                If sngDiferenca > 0.05 Or sngDiferenca < -0.05 Then
                    txtSpan20mA.BackColor = DefColorError
                Else
                    txtSpan20mA.BackColor = DefColorOK
                End If
                txtSpan20mA.Text = pintValor / 100
                ' Target 2000, with the AD window 59762 to 60368.
                If pintValorAD < 59762 Or pintValorAD > 60368 Then
                    txtSpan20mA_AD.BackColor = DefColorError
                Else
                    txtSpan20mA_AD.BackColor = DefColorOK
                End If
                txtSpan20mA_AD.Text = pintValorAD
            Case 5
                ' Case 5 uses the raw value with no scaling. Only exactly 0 is accepted, and the
                ' box shows the integer as received.
                sngDiferenca = pintValor
                If sngDiferenca > 0 Or sngDiferenca < 0 Then
                    txt1mAEntCorrente.BackColor = DefColorError
                Else
                    txt1mAEntCorrente.BackColor = DefColorOK
                End If
                txt1mAEntCorrente.Text = pintValor
            Case 6
                ' Output voltage result. Target 1000 with no AD check.
                sngDiferenca = (1000 - pintValor) / 100
                If sngDiferenca > 0.05 Or sngDiferenca < -0.05 Then
                    txtCalibrarSaidaTensao.BackColor = DefColorError
                Else
                    txtCalibrarSaidaTensao.BackColor = DefColorOK
                End If
                txtCalibrarSaidaTensao.Text = pintValor / 100
            Case 7
                ' Output current result. Target 2000 with no AD check.
                sngDiferenca = (2000 - pintValor) / 100
                If sngDiferenca > 0.05 Or sngDiferenca < -0.05 Then
                    txtCaliSaidaCorrente.BackColor = DefColorError
                Else
                    txtCaliSaidaCorrente.BackColor = DefColorOK
                End If
                txtCaliSaidaCorrente.Text = pintValor / 100
            Case 8
                ' Case 8 fixes the difference at 0, so txtZeroEntTensao always gets the OK colour.
                ' Only the AD reading can be flagged, and it must be exactly 0.
                sngDiferenca = 0
                If sngDiferenca > 0.05 Or sngDiferenca < -0.05 Then
                    txtZeroEntTensao.BackColor = DefColorError
                Else
                    txtZeroEntTensao.BackColor = DefColorOK
                End If
                txtZeroEntTensao.Text = pintValor / 100
                If pintValorAD < 0 Or pintValorAD > 0 Then
                    txtZeroEntTensao_AD.BackColor = DefColorError
                Else
                    txtZeroEntTensao_AD.BackColor = DefColorOK
                End If
                txtZeroEntTensao_AD.Text = pintValorAD
            ' Case 9 only confirms that the default-parameters command finished. It ignores both
            ' values and turns the status box to OK.
            Case 9
                txtCmdPrmDefault.BackColor = DefColorOK
                txtCmdPrmDefault.Text = "OK"
        End Select
    End Sub

    ''' <summary>
    ''' Queues frame 208 with command byte 3 and no parameter.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(3) & vbNullChar & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 208
        End If
    End Sub

    ''' <summary>
    ''' Queues frame 209 with command byte 5 and no parameter.
    ''' </summary>
    Private Sub cmdSpan4mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan4mA.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(5) & vbNullChar & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 209
        End If
    End Sub

    ''' <summary>
    ''' Queues frame 210 with command byte 6 and no parameter.
    ''' </summary>
    Private Sub cmdSpan20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan20mA.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(6) & vbNullChar & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 210
        End If
    End Sub

    ''' <summary>
    ''' Queues frame 211 with command byte 4 and parameter 1.
    ''' </summary>
    Private Sub cmd1mAEntCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1mAEntCorrente.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(4) & Chr(1) & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 211
        End If
    End Sub

    ''' <summary>
    ''' Queues frame 212 with command byte 7 and parameter 1.
    ''' </summary>
    Private Sub cmdCalibrarSaidaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalibrarSaidaTensao.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(7) & Chr(1) & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 212
        End If
    End Sub

    ''' <summary>
    ''' Queues frame 213 with command byte 8 and parameter 1.
    ''' </summary>
    Private Sub cmdCaliSaidaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaliSaidaCorrente.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(8) & Chr(1) & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 213
        End If
    End Sub

    ''' <summary>
    ''' Reading the serial number is handed off entirely to MDC_SubSendCmd11. This form adds nothing
    ''' to the queue for it.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        Call MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' Queues frame 214 with command byte 24 and parameter 1. The serial number goes in the last
    ''' two bytes.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            ' The serial number is split into high and low bytes. For example, 1000 gives Chr(3)
            ' and Chr(232), because 1000 \ 256 = 3 and 1000 Mod 256 = 232.
            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(24) & Chr(1) & Chr(CLng(nUDSerial.Value) \ 256) & Chr(CInt(nUDSerial.Value Mod 256))

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 214
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After a Yes, resets only the on-screen result boxes, both text and colour, back to their
    ''' blank state. No device command is queued, and txtCmdPrmDefault is left as it is.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim resposta As DialogResult
        resposta = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If resposta = DialogResult.Yes Then
            txt1mAEntCorrente.Text = String.Empty
            txt1mAEntCorrente.BackColor = SystemColors.Control
            txtCalibrarSaidaTensao.Text = String.Empty
            txtCalibrarSaidaTensao.BackColor = SystemColors.Control
            txtCaliSaidaCorrente.Text = String.Empty
            txtCaliSaidaCorrente.BackColor = SystemColors.Control
            txtSpan10V.Text = String.Empty
            txtSpan10V.BackColor = SystemColors.Control
            txtSpan10V_AD.Text = String.Empty
            txtSpan10V_AD.BackColor = SystemColors.Control
            txtSpan20mA.Text = String.Empty
            txtSpan20mA.BackColor = SystemColors.Control
            txtSpan20mA_AD.Text = String.Empty
            txtSpan20mA_AD.BackColor = SystemColors.Control
            txtSpan4mA.Text = String.Empty
            txtSpan4mA.BackColor = SystemColors.Control
            txtSpan4mA_AD.Text = String.Empty
            txtSpan4mA_AD.BackColor = SystemColors.Control
            txtSpan5V.Text = String.Empty
            txtSpan5V.BackColor = SystemColors.Control
            txtSpan5V_AD.Text = String.Empty
            txtSpan5V_AD.BackColor = SystemColors.Control
            txtZeroEntTensao.Text = String.Empty
            txtZeroEntTensao.BackColor = SystemColors.Control
            txtZeroEntTensao_AD.Text = String.Empty
            txtZeroEntTensao_AD.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Needs two confirmations, and the second is asked only when bit 1 is set. The frame is queued
    ''' as 216 with command byte 15 and parameter 1.
    ''' </summary>
    Private Sub cmdPrmDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrmDefault.Click
        Dim resposta As DialogResult
        resposta = MessageBox.Show("Deseja realmente enviar o comando Default?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If resposta = DialogResult.Yes Then
            Dim lngCmmdSeqOnLineComm As Long = 0
            Dim strBufferOut As String = ""

            If gintOnLineStatus And 1 Then
                If MsgBox("Este comando irá alterar os parâmetros de configuração existentes para os parâmetros Default! Após concluir esta etapa é recomendado fazer o upload de configuração para manter iguais as configurações do equipamento e do Garravel. Selecione 'SIM' para continuar ou 'NÃO' para sair.", vbYesNo + vbInformation) = vbNo Then
                    Exit Sub
                End If

                lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

                strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMB101 \ 256) & Chr(gintSenhaCalibWMB101 Mod 256) & Chr(15) & Chr(1) & vbNullChar & vbNullChar

                gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
                gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
                gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 216

                ' Blanks the status box so that the OK written by SubAtualizaValorCalib case 9
                ' shows this run's completion, not an earlier one.
                txtCmdPrmDefault.BackColor = SystemColors.Control
                txtCmdPrmDefault.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the logger modally, so this form waits until it is closed.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' The layout for level 1 users: the serial-number tab comes before the general tab, and the
    ''' explanatory text is filled in. Clearing first means a repeated call does not add the tabs
    ''' twice.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbCrLf & _
                            "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf & _
                            "e melhorar o nosso processo." & vbCrLf & _
                            vbCrLf & _
                            "É muito importante que o número serial seja enviado corretamente" & vbCrLf & _
                            "para identificarmos os equipamentos irregulares." & vbCrLf & _
                            vbCrLf & _
                            "Atenção:" & vbCrLf & _
                            vbCrLf & _
                            "- Para equipamentos novos, envie o novo número serial" & vbCrLf & _
                            "  corretamente antes de registrar a calibração no ADLogger." & vbCrLf & _
                            vbCrLf & _
                            "- Para equipamentos que já possuem um número serial válido" & vbCrLf & _
                            "  e serão calibrados novamente, mantenha o mesmo número serial." & vbCrLf & _
                            vbCrLf & _
                            "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbCrLf & _
                            "  de AD não aceitáveis ou problemas no equipamento." & vbCrLf & _
                            vbCrLf & _
                            "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbCrLf & _
                            "  estiver incorreto (pressione Cancelar ao final da calibração" & vbCrLf & _
                            "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Reads the password, checks it, stores it in gintSenhaCalibWMB101 for every later frame, and
    ''' queues the 204 frame that FunBln_WMB101_SendSenhaCalibrar looks for. Nothing is queued while
    ''' offline, that is, when bit 1 is clear.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lngCmmdSeqOnLineComm As Long = 0
        Dim strBufferOut As String = ""

        If gintOnLineStatus And 1 Then
            Dim intSenha As Integer = 0
            Dim strSenha As String = ""
            Dim strPassword As String = String.Empty

            Call getPassword(strPassword)

            ' Non-numeric input and values outside 0 to 32767 reset the stored password to 0, show
            ' a message and queue nothing. The range keeps the high byte at 127 or below.
            If IsNumeric(strPassword) Then
                If CDbl(strPassword) <= 32767 And CDbl(strPassword) >= 0 Then
                    intSenha = CInt(strPassword)
                    ' The same big-endian split as the other frames. Here the position after the
                    ' two password bytes carries a zero byte instead of a command, with parameter
                    ' 1 after it.
                    strSenha = Chr(intSenha \ 256) & Chr(intSenha Mod 256)
                    gintSenhaCalibWMB101 = intSenha
                Else
                    gintSenhaCalibWMB101 = 0
                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                    strPassword = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWMB101 = 0
                MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                strPassword = String.Empty
                Exit Sub
            End If

            lngCmmdSeqOnLineComm = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmmdSeqOnLineComm)

            strBufferOut = Chr(gbytID) & "@" & strSenha & vbNullChar & Chr(1) & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngCmmdSeqOnLineComm).Buffer = strBufferOut
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).TimeOut = 1000
            gAsyncCmmdSend(lngCmmdSeqOnLineComm).CommandIndex = 204
        End If
    End Sub

    ''' <summary>
    ''' The layout for level 0 users: only the general tab is shown.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Shows the calibration controls for logger levels 1 and 0 only, and the two differ only in
    ''' which tabs appear. For any other level the login group stays visible and calibration stays
    ''' hidden, even though bit 8 has already been set.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            Call ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            Call ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' And and AndAlso have the same precedence and are evaluated left to right, so
        ' verificarCadastro runs only when both the user and password boxes are filled in. Only a
        ' successful check leads to the password being queued.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" AndAlso frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
            Call cmdSendPasswordCal()
        End If
    End Sub

End Class
