' Reads zero-calibration results from a WUC401 device over the program's communication link and
' shows each result in a text field on this form, colored by whether it lies within a tolerance.
' FunBln_WUC401_CalibrarZero works through eight steps. Each step builds an 8-character command
' from gbytID, the two bytes of gintSenhaCalibWUC401 and a step byte, sends it through
' MCO_FunboolEnvRecDado, checks the reply's CRC and decodes a signed 16-bit value from reply
' characters 8 and 9. FunBln_WUC401_CalibrarZeroVcc runs the same exchange for the txtZero250Vcc
' reading alone. Both functions show frmPrgBar and the main status bar while running, and hide
' them and clear the wait cursor on every exit path, including the On Error handler.
Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Calibração do WUC401"

#Region "Calibração de Zero"
    ''' <summary>
    ''' Returns True only when all eight steps get a decodable reply. The first failure returns
    ''' False and sends no later steps, while fields filled by earlier steps keep their new values.
    ''' pintTimeOut is passed unchanged to every MCO_FunboolEnvRecDado call.
    ''' </summary>
    Public Function FunBln_WUC401_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim i As Integer = 0
        Dim CmdRcvDado As String = ""

        FunBln_WUC401_CalibrarZero = False
        Application.UseWaitCursor = True

        ' From here any runtime error jumps to ERRO, which closes the progress form, hides the
        ' status bar and returns False. One example is Asc on an empty Mid result when a reply is
        ' shorter than 9 characters.
        On Error GoTo ERRO
        frmPrgBar.Show()
        sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        ' The range is 0 to 1 and the value is set to 1 before the first command, so the status
        ' bar shows full for the whole run rather than tracking the eight steps.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        Dim iFirmVersion As Integer = 0
        Dim iRevision As Integer = 0
        Dim iBuild As Integer = 0
        ' The values this call leaves in iFirmVersion and iRevision decide the upper limit in step
        ' 5. If they stay at 0, that limit is 35.
        FunGetFirmwareVersion(iFirmVersion, iRevision, iBuild)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngPrgBarIdx As Long = 0
        sub_RxTxImg(False)
        lngPrgBarIdx += 1
        sub_UpdatePrgBar(lngPrgBarIdx, False)
        'Status Message
        frmMain.sbStatusBar_Panel3.Value = lngPrgBarIdx

        Dim ComandoLength As Short = 0
        Dim i_WrteIdx As Integer = 0
        Dim strComando As String = ""

        ' Only these five fields are cleared. txtCorr20mA, txtZero250Vcc and txtZero5Aca keep
        ' their previous text until their own step gets a reply. Background colors are not reset
        ' either, so they show the last run's result until overwritten.
        Me.txtZero10V.Text = String.Empty
        Me.txtZero5V.Text = String.Empty
        Me.txtZero150mV.Text = String.Empty
        Me.txtZero75mV.Text = String.Empty
        Me.txtZero35mV.Text = String.Empty

        ' Steps run strictly in order from 1 to 8, with one command and one reply each. The step
        ' number selects both the command byte and the field the reply is written to. The 100 ms
        ' sleep spaces consecutive commands.
        For i_WrteIdx = 1 To 8
            Threading.Thread.Sleep(100)
            Select Case i_WrteIdx
                Case 1
                    ' Command layout: the device ID character, "@", the password high byte
                    ' (integer division by 256), the low byte (Mod 256), the step byte, then three
                    ' zero bytes. For example, a password value of 1000 yields characters 3 and
                    ' 232.
                    strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H1) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                Case 2
                    strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H2) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                    ' Steps 2 to 5 call MCO_Sub_Pausa after building the command and before
                    ' sending it, so the extra wait falls between the previous step's reply and
                    ' this step's request.
                    MCO_Sub_Pausa(3, Nothing)
                Case 3
                    strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H3) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                    MCO_Sub_Pausa(3, Nothing)
                Case 4
                    strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H4) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                    MCO_Sub_Pausa(3, Nothing)
                Case 5
                    strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H5) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                    MCO_Sub_Pausa(3, Nothing)
                ' Steps 6 to 8 get no pause beyond the 100 ms sleep at the top of the loop.
                Case 6
                    strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H6) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                Case 7
                    strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H19) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                Case 8
                    strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H1F) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            End Select
            ' The same length value of 11 is used for every step and is handed to
            ' MCO_FunboolEnvRecDado together with the command. Resetting CmdRcvDado keeps the
            ' previous step's reply from being decoded again if no new reply is written.
            ComandoLength = 11
            CmdRcvDado = ""

            ' This loop runs exactly once, so i is always 1. That value is the first argument to
            ' the send call, and it makes the i > 0 test at RODA_DE_NOVO always true, so a short
            ' reply ends the run instead of repeating it.
            For i = 1 To 1
                ' A failed exchange ends the run and returns False without a message box, unlike
                ' the CRC and short-reply paths.
                If MCO_FunboolEnvRecDado(CByte(i), strComando, CmdRcvDado, ComandoLength, False, pintTimeOut) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo ERRO_RETURN
                End If

                ' When gbytTipoConexao is below 2, pending window messages are processed after the
                ' exchange so the progress form and cursor can repaint. Other connection types
                ' skip this.
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If

                ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before MCO_funbool_ComparaCRC
                ' checks it, so the CRC test sees whatever that call leaves in CmdRcvDado.
                MCO_Sub_GeraCRC_TCP_Com(CmdRcvDado)
                ' A reply of 2 characters or fewer skips decoding and jumps to RODA_DE_NOVO, which
                ' shows message 99 and returns False.
                If (Len(CmdRcvDado) > 2) Then
                    If MCO_funbool_ComparaCRC(CmdRcvDado) = True Then
                        If Asc(Mid(CmdRcvDado, 2, 1)) <> &HC0 Then
                            Dim idata As Integer = 0
                            Select Case i_WrteIdx
                                Case 1 'Zero 10V
                                    ' Characters 8 and 9 form a big-endian unsigned value from 0
                                    ' to 65535. Values of 32768 or more are negative readings in
                                    ' two's complement, converted in the Else branch. Every step
                                    ' below uses this same decode.
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    If idata < 32768 Then
                                        If (idata < -100) Or idata > 100 Then
                                            ' The tolerance is -100 to 100 inclusive, and the
                                            ' number is shown whether or not it is in range. For
                                            ' example, bytes &H00,&H96 give 150, which is above
                                            ' 100, so the field turns DefColorError and still
                                            ' shows 150.
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = idata.ToString
                                    Else
                                        ' This converts the unsigned value to its signed form.
                                        ' Bytes &HFF,&HF6 give 65526, then (65536 - 65526) * -1 =
                                        ' -10, which is in range and colored DefColorOK. Bytes
                                        ' &HFF,&H00 give -256, which is colored as an error.
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or idata > 100 Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = idata.ToString
                                    End If
                                Case 2 'Zero 5V
                                    ' Step 2 uses the same decode and -100 to 100 range as step 1
                                    ' and writes to txtZero5V.
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    If idata < 32768 Then
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero5V.BackColor = DefColorError
                                        Else
                                            Me.txtZero5V.BackColor = DefColorOK
                                        End If
                                        Me.txtZero5V.Text = idata.ToString

                                    Else
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero5V.BackColor = DefColorError
                                        Else
                                            Me.txtZero5V.BackColor = DefColorOK
                                        End If
                                        Me.txtZero5V.Text = idata.ToString

                                    End If
                                Case 3 'Zero 150mV
                                    ' Step 3 uses the same decode and range and writes to
                                    ' txtZero150mV.
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    If idata < 32768 Then
                                        If (idata < -100) Or (idata > 100) Then
                                            Me.txtZero150mV.BackColor = DefColorError
                                        Else
                                            Me.txtZero150mV.BackColor = DefColorOK
                                        End If
                                        Me.txtZero150mV.Text = idata.ToString

                                    Else
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or (idata > 100) Then
                                            Me.txtZero150mV.BackColor = DefColorError
                                        Else
                                            Me.txtZero150mV.BackColor = DefColorOK
                                        End If
                                        Me.txtZero150mV.Text = idata.ToString

                                    End If
                                Case 4 'Zero 75mV
                                    ' Step 4 uses the same decode and range and writes to
                                    ' txtZero75mV.
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    If idata < 32768 Then
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero75mV.BackColor = DefColorError
                                        Else
                                            Me.txtZero75mV.BackColor = DefColorOK
                                        End If
                                        Me.txtZero75mV.Text = idata.ToString
                                    Else
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero75mV.BackColor = DefColorError
                                        Else
                                            Me.txtZero75mV.BackColor = DefColorOK
                                        End If
                                        Me.txtZero75mV.Text = idata.ToString
                                    End If
                                Case 5 'Zero 35mV
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    Dim iMaxValue As Integer = 0
                                    ' The upper limit for this channel follows the firmware read
                                    ' at the start: 135 when iFirmVersion > 1, or iFirmVersion = 1
                                    ' and iRevision >= 2, otherwise 35. The lower limit stays at -100.
                                    If (iFirmVersion > 1) Or (iFirmVersion = 1 And iRevision >= 2) Then
                                        iMaxValue = 135
                                    Else
                                        iMaxValue = 35
                                    End If
                                    If idata < 32768 Then
                                        ' Only the upper bound depends on firmware. For example, a
                                        ' reading of 100 is colored as an error on version 1.1,
                                        ' where the limit is 35, but as OK on version 1.2, where
                                        ' the limit is 135.
                                        If (idata < -100) Or idata > iMaxValue Then
                                            Me.txtZero35mV.BackColor = DefColorError
                                        Else
                                            Me.txtZero35mV.BackColor = DefColorOK
                                        End If
                                        Me.txtZero35mV.Text = idata.ToString
                                    Else
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or idata > iMaxValue Then
                                            Me.txtZero35mV.BackColor = DefColorError
                                        Else
                                            Me.txtZero35mV.BackColor = DefColorOK
                                        End If
                                        Me.txtZero35mV.Text = idata.ToString
                                    End If
                                Case 6 'Corrente 20mA
                                    ' Step 6 uses the same decode and -100 to 100 range and writes
                                    ' to txtCorr20mA.
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    If idata < 32768 Then
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtCorr20mA.BackColor = DefColorError
                                        Else
                                            Me.txtCorr20mA.BackColor = DefColorOK
                                        End If
                                        Me.txtCorr20mA.Text = idata.ToString
                                    Else
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtCorr20mA.BackColor = DefColorError
                                        Else
                                            Me.txtCorr20mA.BackColor = DefColorOK
                                        End If
                                        Me.txtCorr20mA.Text = idata.ToString
                                    End If
                                Case 7 'Zero 250Vcc
                                    ' Step 7 fills txtZero250Vcc. FunBln_WUC401_CalibrarZeroVcc
                                    ' performs this same exchange on its own.
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    If idata < 32768 Then
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero250Vcc.BackColor = DefColorError
                                        Else
                                            Me.txtZero250Vcc.BackColor = DefColorOK
                                        End If
                                        Me.txtZero250Vcc.Text = idata.ToString
                                    Else
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero250Vcc.BackColor = DefColorError
                                        Else
                                            Me.txtZero250Vcc.BackColor = DefColorOK
                                        End If
                                        Me.txtZero250Vcc.Text = idata.ToString
                                    End If
                                Case 8 'Zero 5Aca
                                    ' Step 8 is the last step. Once its reply is decoded, the
                                    ' loops end and the function reaches the success path.
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    If idata < 32768 Then
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero5Aca.BackColor = DefColorError
                                        Else
                                            Me.txtZero5Aca.BackColor = DefColorOK
                                        End If
                                        Me.txtZero5Aca.Text = idata.ToString
                                    Else
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero5Aca.BackColor = DefColorError
                                        Else
                                            Me.txtZero5Aca.BackColor = DefColorOK
                                        End If
                                        Me.txtZero5Aca.Text = idata.ToString
                                    End If
                                Case Else
                            End Select
                        Else
                            ' Rejecting the password ends the run and returns False without a
                            ' message box, unlike the CRC and short-reply failures.
                            If Asc(Mid(CmdRcvDado, 2, 1)) = &HC0 Then 'Senha Invalida
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                GoTo ERRO_RETURN
                            Else
                                ' Necessário para não travar tudo
                                GoTo RODA_DE_NOVO
                            End If
                        End If
                    Else
                        'Erro Crc
                        MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        ' After the CRC message (base index 106 offset by gintLanguage), the run
                        ' stops with False, and the remaining steps are not sent.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        GoTo ERRO_RETURN
                    End If
                Else
                    ' Necessário para não travar tudo
RODA_DE_NOVO:
                    ' Because i is always 1 here, this branch always runs. It shows message 99
                    ' (offset by gintLanguage) and returns False.
                    If i > 0 Then
                        MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        GoTo ERRO_RETURN
                    End If
                End If
            Next i
        Next i_WrteIdx
        ' This line is reached only after all eight steps have been decoded. Cleanup comes before
        ' the return value is set to True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WUC401_CalibrarZero = True
        Application.UseWaitCursor = False
        ' This turns off the error handler just before exiting. ERRO_RETURN is also where every
        ' failure jump lands, so nothing but Exit Function may follow it.
        On Error GoTo 0
ERRO_RETURN:
        Exit Function

ERRO:
        ' The handler repeats the cleanup that each failure path does. Resume ERRO_RETURN then
        ' clears the error and exits, with the return value still False.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Resume ERRO_RETURN
    End Function

    ''' <summary>
    ''' Runs only the txtZero250Vcc exchange from FunBln_WUC401_CalibrarZero, with the same command
    ''' byte, decode and -100 to 100 range. It follows the same cleanup rules and returns True only
    ''' if the reply is decoded.
    ''' </summary>
    Public Function FunBln_WUC401_CalibrarZeroVcc(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim i As Integer = 0
        Dim CmdRcvDado As String = ""

        FunBln_WUC401_CalibrarZeroVcc = False
        ' The return value starts False, and every early jump to ERRO_RETURN keeps it that way.
        Application.UseWaitCursor = True

        On Error GoTo ERRO
        frmPrgBar.Show()
        sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        Dim iFirmVersion As Integer = 0
        Dim iRevision As Integer = 0
        Dim iBuild As Integer = 0
        FunGetFirmwareVersion(iFirmVersion, iRevision, iBuild)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngPrgBarIdx As Long = 0
        sub_RxTxImg(False)
        lngPrgBarIdx += 1
        sub_UpdatePrgBar(lngPrgBarIdx, False)
        'Status Message
        frmMain.sbStatusBar_Panel3.Value = lngPrgBarIdx

        Dim ComandoLength As Short = 0
        Dim i_WrteIdx As Integer = 0
        Dim strComando As String = ""

        ' Only this field is cleared. Every other result on the form keeps its text and color.
        Me.txtZero250Vcc.Text = String.Empty

        ' Both loops run once, so this is a single command and reply exchange. i_WrteIdx is always
        ' 1, which selects the single Case below.
        For i_WrteIdx = 1 To 1
            Threading.Thread.Sleep(100)
            ' This uses the same byte layout as in the eight-step run: ID, "@", password high and
            ' low bytes, the step byte, then three zero bytes.
            strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H19) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            ComandoLength = 11
            CmdRcvDado = ""

            For i = 1 To 1
                ' A failed exchange returns False silently after hiding the progress form and
                ' status bar.
                If MCO_FunboolEnvRecDado(CByte(i), strComando, CmdRcvDado, ComandoLength, False, pintTimeOut) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo ERRO_RETURN
                End If

                ' Message processing happens only for gbytTipoConexao values below 2, as in the
                ' eight-step run.
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If

                MCO_Sub_GeraCRC_TCP_Com(CmdRcvDado)
                ' A reply of 2 characters or fewer goes to RODA_DE_NOVO, which shows message 99
                ' and returns False.
                If (Len(CmdRcvDado) > 2) Then
                    If MCO_funbool_ComparaCRC(CmdRcvDado) = True Then
                        If Asc(Mid(CmdRcvDado, 2, 1)) <> &HC0 Then

                            Select Case i_WrteIdx
                                Case 1 'Zero 250Vcc
                                    Dim idata As Integer = 0
                                    ' The big-endian decode is the same as above. Bytes &H00,&H32
                                    ' give 50, which is in range and colored DefColorOK, while
                                    ' &HFF,&H9C gives -100, which is still within the inclusive
                                    ' bound.
                                    idata = Asc(Mid(CmdRcvDado, 8, 1)) * 256 + Asc(Mid(CmdRcvDado, 9, 1))
                                    If idata < 32768 Then
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero250Vcc.BackColor = DefColorError
                                        Else
                                            Me.txtZero250Vcc.BackColor = DefColorOK
                                        End If
                                        Me.txtZero250Vcc.Text = idata.ToString
                                    Else
                                        ' A raw value of 32768 or more becomes negative here. For
                                        ' example, 65000 becomes -536, which is colored as an
                                        ' error.
                                        idata = (65536 - idata) * -1
                                        If (idata < -100) Or idata > 100 Then
                                            Me.txtZero250Vcc.BackColor = DefColorError
                                        Else
                                            Me.txtZero250Vcc.BackColor = DefColorOK
                                        End If
                                        Me.txtZero250Vcc.Text = idata.ToString
                                    End If
                                Case Else
                            End Select
                        Else
                            ' An invalid-password reply ends the run with False and no message.
                            If Asc(Mid(CmdRcvDado, 2, 1)) = &HC0 Then 'Senha Invalida
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                GoTo ERRO_RETURN
                            Else
                                ' Necessário para não travar tudo
                                GoTo RODA_DE_NOVO
                            End If
                        End If
                    Else
                        'Erro Crc
                        MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        ' After the CRC message, cleanup runs and the function returns False.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        GoTo ERRO_RETURN
                    End If
                Else
                    ' Necessário para não travar tudo
RODA_DE_NOVO:
                    ' Because i is always 1, this branch always reports message 99 and returns
                    ' False.
                    If i > 0 Then
                        MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        GoTo ERRO_RETURN
                    End If
                End If
            Next i
        Next i_WrteIdx
        ' This line is reached only after the single reply has been decoded. Cleanup comes before
        ' the return value is set to True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WUC401_CalibrarZeroVcc = True
        Application.UseWaitCursor = False
        ' This disables the error handler before exiting, matching the eight-step function.
        On Error GoTo 0
ERRO_RETURN:
        Exit Function

ERRO:
        ' Any runtime error, such as a reply too short to supply characters 8 and 9, lands here.
        ' The handler cleans up and resumes at ERRO_RETURN with False.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Resume ERRO_RETURN
    End Function
#End Region

#End Region
End Class
