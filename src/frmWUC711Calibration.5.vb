' Records the zero calibration of a device and logs the calibration results.
' FunBln_WUI211_CalibrarZero sends numbered command frames over the device link, decodes a signed
' 16-bit reading from each reply, and writes it into one of four zero text boxes, colouring the
' box DefColorOK or DefColorError by range. passDataADLogger later reads the Text and BackColor of
' those boxes and 23 others, asks the operator to confirm, and passes everything with firmware and
' software versions to frmADLogger.WUC711_ADLog. The boxes therefore carry state between the two
' routines, and a zero run has to fill its boxes before logging can happen.
Option Compare Text

Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless all 27 zero and span boxes hold text. The method then collects the
    ''' operator's verdict, a colour verdict, the parsed values and version strings, and sends them
    ''' to the logger in one call. Every box must hold integer text, because CInt converts each box
    ''' without a check.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim Zero_10V As Integer
        Dim Zero_5V As Integer
        Dim Zero_88mV As Integer
        Dim Zero_44mV As Integer
        Dim Span_AD_44mV As Integer
        Dim Span_AD_88mV As Integer
        Dim Span_AD_10V As Integer
        Dim Span_AD_5V As Integer
        Dim ZeroCorrenteAD_20mA_C1 As Integer
        Dim SpanCorrenteAD_20mA_C1 As Integer
        Dim SpanCorrenteAD_20mA_C2 As Integer
        Dim SpanCorrenteAD_20mA_C3 As Integer
        Dim SpanCorrenteAD_20mA_C4 As Integer
        Dim SpanCorrenteAD_20mA_C5 As Integer
        Dim SpanCorrenteAD_20mA_C6 As Integer
        Dim SpanCorrenteAD_20mA_C7 As Integer
        Dim SpanCorrenteAD_20mA_C8 As Integer
        Dim SpanCorrenteAD_20mA_C9 As Integer
        Dim SpanCorrenteAD_20mA_C10 As Integer
        Dim SpanCorrenteAD_20mA_C11 As Integer
        Dim SpanCorrenteAD_20mA_C12 As Integer
        Dim SpanCorrenteAD_20mA_C13 As Integer
        Dim SpanCorrenteAD_20mA_C14 As Integer
        Dim SpanCorrenteAD_20mA_C15 As Integer
        Dim SpanCorrenteAD_20mA_C16 As Integer
        Dim ZeroPT100AD_C1 As Integer
        Dim SpanPT100_AD_620mV As Integer
        Dim result As System.Windows.Forms.DialogResult
        Dim success As Integer


        ' These are non-short-circuit And operators, so every box is tested. One empty box, such
        ' as a zero box cleared by a failed FunBln_WUI211_CalibrarZero run, skips the whole method
        ' without any message.
        If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero88mV.Text <> "" And txtZero44mV.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanAD88mV.Text <> "" And _
            txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtZeroCorrenteAD_20mA_C1.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanCorrenteAD_20mA_C2.Text <> "" And _
            txtSpanCorrenteAD_20mA_C3.Text <> "" And txtSpanCorrenteAD_20mA_C4.Text <> "" And txtSpanCorrenteAD_20mA_C5.Text <> "" And txtSpanCorrenteAD_20mA_C6.Text <> "" And _
            txtSpanCorrenteAD_20mA_C7.Text <> "" And txtSpanCorrenteAD_20mA_C8.Text <> "" And txtSpanCorrenteAD_20mA_C9.Text <> "" And txtSpanCorrenteAD_20mA_C10.Text <> "" And _
            txtSpanCorrenteAD_20mA_C11.Text <> "" And txtSpanCorrenteAD_20mA_C12.Text <> "" And txtSpanCorrenteAD_20mA_C13.Text <> "" And txtSpanCorrenteAD_20mA_C14.Text <> "" And _
            txtSpanCorrenteAD_20mA_C15.Text <> "" And txtSpanCorrenteAD_20mA_C16.Text <> "" And txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD620mV.Text <> "" Then

            ' The dialog only offers Yes, No and Cancel. Yes gives success = 1, No gives success =
            ' 0, and Cancel returns before anything is parsed or logged.
            result = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                     "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                     "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                     "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                     "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                success = 1
            ElseIf result = Windows.Forms.DialogResult.No Then
                success = 0
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim resultcalib As String
            ' The colour verdict is independent of the operator's answer. It is "VERDE" only when
            ' all 27 boxes have BackColor DefColorOK, and one box coloured DefColorError by a
            ' range check gives "VERMELHO". A run can therefore log success = 1 together with
            ' "VERMELHO".
            If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero88mV.BackColor = DefColorOK And txtZero44mV.BackColor = DefColorOK And _
                txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And _
                txtZeroCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And _
                txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And _
                txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And _
                txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK And _
                txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK And _
                txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK And txtZeroPT100AD_C1.BackColor = DefColorOK And _
                txtSpanPT100_AD620mV.BackColor = DefColorOK Then
                resultcalib = "VERDE"
            Else
                resultcalib = "VERMELHO"
            End If


            ' The parse happens after the dialog, so a box that CInt cannot convert raises its
            ' error only after the operator has answered.
            Zero_10V = CInt(txtZero10V.Text)
            Zero_5V = CInt(txtZero5V.Text)
            Zero_88mV = CInt(txtZero88mV.Text)
            Zero_44mV = CInt(txtZero44mV.Text)
            Span_AD_44mV = CInt(txtSpanAD44mV.Text)
            Span_AD_88mV = CInt(txtSpanAD88mV.Text)
            Span_AD_10V = CInt(txtSpanAD10V.Text)
            Span_AD_5V = CInt(txtSpanAD5V.Text)
            ZeroCorrenteAD_20mA_C1 = CInt(txtZeroCorrenteAD_20mA_C1.Text)
            SpanCorrenteAD_20mA_C1 = CInt(txtSpanCorrenteAD_20mA_C1.Text)
            SpanCorrenteAD_20mA_C2 = CInt(txtSpanCorrenteAD_20mA_C2.Text)
            SpanCorrenteAD_20mA_C3 = CInt(txtSpanCorrenteAD_20mA_C3.Text)
            SpanCorrenteAD_20mA_C4 = CInt(txtSpanCorrenteAD_20mA_C4.Text)
            SpanCorrenteAD_20mA_C5 = CInt(txtSpanCorrenteAD_20mA_C5.Text)
            SpanCorrenteAD_20mA_C6 = CInt(txtSpanCorrenteAD_20mA_C6.Text)
            SpanCorrenteAD_20mA_C7 = CInt(txtSpanCorrenteAD_20mA_C7.Text)
            SpanCorrenteAD_20mA_C8 = CInt(txtSpanCorrenteAD_20mA_C8.Text)
            SpanCorrenteAD_20mA_C9 = CInt(txtSpanCorrenteAD_20mA_C9.Text)
            SpanCorrenteAD_20mA_C10 = CInt(txtSpanCorrenteAD_20mA_C10.Text)
            SpanCorrenteAD_20mA_C11 = CInt(txtSpanCorrenteAD_20mA_C11.Text)
            SpanCorrenteAD_20mA_C12 = CInt(txtSpanCorrenteAD_20mA_C12.Text)
            SpanCorrenteAD_20mA_C13 = CInt(txtSpanCorrenteAD_20mA_C13.Text)
            SpanCorrenteAD_20mA_C14 = CInt(txtSpanCorrenteAD_20mA_C14.Text)
            SpanCorrenteAD_20mA_C15 = CInt(txtSpanCorrenteAD_20mA_C15.Text)
            SpanCorrenteAD_20mA_C16 = CInt(txtSpanCorrenteAD_20mA_C16.Text)
            ZeroPT100AD_C1 = CInt(txtZeroPT100AD_C1.Text)
            SpanPT100_AD_620mV = CInt(txtSpanPT100_AD620mV.Text)


            Dim FirmwareVersionWUC_Major As Integer = 0
            Dim FirmwareVersionWUC_Minor As Integer = 0
            Dim FirmwareVersionWUC_Build As Integer = 0
            Dim FWcompleto As String = ""

            ' The version text is built only when FunGetFirmwareVersion returns False. For
            ' example, 1, 4 and 12 give "1.4.12". A True return leaves FWcompleto empty, and the
            ' log gets an empty firmware field.
            If FunGetFirmwareVersion(FirmwareVersionWUC_Major, FirmwareVersionWUC_Minor, FirmwareVersionWUC_Build) = False Then
                FWcompleto = CStr(FirmwareVersionWUC_Major) & "." & CStr(FirmwareVersionWUC_Minor) & "." & CStr(FirmwareVersionWUC_Build)
            Else
                FWcompleto = ""
            End If

            Dim strSWversion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' The serial comes from nUDSerial and is converted with CInt. The argument order must
            ' match the logger's parameter list exactly, because every value is a positional
            ' Integer or String.
            frmADLogger.WUC711_ADLog(CInt(nUDSerial.Value), success, resultcalib, Zero_10V, Zero_5V, Zero_88mV, Zero_44mV, Span_AD_44mV, Span_AD_88mV, Span_AD_10V, _
                                     Span_AD_5V, ZeroCorrenteAD_20mA_C1, SpanCorrenteAD_20mA_C1, SpanCorrenteAD_20mA_C2, SpanCorrenteAD_20mA_C3, _
                                     SpanCorrenteAD_20mA_C4, SpanCorrenteAD_20mA_C5, SpanCorrenteAD_20mA_C6, SpanCorrenteAD_20mA_C7, SpanCorrenteAD_20mA_C8, _
                                     SpanCorrenteAD_20mA_C9, SpanCorrenteAD_20mA_C10, SpanCorrenteAD_20mA_C11, SpanCorrenteAD_20mA_C12, SpanCorrenteAD_20mA_C13, _
                                     SpanCorrenteAD_20mA_C14, SpanCorrenteAD_20mA_C15, SpanCorrenteAD_20mA_C16, ZeroPT100AD_C1, SpanPT100_AD_620mV, FWcompleto, strSWversion)
        End If
    End Sub

    ''' <summary>
    ''' Runs five steps against the device, each expecting one framed reply. The method returns True
    ''' only after all five steps pass. Any send failure, error reply, CRC mismatch, short reply or
    ''' runtime error returns False, because the result is never set on those paths. pintTimeOut is
    ''' passed through to each send/receive call.
    ''' </summary>
    Public Function FunBln_WUI211_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim bytFrameValido As Boolean = False
        Dim intContTentativas As Integer = 0
        Dim strEnvio As String = ""
        Dim strDadoRec As String = ""
        Dim strDadosMsg As String = ""
        Dim strDadoRecTemp As String = ""
        Dim bln1AF As Boolean = False
        Dim strLinha As String

        Application.UseWaitCursor = True
        ' Any runtime error, including a failed Mid or Asc on a malformed reply, jumps to L0. That
        ' handler closes the progress UI and returns False.
        On Error GoTo L0

        frmPrgBar.Show()
        sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        ' The progress range is 0 to 1, and the value is set to 1 once before the loop, so the bar
        ' does not advance per step.
        Sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        Dim FirmwareVersion_Major As Integer = 0
        Dim FirmwareVersion_Minor As Integer = 0
        Dim FirmwareVersion_Build As Integer = 0
        Dim FirmwareVersion As Boolean = FunGetFirmwareVersion(FirmwareVersion_Major, FirmwareVersion_Minor, FirmwareVersion_Build)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim LCont As Long = 0

        sub_RxTxImg(True)
        LCont = LCont + 1
        sub_UpdatePrgBar(LCont)
        frmMain.sbStatusBar_Panel3.Value = LCont

        Dim intContBytesRec As Short = 0
        Dim intContBytesRecLim As Short
        Dim intLoop As Integer = 0
        Dim strRet As String = ""

        ' Clearing the four zero boxes first means a run that stops early leaves at least one of
        ' them empty. passDataADLogger's non-empty guard then refuses to log stale zeros. For
        ' example, a failure at step 4 keeps the 10V and 5V boxes filled but leaves 88mV and 44mV
        ' empty.
        txtZero44mV.Text = Nothing
        txtZero88mV.Text = Nothing
        txtZero5V.Text = Nothing
        txtZero10V.Text = Nothing

        For intLoop = 1 To 5 Step 1
            '       Enviar comando
            System.Threading.Thread.Sleep(100)
            Select Case intLoop
                Case 1
                    ' Frame layout is the device ID byte, "@", the password high and low bytes,
                    ' the step number as a subcommand, and three zero bytes. For example, password
                    ' 1234 gives 1234 \ 256 = 4 and 1234 Mod 256 = 210.
                    strRet = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
                Case 2
                    strRet = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(2) & Chr(0) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3)
                Case 3
                    ' Step 3 does not rebuild strRet, so after the pause the step 2 frame is sent
                    ' again. Its reply is only checked for validity, and its data is ignored in
                    ' the Case 3 branch below.
                    MCO_Sub_Pausa(3)
                Case 4
                    strRet = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(4) & Chr(0) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3)
                Case 5
                    strRet = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(5) & Chr(0) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3)
            End Select

            '       Aguardar resposta
            intContBytesRecLim = 11
            ' Resetting the buffer keeps a previous step's reply from being read if the send fails
            ' to fill it. The limit of 11 bytes is passed as the expected reply length.
            strDadoRecTemp = ""
            ' This loop runs exactly once, so each step gets a single attempt with no retry.
            For intContTentativas = 1 To 1 Step 1
                ' A failed send/receive closes the progress UI and returns False with no message.
                If MCO_FunboolEnvRecDado(intContTentativas, strRet, strDadoRecTemp, intContBytesRecLim, , pintTimeOut) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

                ' Message pumping is done here only when gbytTipoConexao is below 2.
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If

                ' The reply is passed through MCO_Sub_GeraCRC_TCP_Com before its length and CRC
                ' are checked.
                MCO_Sub_GeraCRC_TCP_Com(strDadoRecTemp)
                If Len(strDadoRecTemp) > 2 Then
                    '   Valida o frame recebido,  comparando o CRC
                    If MCO_funbool_ComparaCRC(strDadoRecTemp) = True Then
                        ' A second byte of &HC0 marks an error reply. That path, handled in the
                        ' ElseIf below, ends the run with False and no message.
                        If Asc(Mid$(strDadoRecTemp, 2, 1)) <> &HC0 Then ' Se nao houver erro
                            Dim Valor As Integer = 0
                            'Bytes de Dado
                            Select Case intLoop
                                Case 1
                                    ' Bytes 8 and 9 form a big-endian 16-bit value. Values of
                                    ' 32768 and above are read as two's complement, so bytes &HFF
                                    ' and &HFE give 65534, then (65536 - 65534) * -1 = -2. All
                                    ' four ranges have a lower bound of at least 0, so any
                                    ' negative reading is coloured DefColorError.
                                    Valor = Asc(Mid(strDadoRecTemp, 8, 1)) * 256 + Asc(Mid(strDadoRecTemp, 9, 1))
                                    If Valor < 32768 Then
                                        ' The 10V zero is accepted in 2..10. For example, 7 is OK
                                        ' and 11 or 1 is an error. The value is displayed either
                                        ' way.
                                        If Valor < 2 Or Valor > 10 Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = Valor.ToString
                                    Else
                                        Valor = (65536 - Valor) * -1
                                        If Valor < 2 Or Valor > 10 Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = Valor.ToString
                                    End If
                                Case 2
                                    Valor = Asc(Mid(strDadoRecTemp, 8, 1)) * 256 + Asc(Mid(strDadoRecTemp, 9, 1))
                                    If Valor < 32768 Then

                                        ' The 5V zero is accepted in 2..25.
                                        If Valor < 2 Or Valor > 25 Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = Valor.ToString
                                    Else
                                        Valor = (65536 - Valor) * -1
                                        If Valor < 2 Or Valor > 25 Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = Valor.ToString
                                    End If
                                ' The reply to the repeated step 2 frame is valid but not decoded.
                                Case 3

                                Case 4
                                    Valor = Asc(Mid(strDadoRecTemp, 8, 1)) * 256 + Asc(Mid(strDadoRecTemp, 9, 1))
                                    If Valor < 32768 Then
                                        ' The 88mV zero is accepted in 8..79.
                                        If Valor < 8 Or Valor > 79 Then
                                            txtZero88mV.BackColor = DefColorError
                                        Else
                                            txtZero88mV.BackColor = DefColorOK
                                        End If
                                        txtZero88mV.Text = Valor.ToString
                                    Else
                                        Valor = (65536 - Valor) * -1
                                        If Valor < 8 Or Valor > 79 Then
                                            txtZero88mV.BackColor = DefColorError
                                        Else
                                            txtZero88mV.BackColor = DefColorOK
                                        End If
                                        txtZero88mV.Text = Valor.ToString
                                    End If
                                Case 5
                                    Valor = Asc(Mid(strDadoRecTemp, 8, 1)) * 256 + Asc(Mid(strDadoRecTemp, 9, 1))
                                    If Valor < 32768 Then
                                        ' The 44mV zero is accepted in 0..148.
                                        If Valor < 0 Or Valor > 148 Then
                                            txtZero44mV.BackColor = DefColorError
                                        Else
                                            txtZero44mV.BackColor = DefColorOK
                                        End If
                                        txtZero44mV.Text = Valor.ToString
                                    Else
                                        Valor = (65536 - Valor) * -1
                                        If Valor < 0 Or Valor > 148 Then
                                            txtZero44mV.BackColor = DefColorError
                                        Else
                                            txtZero44mV.BackColor = DefColorOK
                                        End If
                                        txtZero44mV.Text = Valor.ToString
                                    End If
                            End Select
                            ' Leaving the attempt loop here skips the failure check below, so the
                            ' outer loop goes on to the next step.
                            Exit For
                        ElseIf Asc(Mid(strDadoRecTemp, 2, 1)) = &HC0 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        ' CRC mismatch shows the GetStrings message selected by 106 plus the
                        ' language offset, then returns False.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                ' This is reached only when the reply was 2 bytes or shorter. The counter is
                ' always 1 at this point, so a short reply always ends the run with the GetStrings
                ' 99 message and False.
                If intContTentativas > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Next

        ' All five steps produced valid, non-error replies, so the run reports success.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI211_CalibrarZero = True
        Application.UseWaitCursor = False
        Exit Function

' The error handler does the same UI cleanup as the other failure paths and leaves the result
' False.
L0:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

        Exit Function

    End Function

    ''' <summary>
    ''' The body is empty, so calling this has no effect, and pintIndex is not used.
    ''' </summary>
    Public Sub Sub_EnableButtons(ByVal pintIndex As Integer)
    End Sub

End Class
