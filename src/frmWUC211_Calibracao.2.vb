' Runs calibration exchanges with the device and shows the readings in the form's text boxes. Each
' command frame is gbytID, "@", the high and low bytes of gintSenhaCalibWUC211, a command number
' and two zero bytes. FunBln_WUC211_CalibrarZero sends commands 1 to 4 and
' FunBln_WUC211_CalibrarZero4mA sends command 5. Each reading is range-checked and its box is
' colored DefColorOK or DefColorError. FunBln_WUC211_Calibrar sends a caller-built frame, checks
' the reply's CRC and reads two counters, then may pass the boxes to passDataADLogger for logging.
' Every routine shares frmPrgBar, the frmMain status panel and the wait cursor, and must undo all
' three on every exit path.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports System.Globalization.CultureInfo
Imports System.Math


Partial Public Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends pstrBuffer once and returns True only when a reply longer than two characters passes
    ''' the CRC check and its second byte is not 192. Reply bytes 6-7 and 8-9 are read high byte
    ''' first, since Mid is 1-based. For example, bytes 1, 44, 0, 200 give pintBufferIn = 1*256+44 =
    ''' 300 and pintBufferInAD = 0*256+200 = 200. On any failure the ByRef outputs keep whatever the
    ''' caller passed in.
    ''' </summary>
    Public Function FunBln_WUC211_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim intRetries As Integer
        Dim blnOK As Boolean
        Dim intLoop As Integer
        Dim strBufferRx As String = ""
        Dim strBuffer1 As String = ""
        Dim strTemp As String = ""
        Dim strData As String = ""

        ' blnOK becomes True only on the success path, so every early Exit Function returns False.
        blnOK = False

        'Puts the hourglass cursor
        Application.UseWaitCursor = True

        ' Any runtime error jumps to Err_Handler. If that happens before the return value is
        ' assigned, the function yields the Boolean default, False.
        On Error GoTo Err_Handler

        frmPrgBar.Show()
        sub_EnableImg(True)

        Dim lngLoop As Long
        Dim intPrgBarMax As Short
        Dim lngTimeOut As Integer

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        sub_SettingPartProg(1, 1)

        ' The panel range is 0 to 1, so setting Value to 1 below fills it in one step.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        lngLoop = 0
        sub_RxTxImg(False)
        lngLoop = lngLoop + 1
        sub_UpdatePrgBar(lngLoop, False)
        frmMain.sbStatusBar_Panel3.Value = lngLoop

        intPrgBarMax = 0
        lngTimeOut = 0

        intPrgBarMax = 9
        strBufferRx = ""
        ' The loop runs once. On the network link MCO_Sub_GeraCRC_TCP_Com appends the reply's CRC
        ' before MCO_funbool_ComparaCRC checks it.
        For intLoop = 1 To 1
            'retorno montado - strBufferRx
            If Not MCO_FunboolEnvRecDado(intLoop, pstrBuffer, strBufferRx, intPrgBarMax, False, pintTimeOut) Then
                ' A failed send/receive leaves without a message of its own here and returns
                ' False.
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WUC211_Calibrar = blnOK
                Exit Function
            End If

            'Gera primeiro checksum e guarda no buffer
            Call MCO_Sub_GeraCRC_TCP_Com(strBufferRx)

            'Verifica o tamanho do buffer.  Se muito pequeno, possivel erro
            If Len(strBufferRx) > 2 Then
                ' Compara primeiro checksum para saber se foi recebido corretamente
                If MCO_funbool_ComparaCRC(strBufferRx) Then
                    ' A second reply byte of 192 returns False without reading the counters. A
                    ' reply of two characters or fewer skips every check here and is treated
                    ' below as a failed transmission, so the function returns False.
                    If Asc(Mid(strBufferRx, 2, 1)) <> 192 Then
                        ' A reply shorter than nine characters makes Mid return an empty string.
                        ' Asc then raises, and the error lands in Err_Handler, so the function
                        ' returns False.
                        pintBufferIn = Asc(Mid(strBufferRx, 6, 1)) * 256 + Asc(Mid(strBufferRx, 7, 1))
                        pintBufferInAD = Asc(Mid(strBufferRx, 8, 1)) * 256 + Asc(Mid(strBufferRx, 9, 1))
                        ' Skips the intRetries check below and goes straight to the success path.
                        Exit For
                    ElseIf Asc(Mid(strBufferRx, 2, 1)) = 192 Then
                        ' Reply code 192 closes the progress UI silently, with no message box, and
                        ' returns False.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        FunBln_WUC211_Calibrar = blnOK
                        Exit Function
                    End If
                    'fim do comando executado
                Else
                    'retorno apresentou erro na verificacao do CRC
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    ' The message is shown before the progress form closes, so the operator sees
                    ' it while the form is still up.
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    FunBln_WUC211_Calibrar = blnOK
                    Exit Function
                End If
                'fim - verificacao do checksum do primeiro comando
            Else
                ' intRetries starts at 0 and is raised only here, so the check below fires only
                ' for a reply of two characters or fewer.
                intRetries = intRetries + 1
            End If
            'fim da verificacao - tamanho do buffer

            If intRetries > 0 Then
                'Falhou a transmissao
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WUC211_Calibrar = blnOK
                Exit Function
            End If

        Next



        ' The progress form and panel are closed before logging, so the logger's dialog is not
        ' hidden behind them.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        blnOK = True

        'Restaura o cursor do mouse de hourglass (ampulheta) para o padrao
        Application.UseWaitCursor = False

        ' The return value is set before passDataADLogger runs. An error raised inside the logger
        ' still goes to Err_Handler, but the function has already been given True.
        FunBln_WUC211_Calibrar = blnOK

        ' Logging happens only when a logger database path is configured. An empty path skips it.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If

        Exit Function
' Cleanup only, with no message to the operator. The cursor reset must stay here, or an error
' would leave the wait cursor on.
Err_Handler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        ''Restaura o cursor do mouse de hourglass (ampulheta) para o padrao
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Collects the calibration values shown in the text boxes and hands them to frmADLogger,
    ''' together with the serial number, the operator's verdict, a color status and firmware and
    ''' software versions. Equipment ID 24 uses WUC201_ADLog without txtSpanADSA2. ID 25 uses
    ''' WUC211_ADLog with it. Any other ID logs nothing.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim Zero_10V As Integer
        Dim Zero_5V As Integer
        Dim Zero_100mV As Integer
        Dim ZeroCurr0mA As Integer
        Dim ZeroCurr4mA As Integer
        Dim Span_AD10V As Integer
        Dim Span_AD5V As Integer
        Dim Span_AD44mV As Integer
        Dim SpanCorrenteAD_20mA_C1 As Integer
        Dim SpanADSA1 As Integer
        Dim SpanADSA2 As Integer
        Dim ZeroPT100AD_C1 As Integer
        Dim SpanPT100_AD700mv As Integer

        Dim intIDEquip As Integer = 0
        Dim strNomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(intIDEquip, strNomeEquip)

        If intIDEquip = 24 Then
            ' Every listed box must be non-empty. One empty box, for example from a failed
            ' reading, skips logging without any message.
            If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero100mV.Text <> "" And _
                txtZeroCurr0mA.Text <> "" And txtZeroCurr4mA.Text <> "" And txtSpanAD10V.Text <> "" And _
                txtSpanAD5V.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanADSA1.Text <> "" And _
                txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD700mV.Text <> "" Then

                Dim opResult As DialogResult = New DialogResult
                Dim StatusCal As Integer
                ' Yes stores StatusCal 1 and No stores 0. Cancel, or closing the box, which for
                ' YesNoCancel also returns Cancel, leaves without logging.
                opResult = MessageBox.Show("A calibração foi concluída com sucesso?" + vbCrLf + vbCrLf + "Sim, os valores de AD estão corretos e o equipamento foi calibrado." + vbCrLf + _
                "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." + vbCrLf + "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," + vbCrLf + _
                "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, _
                MessageBoxIcon.Question)
                If opResult = Windows.Forms.DialogResult.Yes Then
                    StatusCal = 1
                ElseIf opResult = Windows.Forms.DialogResult.No Then
                    StatusCal = 0
                ElseIf opResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

                Dim strStatusCal As String
                ' VERDE needs every box colored DefColorOK by the range checks. A single
                ' out-of-range box gives VERMELHO. This status is stored apart from the operator's
                ' answer, so the two can disagree.
                If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero100mV.BackColor = DefColorOK And _
                    txtZeroCurr0mA.BackColor = DefColorOK And txtZeroCurr4mA.BackColor = DefColorOK And _
                    txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanADSA1.BackColor = DefColorOK And _
                    txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD700mV.BackColor = DefColorOK Then
                    strStatusCal = "VERDE"
                Else
                    strStatusCal = "VERMELHO"
                End If

                ' Implicit String-to-Integer conversion parses the text as a number and rounds it,
                ' so "85.5" becomes 86 and "84.5" becomes 84 (halves go to even). Non-numeric text
                ' raises, and the error propagates to the caller's handler.
                Zero_10V = txtZero10V.Text
                Zero_5V = txtZero5V.Text
                Zero_100mV = txtZero100mV.Text
                ZeroCurr0mA = txtZeroCurr0mA.Text
                ZeroCurr4mA = txtZeroCurr4mA.Text
                Span_AD10V = txtSpanAD10V.Text
                Span_AD5V = txtSpanAD5V.Text
                Span_AD44mV = txtSpanAD44mV.Text
                SpanCorrenteAD_20mA_C1 = txtSpanCorrenteAD_20mA_C1.Text
                SpanADSA1 = txtSpanADSA1.Text
                ZeroPT100AD_C1 = txtZeroPT100AD_C1.Text
                SpanPT100_AD700mv = txtSpanPT100_AD700mV.Text

                Dim FWMajor As Integer
                Dim FwMaj As Integer
                Dim FwMin As Integer
                Dim strFwVersion As String
                ' A False result is the one that produces the dotted version. For example, 2, 1
                ' and 7 give "2.1.7". A True result logs an empty firmware version.
                If FunGetFirmwareVersion(FWMajor, FwMaj, FwMin) = False Then
                    strFwVersion = FWMajor & "." & FwMaj & "." & FwMin
                Else
                    strFwVersion = ""
                End If

                Dim softversion As String
                ' Built from the running assembly's four version parts,
                ' major.minor.build.revision.
                softversion = (My.Application.Info.Version.Major) & "." & (My.Application.Info.Version.Minor) & "." & (My.Application.Info.Version.Build) & "." & (My.Application.Info.Version.Revision)
                ' The numeric up-down's Decimal value is converted with Convert.ToInt32, which
                ' rounds to the nearest integer.
                frmADLogger.WUC201_ADLog(Convert.ToInt32(nUDSerial.Value),
                                         StatusCal, strStatusCal,
                                         Zero_10V, Zero_5V, Zero_100mV,
                                         ZeroCurr0mA, ZeroCurr4mA, Span_AD10V,
                                         Span_AD5V, Span_AD44mV, SpanCorrenteAD_20mA_C1,
                                         SpanADSA1, ZeroPT100AD_C1, SpanPT100_AD700mv,
                                         strFwVersion, softversion)
            End If
        ElseIf intIDEquip = 25 Then
            ' Same gate as for ID 24, plus txtSpanADSA2.
            If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero100mV.Text <> "" And _
                txtZeroCurr0mA.Text <> "" And txtZeroCurr4mA.Text <> "" And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtSpanAD44mV.Text <> "" And _
                txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanADSA1.Text <> "" And txtSpanADSA2.Text <> "" And txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD700mV.Text <> "" Then

                Dim opResult As DialogResult = New DialogResult
                Dim StatusCal As Integer

                opResult = MessageBox.Show("A calibração foi concluída com sucesso?" + vbCrLf + vbCrLf + "Sim, os valores de AD estão corretos e o equipamento foi calibrado." + vbCrLf + _
                "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." + vbCrLf + "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," + vbCrLf + _
                "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, _
                MessageBoxIcon.Question)
                If opResult = Windows.Forms.DialogResult.Yes Then
                    StatusCal = 1
                ElseIf opResult = Windows.Forms.DialogResult.No Then
                    StatusCal = 0
                ElseIf opResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub

                End If

                Dim strStatusCal As String

                ' Same color rule as for ID 24, plus txtSpanADSA2.
                If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero100mV.BackColor = DefColorOK And _
                    txtZeroCurr0mA.BackColor = DefColorOK And txtZeroCurr4mA.BackColor = DefColorOK And _
                    txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanADSA1.BackColor = DefColorOK And txtSpanADSA2.BackColor = DefColorOK And _
                    txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD700mV.BackColor = DefColorOK Then
                    strStatusCal = "VERDE"
                Else
                    strStatusCal = "VERMELHO"
                End If

                Zero_10V = txtZero10V.Text
                Zero_5V = txtZero5V.Text
                Zero_100mV = txtZero100mV.Text
                ZeroCurr0mA = txtZeroCurr0mA.Text
                ZeroCurr4mA = txtZeroCurr4mA.Text
                Span_AD10V = txtSpanAD10V.Text
                Span_AD5V = txtSpanAD5V.Text
                Span_AD44mV = txtSpanAD44mV.Text
                SpanCorrenteAD_20mA_C1 = txtSpanCorrenteAD_20mA_C1.Text
                SpanADSA1 = txtSpanADSA1.Text
                SpanADSA2 = txtSpanADSA2.Text
                ZeroPT100AD_C1 = txtZeroPT100AD_C1.Text
                SpanPT100_AD700mv = txtSpanPT100_AD700mV.Text

                Dim FWMajor As Integer
                Dim FwMaj As Integer
                Dim FwMin As Integer
                Dim strFwVersion As String
                If FunGetFirmwareVersion(FWMajor, FwMaj, FwMin) = False Then
                    strFwVersion = FWMajor & "." & FwMaj & "." & FwMin
                Else
                    strFwVersion = ""
                End If

                Dim softversion As String
                softversion = (My.Application.Info.Version.Major) & "." & (My.Application.Info.Version.Minor) & "." & (My.Application.Info.Version.Build) & "." & (My.Application.Info.Version.Revision)
                ' Same arguments as WUC201_ADLog, with SpanADSA2 inserted after SpanADSA1.
                frmADLogger.WUC211_ADLog(Convert.ToInt32(nUDSerial.Value), StatusCal, strStatusCal, Zero_10V, Zero_5V, Zero_100mV, ZeroCurr0mA, ZeroCurr4mA, Span_AD10V, Span_AD5V, Span_AD44mV, SpanCorrenteAD_20mA_C1, SpanADSA1, SpanADSA2, ZeroPT100AD_C1, SpanPT100_AD700mv, strFwVersion, softversion)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the four zero points with commands 1 to 4, in that order, and fills and colors one box
    ''' per command. A failed read only leaves its box empty, with its previous color, and the loop
    ''' goes on. The function still returns True, and False comes only from Err_Handler.
    ''' txtZeroCurr4mA is neither cleared nor filled here.
    ''' </summary>
    Public Function FunBln_WUC211_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim intRetries As Integer
        Dim blnOK As Boolean
        Dim intLoop As Integer
        Dim strBufferRx As String = ""
        Dim strTemp As String = ""
        Dim strData As String = ""

        blnOK = False

        'Puts the hourglass cursor
        Application.UseWaitCursor = True

        On Error GoTo Err_Handler

        frmPrgBar.Show()
        sub_EnableImg(True)

        'ajuste de variaveis para barra de progresso
        Dim lngLoop As Long
        Dim intPrgBarMax As Short
        Dim lngTimeOut As Integer
        '3/10/2011
        Dim intError As Integer
        Dim strError As String
        Dim bolEEprom As Boolean
        Dim intPartNumb As Integer

        With frmPrgBar
            'inicia a imagem de RX do progbar
            .imgRXOff.BringToFront()
        End With

        Call sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim intFWMajor As Integer
        Dim intfwMaj As Integer
        Dim intfwMin As Integer

        bolEEprom = FunGetFirmwareVersion(intFWMajor, intfwMaj, intfwMin)

        frmMain.sbStatusBar_Panel3.Visible = True
        lngLoop = 0
        Call sub_RxTxImg(False)
        lngLoop = lngLoop + 1
        Call sub_UpdatePrgBar(lngLoop, False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngLoop)

        Dim I As Short

        Dim intLoopTemp As Integer
        Dim intPartNumbTemp As Integer
        Dim strStringTemp As String
        Dim longTempFloat As Single
        Dim bolok As Boolean
        Dim strPeriph As String
        Dim lngTemp As Integer

        Dim intZeroCurr4mA As Integer
        Dim longtmp As Integer
        ' Clearing first means a failed read shows as an empty box, which in turn keeps
        ' passDataADLogger from logging.
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero100mV.Text = String.Empty
        txtZeroCurr0mA.Text = String.Empty

        longtmp = 1

        ' longtmp selects the command number, 1 to 4. A 100 ms sleep precedes every command.
        Do Until longtmp > 4
            Threading.Thread.Sleep(100)
            If longtmp = 1 Then
                ' For example, if gintSenhaCalibWUC211 were 1000, its two bytes would be Chr(3)
                ' and Chr(232), because 1000 \ 256 = 3 and 1000 Mod 256 = 232. The frame is seven
                ' characters long.
                strPeriph = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(1) & Chr(0) & Chr(0)    'montagem do buffer
            End If
            If longtmp = 2 Then
                strPeriph = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(2) & Chr(0) & Chr(0)    'montagem do buffer
                ' Commands 2 and 3 get an extra MCO_Sub_Pausa(3) on top of the 100 ms sleep.
                Call MCO_Sub_Pausa(3, Nothing)
            End If

            If longtmp = 3 Then
                strPeriph = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(3) & Chr(0) & Chr(0)    'montagem do buffer
                Call MCO_Sub_Pausa(3, Nothing)
            End If

            If longtmp = 4 Then
                strPeriph = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(4) & Chr(0) & Chr(0)    'montagem do buffer
            End If
            longTempFloat = 0
            'ver desvio
            bolok = False
            ' longTempFloat is reset to 0 before the call. If the reply fails, the branch below is
            ' skipped and the 0 is never shown.
            bolok = FunBln_WUC211_CalibrarFloat(strPeriph, longTempFloat, pintTimeOut)    'envio do comando

            If bolok = True Then        'verificar se a resposta foi recebida com sucesso
                If longtmp = 1 Then
                    ' Limits are inclusive. 82 and 97 pass, while 81.9 or 97.1 are marked as
                    ' errors.
                    If longTempFloat < 82 Or longTempFloat > 97 Then
                        txtZero10V.BackColor = DefColorError
                    Else
                        txtZero10V.BackColor = DefColorOK
                    End If
                    txtZero10V.Text = longTempFloat.ToString

                ElseIf longtmp = 2 Then
                    ' The 5V zero passes from 162 to 189 inclusive.
                    If longTempFloat < 162 Or longTempFloat > 189 Then
                        txtZero5V.BackColor = DefColorError
                    Else
                        txtZero5V.BackColor = DefColorOK
                    End If
                    txtZero5V.Text = longTempFloat.ToString

                ElseIf longtmp = 3 Then
                    ' The 100mV zero passes from 660 to 757 inclusive.
                    If longTempFloat < 660 Or longTempFloat > 757 Then
                        txtZero100mV.BackColor = DefColorError
                    Else
                        txtZero100mV.BackColor = DefColorOK
                    End If
                    txtZero100mV.Text = longTempFloat.ToString

                ElseIf longtmp = 4 Then
                    ' The 0mA zero passes from 27 to 32 inclusive.
                    If longTempFloat < 27 Or longTempFloat > 32 Then
                        txtZeroCurr0mA.BackColor = DefColorError
                    Else
                        txtZeroCurr0mA.BackColor = DefColorOK
                    End If
                    txtZeroCurr0mA.Text = longTempFloat.ToString
                ElseIf longtmp = 5 Then
                    If longTempFloat < 24667 Or longTempFloat > 28633 Then
                        txtZeroCurr4mA.BackColor = DefColorError
                    Else
                        txtZeroCurr4mA.BackColor = DefColorOK
                    End If
                End If
            End If
            longtmp = longtmp + 1
        Loop

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Success is reported even when some channels failed or fell out of range; the box colors
        ' carry that result.
        blnOK = True

        ''Restaura o cursor do mouse de hourglass (ampulheta) para o padrao
        Application.UseWaitCursor = False

        FunBln_WUC211_CalibrarZero = blnOK

        Exit Function
