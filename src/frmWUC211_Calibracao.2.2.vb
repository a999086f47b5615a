' Runs the calibration exchanges between this form and the connected equipment. Each exchange
' builds a short command frame, sends it and reads numeric results from the reply. Results go into
' text boxes, coloured DefColorOK or DefColorError by a fixed acceptance range per channel. After
' a successful full calibration, passDataADLogger reads those boxes back, asks the operator to
' confirm, and hands the values to frmADLogger. The save button does not send anything directly;
' it appends a command to the global gAsyncCmmdSend queue.
Option Compare Text

Imports DevExpress

Partial Public Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends pstrBuffer as command 9 to equipment ID 1 and returns True only when a reply passes
    ''' the length, CRC and status checks. In that case two 16-bit values are unpacked from it into
    ''' pintBufferIn and pintBufferInAD. Every exit path closes frmPrgBar, hides the status-bar
    ''' progress panel and clears the wait cursor. Otherwise the form would stay in its busy state.
    ''' </summary>
    Public Function FunBln_WUC211_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim intIDEquipto As Integer
        Dim strBufferOut As String
        Dim i As Integer

        strBufferOut = ""
        FunBln_WUC211_Calibrar = False
        ' The wait cursor is set before the error handler is armed. The handler and every early
        ' exit reset it.
        Application.UseWaitCursor = True
        On Error GoTo SAIDA_ERRO
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        Call sub_SettingPartProg(1, 1)

        ' The status-bar progress runs from 0 to 1, so the single step below fills it completely.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim NbrBytes As Long = 0
        Call sub_RxTxImg()
        NbrBytes = NbrBytes + 1
        Call sub_UpdatePrgBar(CInt(NbrBytes))
        frmMain.sbStatusBar_Panel3.Value = CInt(NbrBytes)
        Dim shtComando As Short

        shtComando = 9
        strBufferOut = ""

        ' The loop body runs exactly once, with intIDEquipto = 1.
        For i = 1 To 1
            intIDEquipto = i
            ' A failed send/receive returns False with no message to the user.
            If MCO_FunboolEnvRecDado(intIDEquipto, pstrBuffer, strBufferOut, shtComando, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                ' The reply is passed through MCO_Sub_GeraCRC_TCP_Com before
                ' MCO_funbool_ComparaCRC checks it. A reply of two bytes or fewer skips the CRC
                ' check and goes to the message in the outer Else.
                MCO_Sub_GeraCRC_TCP_Com(strBufferOut)
                If Len(strBufferOut) > 2 Then
                    If MCO_funbool_ComparaCRC(strBufferOut) = True Then
                        ' When the second reply byte is 192, the function returns False silently
                        ' and no values are written to the ByRef arguments.
                        If Asc(Mid(strBufferOut, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        Else
                            ' Big-endian unpack: bytes 6 and 7 form the first value and bytes 8
                            ' and 9 the second. For example, bytes 1 and 44 give 1*256+44 = 300.
                            pintBufferIn = Asc(Mid(strBufferOut, 6, 1)) * 256 + Asc(Mid(strBufferOut, 7, 1))
                            pintBufferInAD = Asc(Mid(strBufferOut, 8, 1)) * 256 + Asc(Mid(strBufferOut, 9, 1))
                            Exit For

                        End If
                    Else
                        ' The message text is chosen by a base index plus gintLanguage. A CRC
                        ' mismatch returns False after showing it.
                        MsgBox(GetStrings((106 + gintLanguage)), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    If i > 0 Then
                        ' Shown for a reply of two bytes or fewer; the function then returns
                        ' False.
                        MsgBox(GetStrings((99 + gintLanguage)), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' The result is set to True before the logger step. Whatever passDataADLogger does,
        ' including the operator pressing Cancel there, does not change the success already
        ' reported.
        FunBln_WUC211_Calibrar = True
        Application.UseWaitCursor = False
        ' Logging to the AD logger only happens when strADLogDBPath holds a path.
        If strADLogDBPath = "" Then
            Exit Function
        Else
            passDataADLogger()
        End If
        Exit Function
' Any runtime error jumps here and leaves the return value False. The handler only restores the
' UI.
SAIDA_ERRO:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function
    ''' <summary>
    ''' Collects the calibration readings shown on the form and records them through frmADLogger,
    ''' branching on the equipment ID returned by Sub_GetIDandNomeEqui. For ID 24, twelve fields are
    ''' logged; for ID 25, thirteen are logged, adding txtSpanADSA2. Any other ID logs nothing.
    ''' </summary>
    Private Sub passDataADLogger()
        'Passar dados para a base do Logger de AD

        Dim vZero10V, vZero5V, vZero100mV, vZeroCurr0mA, vZeroCurr4mA, vSpanAD10V, vSpanAD5V, vSpanAD44mV, vSpanAD20mA, vSpanADSA1, vSpanADSA2, vZeroPT100, vSpanPT100 As Integer
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        Dim ValidadoOK As Integer
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
        If intID = 24 Then
            ' Every one of the twelve fields must hold text, otherwise nothing is logged and no
            ' question is asked.
            If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero100mV.Text <> "" And txtZeroCurr0mA.Text <> "" And txtZeroCurr4mA.Text <> "" And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanADSA1.Text <> "" And txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD700mV.Text <> "" Then
                Dim resposta As DialogResult
                resposta = Nothing
                ' Yes records ValidadoOK = 1 and No records 0. Cancel leaves without logging
                ' anything.
                resposta = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If resposta = DialogResult.Yes Then
                    ValidadoOK = 1
                ElseIf resposta = DialogResult.No Then
                    ValidadoOK = 0
                ElseIf resposta = DialogResult.Cancel Then
                    Exit Sub
                End If
                Dim AD_Status As String
                ' "VERDE" only when every field's background is DefColorOK, meaning each reading
                ' fell inside its range. A single out-of-range field gives "VERMELHO".
                If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero100mV.BackColor = DefColorOK And txtZeroCurr0mA.BackColor = DefColorOK And txtZeroCurr4mA.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanADSA1.BackColor = DefColorOK And txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD700mV.BackColor = DefColorOK Then
                    AD_Status = "VERDE"
                Else : AD_Status = "VERMELHO"
                End If
                ' CInt parses the text shown in each box. Non-numeric text raises an error, which
                ' this Sub does not handle itself.
                vZero10V = CInt(txtZero10V.Text)
                vZero5V = CInt(txtZero5V.Text)
                vZero100mV = CInt(txtZero100mV.Text)
                vZeroCurr0mA = CInt(txtZeroCurr0mA.Text)
                vZeroCurr4mA = CInt(txtZeroCurr4mA.Text)
                vSpanAD10V = CInt(txtSpanAD10V.Text)
                vSpanAD5V = CInt(txtSpanAD5V.Text)
                vSpanAD44mV = CInt(txtSpanAD44mV.Text)
                vSpanAD20mA = CInt(txtSpanCorrenteAD_20mA_C1.Text)
                vSpanADSA1 = CInt(txtSpanADSA1.Text)
                vZeroPT100 = CInt(txtZeroPT100AD_C1.Text)
                vSpanPT100 = CInt(txtSpanPT100_AD700mV.Text)
                Dim AD_FwVer_maior As Integer = 0
                Dim AD_FwVer_minor As Integer = 0
                Dim AD_FwVer_Build As Integer = 0
                Dim AD_FwVer As String = ""
                ' When FunGetFirmwareVersion returns False, the three parts are joined with dots,
                ' e.g. 2, 1 and 7 give "2.1.7". Otherwise an empty string is logged.
                If FunGetFirmwareVersion(AD_FwVer_maior, AD_FwVer_minor, AD_FwVer_Build) = False Then
                    AD_FwVer = AD_FwVer_maior & "." & AD_FwVer_minor & "." & AD_FwVer_Build
                Else
                    AD_FwVer = ""
                End If
                Dim AD_SoftVersion As String
                AD_SoftVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
                ' The serial number comes from the nUDSerial spinner, converted to Integer.
                frmADLogger.WUC201_ADLog(CInt(nUDSerial.Value), ValidadoOK, AD_Status, vZero10V, vZero5V, vZero100mV, vZeroCurr0mA, vZeroCurr4mA, vSpanAD10V, vSpanAD5V, vSpanAD44mV, vSpanAD20mA, vSpanADSA1, vZeroPT100, vSpanPT100, AD_FwVer, AD_SoftVersion)
            End If

        ElseIf intID = 25 Then
            ' Same flow as the ID 24 branch, but txtSpanADSA2 must also be filled and DefColorOK
            ' for a "VERDE" status.
            If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero100mV.Text <> "" And txtZeroCurr0mA.Text <> "" And txtZeroCurr4mA.Text <> "" And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanADSA1.Text <> "" And txtSpanADSA2.Text <> "" And txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD700mV.Text <> "" Then
                Dim resposta As DialogResult
                resposta = Nothing
                resposta = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If resposta = DialogResult.Yes Then
                    ValidadoOK = 1
                ElseIf resposta = DialogResult.No Then
                    ValidadoOK = 0
                ElseIf resposta = DialogResult.Cancel Then
                    Exit Sub
                End If
                Dim AD_Status As String
                If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero100mV.BackColor = DefColorOK And txtZeroCurr0mA.BackColor = DefColorOK And txtZeroCurr4mA.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanADSA1.BackColor = DefColorOK And txtSpanADSA2.BackColor = DefColorOK And txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD700mV.BackColor = DefColorOK Then
                    AD_Status = "VERDE"
                Else : AD_Status = "VERMELHO"
                End If
                vZero10V = CInt(txtZero10V.Text)
                vZero5V = CInt(txtZero5V.Text)
                vZero100mV = CInt(txtZero100mV.Text)
                vZeroCurr0mA = CInt(txtZeroCurr0mA.Text)
                vZeroCurr4mA = CInt(txtZeroCurr4mA.Text)
                vSpanAD10V = CInt(txtSpanAD10V.Text)
                vSpanAD5V = CInt(txtSpanAD5V.Text)
                vSpanAD44mV = CInt(txtSpanAD44mV.Text)
                vSpanAD20mA = CInt(txtSpanCorrenteAD_20mA_C1.Text)
                vSpanADSA1 = CInt(txtSpanADSA1.Text)
                vSpanADSA2 = CInt(txtSpanADSA2.Text)
                vZeroPT100 = CInt(txtZeroPT100AD_C1.Text)
                vSpanPT100 = CInt(txtSpanPT100_AD700mV.Text)
                Dim AD_FwVer_maior As Integer = 0
                Dim AD_FwVer_minor As Integer = 0
                Dim AD_FwVer_Build As Integer = 0
                Dim AD_FwVer As String = ""
                If FunGetFirmwareVersion(AD_FwVer_maior, AD_FwVer_minor, AD_FwVer_Build) = False Then
                    AD_FwVer = AD_FwVer_maior & "." & AD_FwVer_minor & "." & AD_FwVer_Build
                Else
                    AD_FwVer = ""
                End If
                Dim AD_SoftVersion As String
                AD_SoftVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
                ' WUC211_ADLog takes vSpanADSA2 as an extra argument, after vSpanADSA1.
                frmADLogger.WUC211_ADLog(CInt(nUDSerial.Value), ValidadoOK, AD_Status, vZero10V, vZero5V, vZero100mV, vZeroCurr0mA, vZeroCurr4mA, vSpanAD10V, vSpanAD5V, vSpanAD44mV, vSpanAD20mA, vSpanADSA1, vSpanADSA2, vZeroPT100, vSpanPT100, AD_FwVer, AD_SoftVersion)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the four zero channels (10V, 5V, 100mV, 0mA) with sub-commands 1 to 4. Each reading
    ''' goes through FunBln_WUC211_CalibrarFloat and is placed in its text box, coloured by range.
    ''' The function returns True once the loop finishes, even when individual readings failed. It
    ''' returns False only through the error handler.
    ''' </summary>
    Public Function FunBln_WUC211_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        FunBln_WUC211_CalibrarZero = False
        Application.UseWaitCursor = True
        On Error GoTo SAIDA_ERRO
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        Dim MajorSwVersion As Integer = 0
        Dim MinorSwVersion As Integer = 0
        Dim CoreSwVersion As Integer = 0
        FunGetFirmwareVersion(MajorSwVersion, MinorSwVersion, CoreSwVersion)
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim NbrBytes As Long = 0
        Call sub_RxTxImg()
        NbrBytes = NbrBytes + 1
        Call sub_UpdatePrgBar(CInt(NbrBytes))
        frmMain.sbStatusBar_Panel3.Value = CInt(NbrBytes)
        Dim nRead As Integer = 0
        Dim strBuffer As String = ""
        ' The boxes are cleared first, so a channel whose reading fails is left empty. An empty
        ' box later prevents passDataADLogger from logging.
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero100mV.Text = String.Empty
        txtZeroCurr0mA.Text = String.Empty
        For nRead = 1 To 4
            ' A 100 ms pause precedes every request.
            System.Threading.Thread.Sleep(100)
            Select Case nRead
                Case 1
                    ' Frame layout: equipment ID byte, "@", the calibration password as high then
                    ' low byte, the sub-command, then two zero bytes. For example, a password of
                    ' 1000 is sent as bytes 3 and 232.
                    strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(&H1) & Chr(0) & Chr(0)
                Case 2
                    strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(&H2) & Chr(0) & Chr(0)
                    ' Readings 2 and 3 also call MCO_Sub_Pausa(3) after building the frame and
                    ' before sending it.
                    MCO_Sub_Pausa(3)
                Case 3
                    strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(&H3) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3)
                Case 4
                    strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(&H4) & Chr(0) & Chr(0)
            End Select
            Dim intBufferIn As Single = 0
            ' When the exchange fails, this channel keeps its empty text and previous colour, and
            ' the loop moves on to the next channel.
            If Me.FunBln_WUC211_CalibrarFloat(strBuffer, intBufferIn, pintTimeOut) = True Then
                Select Case nRead
                    Case 1
                        ' Bounds are inclusive: 82 and 97 pass, 81.9 or 97.1 are flagged with
                        ' DefColorError.
                        If intBufferIn < 82 Or intBufferIn > 97 Then
                            txtZero10V.BackColor = DefColorError
                        Else
                            txtZero10V.BackColor = DefColorOK
                        End If
                        txtZero10V.Text = intBufferIn.ToString
                    Case 2
                        If intBufferIn < 162 Or intBufferIn > 189 Then
                            txtZero5V.BackColor = DefColorError
                        Else
                            txtZero5V.BackColor = DefColorOK
                        End If
                        txtZero5V.Text = intBufferIn.ToString
                    Case 3
                        If intBufferIn < 660 Or intBufferIn > 757 Then
                            txtZero100mV.BackColor = DefColorError
                        Else
                            txtZero100mV.BackColor = DefColorOK
                        End If
                        txtZero100mV.Text = intBufferIn.ToString
                    Case 4
                        If intBufferIn < 27 Or intBufferIn > 32 Then
                            txtZeroCurr0mA.BackColor = DefColorError
                        Else
                            txtZeroCurr0mA.BackColor = DefColorOK
                        End If
                        txtZeroCurr0mA.Text = intBufferIn.ToString
                    Case 5
                        If intBufferIn < 24667 Or intBufferIn > 28633 Then
                            txtZeroCurr4mA.BackColor = DefColorError
                        Else
                            txtZeroCurr4mA.BackColor = DefColorOK
                        End If
                End Select

            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC211_CalibrarZero = True
        Application.UseWaitCursor = False
        Exit Function
SAIDA_ERRO:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Reads the 4mA zero channel alone with sub-command 5, using the same frame layout as
    ''' FunBln_WUC211_CalibrarZero. It returns True only when that single reading succeeds. Unlike
    ''' the four-channel routine, a failed exchange returns False at once.
    ''' </summary>
    Public Function FunBln_WUC211_CalibrarZero4mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        FunBln_WUC211_CalibrarZero4mA = False
        Application.UseWaitCursor = True
        On Error GoTo SAIDA_ERRO
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        Dim MajorSwVersion As Integer = 0
        Dim MinorSwVersion As Integer = 0
        Dim CoreSwVersion As Integer = 0
        FunGetFirmwareVersion(MajorSwVersion, MinorSwVersion, CoreSwVersion)
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim NbrBytes As Long = 0
        Call sub_RxTxImg()
        NbrBytes = NbrBytes + 1
        Call sub_UpdatePrgBar(CInt(NbrBytes))
        frmMain.sbStatusBar_Panel3.Value = CInt(NbrBytes)
        Dim nRead As Integer = 0
        Dim strBuffer As String = ""
        ' The box is cleared before reading, so a failed exchange leaves it empty.
        txtZeroCurr4mA.Text = String.Empty
        For nRead = 1 To 1
            System.Threading.Thread.Sleep(100)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(&H5) & Chr(0) & Chr(0)
            Dim intBufferIn As Single = 0
            If Me.FunBln_WUC211_CalibrarFloat(strBuffer, intBufferIn, pintTimeOut) = True Then
                ' The acceptance range is 24667 to 28633 inclusive. The value is shown whether or
                ' not it is in range.
                If intBufferIn < 24667 Or intBufferIn > 28633 Then
                    txtZeroCurr4mA.BackColor = DefColorError
                Else
                    txtZeroCurr4mA.BackColor = DefColorOK
                End If
                txtZeroCurr4mA.Text = intBufferIn.ToString
            Else
                ' The failure path restores the cursor and the progress UI and returns False.
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function

            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC211_CalibrarZero4mA = True
        Application.UseWaitCursor = False

        Exit Function
SAIDA_ERRO:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Queues the save command (sub-command &amp;HF) for asynchronous sending instead of sending it
    ''' here. Nothing is queued unless bit 0 of gintOnLineStatus is set.
    ''' </summary>
    Private Sub cmdSalvar_Click(sender As Object, e As EventArgs) Handles cmdSalvar.Click
        Dim lngIndex As Long
        Dim strBufferOut As String
        lngIndex = 0
        strBufferOut = ""
        If (gintOnLineStatus And 1) Then
            ' Appends one slot to the end of gAsyncCmmdSend. ReDim Preserve keeps the entries
            ' already queued, so commands are sent in the order they were added.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' Same frame layout as the calibration reads: ID, "@", password high and low bytes,
            ' sub-command, two zero bytes.
            strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(&HF) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngIndex).Buffer = strBufferOut
            ' Each queued entry carries its own timeout of 1000 and the CommandIndex 1206
            ' alongside the raw frame.
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 1206
        End If
    End Sub


End Class
