' Reads calibration values from the unit at gobjCabeçalho.endereco_slave_origem and, for the A/D
' reading, can record the form's whole calibration set in a log. Both reading functions send one
' request through MCO_FunboolEnvRecDado and show frmPrgBar and a status-bar panel while waiting.
' They then check the reply's CRC and second byte and decode the sixth to ninth characters. Every
' exit closes the progress form, hides the panel and restores the cursor. The float variant turns
' those four bytes into a scaled Single. The integer variant splits them into two 16-bit values
' and, when strADLogDBPath is set, hands off to passDataADLogger, which asks the operator for a
' verdict and passes the serial, every zero/span box and version strings to
' frmADLogger.WUC711_ADLog.
Option Compare Text

Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a reply passes the CRC branch and its second byte is not 192.
    ''' psngValue is then the float held in bytes 6 to 9, times 1000 and rounded to three decimals.
    ''' Failures return False: message 106 on the CRC branch, message 99 for a reply of two
    ''' characters or fewer, and no message for a send failure, a 192 reply or a runtime error.
    ''' </summary>
    Function FunBln_WUI211_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim intcontador As Integer = 0
        Dim bytRespCRC(0 To 3) As Byte
        Dim strCRC16resp As String = ""
        ' Starting at False makes every early Exit Function and the error handler report failure
        ' without setting the result again.
        FunBln_WUI211_CalibrarFloat = False

        Application.UseWaitCursor = True
        ' Any runtime error below, including one raised inside a called routine without its own
        ' handler, jumps to the cleanup at error_Renamed.
        On Error GoTo error_Renamed

        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        ' A single request means one step, so the panel's range is 0 to 1 and setting its value to
        ' 1 shows it full at once.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim longPos As Long = 0
        sub_RxTxImg(False)
        longPos = longPos + 1
        sub_UpdatePrgBar(longPos, False)
        frmMain.sbStatusBar_Panel3.Value = longPos
        Dim intTempoDelayTimeOut As Short = 0
        intTempoDelayTimeOut = 9
        strCRC16resp = ""

        ' The loop runs once. Exit For is the only way to reach the success cleanup; every other
        ' path either exits the function or falls through to the count check at the end of the
        ' body.
        For intcontador = 1 To 1 'envia a solicitação por 1 vez
            ' A failed send returns False with no message box from this function.
            If MCO_FunboolEnvRecDado(gobjCabeçalho.endereco_slave_origem, pstrBuffer, strCRC16resp, intTempoDelayTimeOut, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If 'tratamento do retorno da função
            ' Messages are pumped only for connection types below 2, letting the forms repaint
            ' before the reply is processed.
            If gbytTipoConexao < 2 Then Application.DoEvents()

            ' The extra parentheses pass a copy, so this call cannot replace strCRC16resp even if
            ' its parameter is ByRef.
            MCO_Sub_GeraCRC_TCP_Com((strCRC16resp))

            If Len(strCRC16resp) > 2 Then 'Caso o comprimento válido > 1 leu alguma coisa

                ' The reply is decoded only when MCO_funbool_ComparaCRC returns False; a True
                ' result takes the message-106 branch.
                If (Not (MCO_funbool_ComparaCRC(strCRC16resp))) Then ' Verifica se houve erro de CRC

                    ' A second byte of 192 is treated as a rejected reply: the function returns
                    ' False silently and psngValue is left unchanged.
                    If Asc(Mid(strCRC16resp, 2, 1)) <> 192 Then

                        ' Mid is 1-based, so these are the sixth to ninth characters, copied in
                        ' order into the array that the converter reads.
                        bytRespCRC(0) = Asc(Mid(strCRC16resp, 6, 1))
                        bytRespCRC(1) = Asc(Mid(strCRC16resp, 7, 1))
                        bytRespCRC(2) = Asc(Mid(strCRC16resp, 8, 1))
                        bytRespCRC(3) = Asc(Mid(strCRC16resp, 9, 1))
                        '---Chamada do converte de 4 byte para float
                        Call FunBln_Convert_4BytesToFloat(bytRespCRC, psngValue)
                        ' The converted value is scaled by 1000 and kept to three decimals, e.g.
                        ' 0.0123456 becomes 12.3456 and then 12.346.
                        psngValue = Math.Round(psngValue * 1000, 3)
                        Exit For

                    Else

                        If Asc(Mid(strCRC16resp, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    End If

                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If
            End If

            ' Only a reply of two characters or fewer gets here, because every other branch has
            ' already left the loop or the function; the counter is 1, so the test always holds.
            If intcontador > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI211_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function

' The result stays False here and no message is shown; psngValue keeps whatever it held when the
' error occurred.
error_Renamed:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Same exchange as the float variant, but decodes bytes 6 and 7 into pintBufferIn and bytes 8
    ''' and 9 into pintBufferInAD as big-endian 16-bit values, then may log the form's calibration
    ''' set. Failure paths and messages match the float variant.
    ''' </summary>
    Function FunBln_WUI211_WUC711_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, _
                                           ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim intcontador As Integer = 0
        Dim strCRC16resp As String = ""

        FunBln_WUI211_WUC711_Calibrar = False
        Application.UseWaitCursor = True
        On Error GoTo error_Renamed

        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim longPos As Long = 0
        sub_RxTxImg(False)
        longPos = longPos + 1
        sub_UpdatePrgBar(longPos, False)
        frmMain.sbStatusBar_Panel3.Value = longPos
        Dim intTempoDelayTimeOut As Short = 0
        intTempoDelayTimeOut = 9
        strCRC16resp = ""

        For intcontador = 1 To 1 'envia a solicitação por 1 vez
            If MCO_FunboolEnvRecDado(gobjCabeçalho.endereco_slave_origem, pstrBuffer, strCRC16resp, intTempoDelayTimeOut, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If 'tratamento do retorno da função


            MCO_Sub_GeraCRC_TCP_Com((strCRC16resp))

            If Len(strCRC16resp) > 2 Then 'Caso o comprimento válido > 1 leu alguma coisa

                If (Not (MCO_funbool_ComparaCRC(strCRC16resp))) Then ' Verifica se houve erro de CRC

                    If Asc(Mid(strCRC16resp, 2, 1)) <> 192 Then

                        ' High byte times 256 plus low byte: characters 0x12 and 0x34 give 18 *
                        ' 256 + 52 = 4660.
                        pintBufferIn = (Asc(Mid(strCRC16resp, 6, 1)) * 256) + Asc(Mid(strCRC16resp, 7, 1))
                        pintBufferInAD = (Asc(Mid(strCRC16resp, 8, 1)) * 256) + Asc(Mid(strCRC16resp, 9, 1))
                        Exit For

                    Else

                        If Asc(Mid(strCRC16resp, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    End If

                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If

            If intcontador > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next


        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' The return value is already True here, so a runtime error raised inside passDataADLogger
        ' jumps to error_Renamed, which shows the error; the reading still counts, with nothing logged.
        FunBln_WUI211_WUC711_Calibrar = True
        Application.UseWaitCursor = False
        ' Logging happens only when a log database path is configured; otherwise success returns
        ' right away.
        If strADLogDBPath = "" Then Exit Function
        passDataADLogger()

        Exit Function

error_Renamed:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        ' Errors raised before the result became True close everything silently and return False;
        ' only errors from the logging step show their description.
        If FunBln_WUI211_WUC711_Calibrar Then
            MsgBox(Err.Description, MsgBoxStyle.Information)
        End If

    End Function
    ''' <summary>
    ''' Logs the current calibration only when every zero and span box has text. It asks the
    ''' operator whether calibration succeeded, derives a colour verdict from the boxes'
    ''' backgrounds, converts each box to Integer and passes everything with the serial number and
    ''' both version strings to frmADLogger.WUC711_ADLog.
    ''' </summary>
    Private Sub passDataADLogger()

        Dim result As Integer

        ' If any listed box is empty, the sub returns without a prompt and nothing is logged.
        If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero88mV.Text <> "" And txtZero44mV.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanAD88mV.Text <> "" And _
        txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtZeroCorrenteAD_20mA_C1.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanCorrenteAD_20mA_C2.Text <> "" And txtSpanCorrenteAD_20mA_C3.Text <> "" And _
        txtSpanCorrenteAD_20mA_C4.Text <> "" And txtSpanCorrenteAD_20mA_C5.Text <> "" And txtSpanCorrenteAD_20mA_C6.Text <> "" And txtSpanCorrenteAD_20mA_C7.Text <> "" And _
        txtSpanCorrenteAD_20mA_C8.Text <> "" And txtSpanCorrenteAD_20mA_C9.Text <> "" And txtSpanCorrenteAD_20mA_C10.Text <> "" And txtSpanCorrenteAD_20mA_C11.Text <> "" And _
        txtSpanCorrenteAD_20mA_C12.Text <> "" And txtSpanCorrenteAD_20mA_C13.Text <> "" And txtSpanCorrenteAD_20mA_C14.Text <> "" And txtSpanCorrenteAD_20mA_C15.Text <> "" And _
        txtSpanCorrenteAD_20mA_C16.Text <> "" And txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD620mV.Text <> "" Then


            ' Yes records 1 and No records 0. Cancel, or closing the box, which also returns
            ' Cancel when a Cancel button is present, leaves without logging.
            Dim result_ As DialogResult = MessageBox.Show("A calibração foi concluída com sucesso?" & vbNewLine & vbNewLine & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbNewLine & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbNewLine & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbNewLine & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result_ = System.Windows.Forms.DialogResult.Yes Then
                result = 1
            ElseIf result_ = System.Windows.Forms.DialogResult.No Then
                result = 0
            ElseIf result_ = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim resultFinal As String

            ' The verdict is "VERDE" only when every box's background equals DefColorOK, and
            ' "VERMELHO" otherwise. It is computed independently of the operator's answer, so both
            ' are logged even when they disagree.
            If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero88mV.BackColor = DefColorOK And txtZero44mV.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And _
            txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtZeroCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And _
            txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And _
            txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK And _
            txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK And _
            txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK And txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD620mV.BackColor = DefColorOK Then
                resultFinal = "VERDE"
            Else
                resultFinal = "VERMELHO"
            End If

            Dim Zero10V, Zero5V, Zero88mV, Zero44mV, Span44mV, Span88mV, Span10V, Span5V, ZerosCorrente, SpanCorrente_ As Integer

            ' CInt raises an error on non-numeric text before anything is logged, and rounds
            ' fractional text to the nearest integer, with halves going to the even value.
            Zero10V = CInt(Me.txtZero10V.Text)
            Zero5V = CInt(Me.txtZero5V.Text)
            Zero88mV = CInt(Me.txtZero88mV.Text)
            Zero44mV = CInt(Me.txtZero44mV.Text)

            Span44mV = CInt(Me.txtSpanAD44mV.Text)
            Span88mV = CInt(Me.txtSpanAD88mV.Text)
            Span10V = CInt(Me.txtSpanAD10V.Text)
            Span5V = CInt(Me.txtSpanAD5V.Text)

            ZerosCorrente = CInt(Me.txtZeroCorrenteAD_20mA_C1.Text)

            SpanCorrente_ = CInt(Me.txtSpanCorrenteAD_20mA_C1.Text)

            Dim SpanCorrente2_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C2.Text)
            Dim SpanCorrente3_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C3.Text)
            Dim SpanCorrente4_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C4.Text)
            Dim SpanCorrente5_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C5.Text)
            Dim SpanCorrente6_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C6.Text)
            Dim SpanCorrente7_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C7.Text)
            Dim SpanCorrente8_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C8.Text)
            Dim SpanCorrente9_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C9.Text)
            Dim SpanCorrente10_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C10.Text)
            Dim SpanCorrente11_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C11.Text)
            Dim SpanCorrente12_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C12.Text)
            Dim SpanCorrente13_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C13.Text)
            Dim SpanCorrente14_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C14.Text)
            Dim SpanCorrente15_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C15.Text)
            Dim SpanCorrente16_ As Integer = CInt(Me.txtSpanCorrenteAD_20mA_C16.Text)

            Dim ZeroPT_100 As Integer = CInt(Me.txtZeroPT100AD_C1.Text)
            Dim SpanPT_100 As Integer = CInt(Me.txtSpanPT100_AD620mV.Text)

            Dim intbytVersFirmware1 As Integer = 0
            Dim intbytVersFirmware2 As Integer = 0
            Dim intbytVersFirmware3 As Integer = 0
            Dim strFirmwareVersion As String = ""
            ' A False return from FunGetFirmwareVersion is the case that builds the string, e.g.
            ' 1, 4, 2 gives "1.4.2"; a True return logs an empty firmware version.
            If FunGetFirmwareVersion(intbytVersFirmware1, intbytVersFirmware2, intbytVersFirmware3) = False Then
                strFirmwareVersion = intbytVersFirmware1 & "." & intbytVersFirmware2 & "." & intbytVersFirmware3
            Else
                strFirmwareVersion = ""
            End If

            Dim Version As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision 'Get program Version

            ' Arguments are positional, so their order must match WUC711_ADLog's parameter list.
            ' Convert.ToInt32 rounds the up-down control's Decimal value to an integer.
            frmADLogger.WUC711_ADLog(Convert.ToInt32(nUDSerial.Value), result, resultFinal, Zero10V, Zero5V, Zero88mV, Zero44mV, Span44mV, Span88mV, Span10V, Span5V, ZerosCorrente, SpanCorrente_, SpanCorrente2_, SpanCorrente3_, _
                                     SpanCorrente4_, SpanCorrente5_, SpanCorrente6_, SpanCorrente7_, SpanCorrente8_, SpanCorrente9_, SpanCorrente10_, SpanCorrente11_, SpanCorrente12_, SpanCorrente13_, SpanCorrente14_, SpanCorrente15_, SpanCorrente16_, _
                                     ZeroPT_100, SpanPT_100, strFirmwareVersion, Version)

        End If

    End Sub
End Class