Err_Handler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        ''Restaura o cursor do mouse de hourglass (ampulheta) para o padrao
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Reads the 4mA zero with command 5 in one pass. Unlike FunBln_WUC211_CalibrarZero, a failed
    ''' read returns False at once, leaving txtZeroCurr4mA empty.
    ''' </summary>
    Public Function FunBln_WUC211_CalibrarZero4mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim intRetries As Integer
        Dim blnOK As Boolean
        Dim intLoop As Integer
        Dim strBufferRx As String = ""
        Dim strTemp As String = ""
        Dim strData As String = ""

        blnOK = False

        'Puts the hourglass cursor
        Application.UseWaitCursor = True

        On Error GoTo Err_Handler

        frmPrgBar.Show()
        sub_EnableImg(True)

        'ajuste de variaveis para barra de progresso
        Dim lngLoop As Long
        Dim intPrgBarMax As Short
        Dim lngTimeOut As Integer
        '3/10/2011
        Dim intError As Integer
        Dim strError As String
        Dim bolEEprom As Boolean
        Dim intPartNumb As Integer

        With frmPrgBar
            'inicia a imagem de RX do progbar
            .imgRXOff.BringToFront()
        End With

        Call sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim intFWMajor As Integer
        Dim intfwMaj As Integer
        Dim intfwMin As Integer

        bolEEprom = FunGetFirmwareVersion(intFWMajor, intfwMaj, intfwMin)

        frmMain.sbStatusBar_Panel3.Visible = True
        lngLoop = 0
        Call sub_RxTxImg(False)
        lngLoop = lngLoop + 1
        Call sub_UpdatePrgBar(lngLoop, False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngLoop)

        Dim I As Short

        Dim intLoopTemp As Integer
        Dim intPartNumbTemp As Integer
        Dim strStringTemp As String
        Dim longTempFloat As Single
        Dim bolok As Boolean
        Dim strPeriph As String
        Dim lngTemp As Integer

        Dim intZeroCurr4mA As Integer
        Dim longtmp As Integer

        ' Cleared so that a failed read leaves the box empty, which blocks passDataADLogger.
        txtZeroCurr4mA.Text = String.Empty

        longtmp = 1

        Do Until longtmp > 1
            Threading.Thread.Sleep(100)

            ' Same frame layout as the zero routine, with command number 5.
            strPeriph = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(5) & Chr(0) & Chr(0)    'montagem do buffer

            longTempFloat = 0
            'ver desvio
            bolok = False
            bolok = FunBln_WUC211_CalibrarFloat(strPeriph, longTempFloat, pintTimeOut)    'envio do comando

            ' The UI cleanup is repeated here because Exit Function skips the common cleanup at
            ' the end.
            If bolok = False Then 'verificar se a resposta foi recebida com sucesso
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WUC211_CalibrarZero4mA = blnOK
                Exit Function
            End If
            ' Passes from 24667 to 28633 inclusive. For example, 26000 is colored OK and 29000 is
            ' colored as an error.
            If longTempFloat < 24667 Or longTempFloat > 28633 Then
                txtZeroCurr4mA.BackColor = DefColorError
            Else
                txtZeroCurr4mA.BackColor = DefColorOK
            End If

            txtZeroCurr4mA.Text = longTempFloat.ToString

            longtmp = longtmp + 1
        Loop

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        blnOK = True

        ''Restaura o cursor do mouse de hourglass (ampulheta) para o padrao
        Application.UseWaitCursor = False

        ' Reached only after a successful read, so this returns True.
        FunBln_WUC211_CalibrarZero4mA = blnOK

        Exit Function
Err_Handler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        ''Restaura o cursor do mouse de hourglass (ampulheta) para o padrao
        Application.UseWaitCursor = False
    End Function


    ''' <summary>
    ''' Queues command 15 only when bit 0 of gintOnLineStatus is set. For example, a status of 3
    ''' gives 3 And 1 = 1, so the command is queued, while 2 gives 0, so nothing happens. The click
    ''' only appends to gAsyncCmmdSend; nothing here sends the frame or waits for a reply.
    ''' </summary>
    Private Sub cmdSalvar_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalvar.Click
        Dim intTempID As Long
        Dim strTempBuf As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            ' The array grows by one. For example, an upper bound of 4 becomes 5, the new entry
            ' sits at index 5, and Preserve keeps the earlier entries.
            intTempID = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intTempID)

            ' Same seven-character layout as the calibration frames, with command number 15.
            strTempBuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(15) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intTempID).Buffer = strTempBuf
            ' Each queued entry carries its own 1000 timeout and CommandIndex 1206 for whichever
            ' code processes the queue.
            gAsyncCmmdSend(intTempID).TimeOut = 1000
            gAsyncCmmdSend(intTempID).CommandIndex = 1206
        End If
    End Sub


End Class
