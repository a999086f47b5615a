' Runs zero-calibration readings on a WUC401 device through the program's send/receive layer and
' shows each result in a text box, coloured by whether it falls in an allowed band.
' FunBln_WUC401_CalibrarZero goes through eight screens in order. For each screen it sends one
' eight-character command and decodes a signed 16-bit value from characters 8 and 9 of an
' eleven-byte reply. FunBln_WUC401_CalibrarZeroVcc does the same for the single 0x19 command. Both
' functions share the progress window, the main status panel and the wait cursor, and reset all
' three on every exit; each returns True only when every command got a valid reply, not when every
' value was in range.
Option Strict On
Imports MSWinsockLib
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Subs Zero"

    ''' <summary>
    ''' Returns False at the first send failure, CRC mismatch, 0xC0 status, short reply or runtime
    ''' error, and stops at that screen; screens already done keep their displayed values.
    ''' pintTimeOut is passed unchanged to MCO_FunboolEnvRecDado for every command.
    ''' </summary>
    Public Function FunBln_WUC401_CalibrarZero(Optional pintTimeOut As Integer = 2000) As Boolean
        Dim bytContaTentativas As Integer
        Dim blnFlagFalha As Boolean
        Dim intInd1 As Integer
        Dim strResposta As String 'total resposta recebida
        Dim strValor As String = ""
        Dim strTipoSensor As String = ""
        Dim strStatusTried As String = ""
        Dim strModo As String = ""

        ' The result starts as False, so every early Exit Function and the error handler report
        ' failure without setting it again.
        FunBln_WUC401_CalibrarZero = False
        ' The wait cursor is turned off again on every exit path, including the error handler.
        Application.UseWaitCursor = True

        ' Any runtime error jumps to Deu_erro. One example is Asc on an empty string, which
        ' happens when a reply has three to eight characters and Mid at position 8 or 9 returns
        ' nothing.
        On Error GoTo Deu_erro
        'Zero de escala

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        Dim intMajor2, intMinor2, intRevision2 As Integer
        ' The major and minor numbers filled in here are used later only to choose the upper limit
        ' for screen 5.
        Dim Verifica2 As Boolean = FunGetFirmwareVersion(intMajor2, intMinor2, intRevision2)

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngCtrlPrgBar As Long = 0
        Call sub_RxTxImg(False)
        lngCtrlPrgBar = lngCtrlPrgBar + 1
        ' The progress range is 0 to 1 and the value is set to 1 here, so the bar shows complete
        ' before the first command is sent and is not advanced per screen.
        Call sub_UpdatePrgBar(CInt(lngCtrlPrgBar), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngCtrlPrgBar)

        Dim ByteAscII As Int16 = 0
        Dim bytInd As Integer = 0
        Dim bytTela As Integer = 0
        Dim strDadoEnv As String = "" 'Dado a ser enviado

        ' Blanking these boxes first means that a run which stops early leaves them empty for the
        ' screens it never reached.
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero150mV.Text = String.Empty
        txtZero75mV.Text = String.Empty
        txtZero35mV.Text = String.Empty

        ' Screens run strictly from 1 to 8, and a failure on any one ends the function, so later
        ' screens are not queried.
        For bytTela = 1 To 8

            ' A 100 ms pause comes before each command, so eight screens take at least 0.8 s
            ' beyond the reply waits.
            Threading.Thread.Sleep(100)
            Select Case bytTela
                Case 1
                    ' Each frame has eight characters: the device id, '@', the high byte and then
                    ' the low byte of gintSenhaCalibWUC401, a command code, and three zero bytes.
                    ' For example, a value of 1000 gives 1000 \ 256 = 3 and 1000 Mod 256 = 232.
                    ' Screens 1 to 6 use codes 1 to 6, screen 7 uses 0x19 and screen 8 uses 0x1F.
                    strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H1) & Chr(0) & Chr(0) & Chr(0)
                Case 2
                    ' Screens 2 to 5 also call MCO_Sub_Pausa(3) after building the frame and
                    ' before sending it; screens 1, 6, 7 and 8 do not.
                    strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H2) & Chr(0) & Chr(0) & Chr(0) : MCO_Sub_Pausa(3)
                Case 3
                    strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H3) & Chr(0) & Chr(0) & Chr(0) : MCO_Sub_Pausa(3)
                Case 4
                    strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H4) & Chr(0) & Chr(0) & Chr(0) : MCO_Sub_Pausa(3)
                Case 5
                    strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H5) & Chr(0) & Chr(0) & Chr(0) : MCO_Sub_Pausa(3)
                Case 6
                    strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H6) & Chr(0) & Chr(0) & Chr(0)
                Case 7
                    strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H19) & Chr(0) & Chr(0) & Chr(0)
                Case 8
                    strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H1F) & Chr(0) & Chr(0) & Chr(0)
            End Select

            ' Eleven is the reply length handed to the receive call; the decode below reads only
            ' characters 2, 8 and 9 of that reply.
            ByteAscII = 11 'numero de bytes recebidos
            strResposta = ""

            ' This loop runs exactly once, so bytContaTentativas is always 1 inside it and is
            ' passed as the first argument of MCO_FunboolEnvRecDado.
            For bytContaTentativas = 1 To 1
                ' A failed exchange restores the UI and exits without any message, so the function
                ' returns False silently.
                If MCO_FunboolEnvRecDado(CByte(bytContaTentativas), strDadoEnv, strResposta, ByteAscII, False, pintTimeOut) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

                ' Pending window messages are processed only when gbytTipoConexao is below 2;
                ' other values skip this step.
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If

                ' MCO_Sub_GeraCRC_TCP_Com runs on the reply before the length test and before
                ' MCO_funbool_ComparaCRC, so the CRC check sees the reply as that call leaves it.
                Call MCO_Sub_GeraCRC_TCP_Com(strResposta)
                'Verificar CRC e Tratar os Bytes de resposta
                If Len(strResposta) > 2 Then
                    ' The length test guards the read of character 2. A reply of two characters or
                    ' fewer skips straight to the short-reply message further down.
                    If MCO_funbool_ComparaCRC(strResposta) Then
                        ' A value of 0xC0 in character 2 marks a rejected command; any other value
                        ' counts as success, and the value is then decoded.
                        If Asc(Mid(strResposta, 2, 1)) <> &HC0 Then 'Tudo OK comando executado
                            Dim bytVAlorConverter As Integer = 0
                            Select Case bytTela
                                Case 1
                                    ' Characters 8 and 9 form a big-endian 16-bit word. For
                                    ' example, 0x00 and 0x32 give 0 * 256 + 50 = 50, which lies
                                    ' inside the inclusive band -100 to 100, so the box gets
                                    ' DefColorOK.
                                    bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                                    ' Words below 32768 are non-negative, so in this branch only
                                    ' the upper limit of 100 can set DefColorError.
                                    If bytVAlorConverter < 32768 Then
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = bytVAlorConverter.ToString
                                    Else
                                        ' Words of 32768 or more are two's-complement negatives.
                                        ' For example, 0xFF,0x9C gives 65436, and (65536 - 65436)
                                        ' * -1 = -100, which is still accepted; 0xFF,0x9B gives
                                        ' -101 and DefColorError.
                                        bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = bytVAlorConverter.ToString
                                    End If

                                Case 2
                                    bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                                    If bytVAlorConverter < 32768 Then
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = bytVAlorConverter.ToString
                                    Else
                                        bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = bytVAlorConverter.ToString
                                    End If

                                Case 3

                                    bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                                    If bytVAlorConverter < 32768 Then
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero150mV.BackColor = DefColorError
                                        Else
                                            txtZero150mV.BackColor = DefColorOK
                                        End If
                                        txtZero150mV.Text = bytVAlorConverter.ToString
                                    Else
                                        bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero150mV.BackColor = DefColorError
                                        Else
                                            txtZero150mV.BackColor = DefColorOK
                                        End If
                                        txtZero150mV.Text = bytVAlorConverter.ToString
                                    End If

                                Case 4
                                    bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                                    If bytVAlorConverter < 32768 Then
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero75mV.BackColor = DefColorError
                                        Else
                                            txtZero75mV.BackColor = DefColorOK
                                        End If
                                        txtZero75mV.Text = bytVAlorConverter.ToString
                                    Else
                                        bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero75mV.BackColor = DefColorError
                                        Else
                                            txtZero75mV.BackColor = DefColorOK
                                        End If
                                        txtZero75mV.Text = bytVAlorConverter.ToString
                                    End If

                                Case 5
                                    bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                                    Dim bytFundoEscala As Integer = 00
                                    ' Version 1.2 and later allow up to 135, while
                                    ' 1.1 allows only 35. The lower limit stays at -100 whatever
                                    ' the version.
                                    If intMajor2 > 1 Or (intMajor2 = 1 And intMinor2 >= 2) Then
                                        ' For example, firmware 1.2 or 2.0 gives a limit of 135,
                                        ' so a reading of 120 gets DefColorOK; firmware 1.1 gives
                                        ' 35, so the same 120 gets DefColorError.
                                        bytFundoEscala = 135
                                    Else
                                        bytFundoEscala = 35
                                    End If
                                    If bytVAlorConverter < 32768 Then
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > bytFundoEscala Then
                                            txtZero35mV.BackColor = DefColorError
                                        Else
                                            txtZero35mV.BackColor = DefColorOK
                                        End If
                                        txtZero35mV.Text = bytVAlorConverter.ToString
                                    Else
                                        bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > bytFundoEscala Then
                                            txtZero35mV.BackColor = DefColorError
                                        Else
                                            txtZero35mV.BackColor = DefColorOK
                                        End If
                                        txtZero35mV.Text = bytVAlorConverter.ToString
                                    End If

                                ' Screen 6 writes to txtCorr20mA with the same -100 to 100 band as
                                ' the zero screens; screens 7 and 8 fill txtZero250Vcc and
                                ' txtZero5Aca the same way.
                                Case 6
                                    bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                                    If bytVAlorConverter < 32768 Then
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtCorr20mA.BackColor = DefColorError
                                        Else
                                            txtCorr20mA.BackColor = DefColorOK
                                        End If
                                        txtCorr20mA.Text = bytVAlorConverter.ToString
                                    Else
                                        bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtCorr20mA.BackColor = DefColorError
                                        Else
                                            txtCorr20mA.BackColor = DefColorOK
                                        End If
                                        txtCorr20mA.Text = bytVAlorConverter.ToString
                                    End If

                                Case 7
                                    bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                                    If bytVAlorConverter < 32768 Then
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero250Vcc.BackColor = DefColorError
                                        Else
                                            txtZero250Vcc.BackColor = DefColorOK
                                        End If
                                        txtZero250Vcc.Text = bytVAlorConverter.ToString
                                    Else
                                        bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero250Vcc.BackColor = DefColorError
                                        Else
                                            txtZero250Vcc.BackColor = DefColorOK
                                        End If
                                        txtZero250Vcc.Text = bytVAlorConverter.ToString
                                    End If

                                Case 8
                                    bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                                    If bytVAlorConverter < 32768 Then
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero5Aca.BackColor = DefColorError
                                        Else
                                            txtZero5Aca.BackColor = DefColorOK
                                        End If
                                        txtZero5Aca.Text = bytVAlorConverter.ToString
                                    Else
                                        bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                        If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                            txtZero5Aca.BackColor = DefColorError
                                        Else
                                            txtZero5Aca.BackColor = DefColorOK
                                        End If
                                        txtZero5Aca.Text = bytVAlorConverter.ToString
                                    End If


                            End Select

                            ' Leaving the one-pass loop here skips the short-reply check below and
                            ' moves on to the next screen.
                            Exit For
                        Else
                            ' This test always holds inside this Else branch, so a 0xC0 status
                            ' ends the function with False and shows no message.
                            If Asc(Mid(strResposta, 2, 1)) = &HC0 Then
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                'Retorno de Checksum inválido
                                Exit Function
                            End If
                        End If
                    Else
                        ' A CRC mismatch shows GetStrings(106 + gintLanguage) before returning
                        ' False; this and the short-reply case below are the only failures that
                        ' show a message.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                ' Control reaches this point only when the reply had two characters or fewer,
                ' because every other path has already left the loop or the function.
                ' bytContaTentativas is 1 here, so the test always passes.
                If bytContaTentativas > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next

        Next

        ' All eight screens got a valid reply. True is returned even when some boxes were coloured
        ' DefColorError, because the range check only sets colours.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC401_CalibrarZero = True
        Application.UseWaitCursor = False
        Exit Function

' This is the error exit. The result is still False from the start, and the handler performs the
' same three UI resets as the other exits.
Deu_erro:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Performs the same exchange as FunBln_WUC401_CalibrarZero, reduced to the 0x19 command and
    ''' filling only txtZero250Vcc. Its exits, messages and return value follow the same rules.
    ''' </summary>
    Public Function FunBln_WUC401_CalibrarZeroVcc(Optional pintTimeOut As Integer = 2000) As Boolean
        Dim bytContaTentativas As Integer
        Dim blnFlagFalha As Boolean
        Dim intInd1 As Integer
        Dim strResposta As String 'total resposta recebida
        Dim strValor As String = ""
        Dim strTipoSensor As String = ""
        Dim strStatusTried As String = ""
        Dim strModo As String = ""

        FunBln_WUC401_CalibrarZeroVcc = False
        Application.UseWaitCursor = True

        On Error GoTo Deu_erro
        'Zero de escala

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        Dim intMajor2, intMinor2, intRevision2 As Integer
        Dim Verifica2 As Boolean = FunGetFirmwareVersion(intMajor2, intMinor2, intRevision2)

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngCtrlPrgBar As Long = 0
        Call sub_RxTxImg(False)
        lngCtrlPrgBar = lngCtrlPrgBar + 1
        Call sub_UpdatePrgBar(CInt(lngCtrlPrgBar), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngCtrlPrgBar)

        Dim ByteAscII As Int16 = 0
        Dim bytInd As Integer = 0
        Dim bytTela As Integer = 0
        Dim strDadoEnv As String = "" 'Dado a ser enviado

        ' Only this box is cleared because it is the only one this function writes to.
        txtZero250Vcc.Text = String.Empty

        ' Both loops here run once, so exactly one command is sent.
        For bytTela = 1 To 1

            Threading.Thread.Sleep(100)

            ' The frame has the same layout as screen 7 of the eight-screen routine: the id, '@',
            ' the two bytes of gintSenhaCalibWUC401, code 0x19, and three zeros.
            strDadoEnv = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(&H19) & Chr(0) & Chr(0) & Chr(0)

            ByteAscII = 11 'numero de bytes recebidos
            strResposta = ""

            For bytContaTentativas = 1 To 1
                ' A send or receive failure ends the function silently with False after the UI
                ' resets.
                If MCO_FunboolEnvRecDado(CByte(bytContaTentativas), strDadoEnv, strResposta, ByteAscII, False, pintTimeOut) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(strResposta)
                'Verificar CRC e Tratar os Bytes de resposta
                If Len(strResposta) > 2 Then
                    If MCO_funbool_ComparaCRC(strResposta) Then
                        ' A 0xC0 status in character 2 ends the function with False and no
                        ' message; any other status leads to decoding.
                        If Asc(Mid(strResposta, 2, 1)) <> &HC0 Then 'Tudo OK comando executado
                            Dim bytVAlorConverter As Integer = 0
                            ' Uses the same signed decode and inclusive -100 to 100 band as the
                            ' eight-screen routine. For example, 0x00,0x64 gives 100 and
                            ' DefColorOK, while 0x00,0x65 gives 101 and DefColorError.
                            bytVAlorConverter = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                            If bytVAlorConverter < 32768 Then
                                If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                    txtZero250Vcc.BackColor = DefColorError
                                Else
                                    txtZero250Vcc.BackColor = DefColorOK
                                End If
                                txtZero250Vcc.Text = bytVAlorConverter.ToString
                            Else
                                ' For example, 0x80,0x00 gives 32768, and (65536 - 32768) * -1 =
                                ' -32768, the most negative value the word can hold, which gets
                                ' DefColorError.
                                bytVAlorConverter = (65536 - bytVAlorConverter) * -1
                                If bytVAlorConverter < -100 Or bytVAlorConverter > 100 Then
                                    txtZero250Vcc.BackColor = DefColorError
                                Else
                                    txtZero250Vcc.BackColor = DefColorOK
                                End If
                                txtZero250Vcc.Text = bytVAlorConverter.ToString
                            End If
                            Exit For
                        Else
                            If Asc(Mid(strResposta, 2, 1)) = &HC0 Then
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                'Retorno de Checksum inválido
                                Exit Function
                            End If
                        End If
                    Else
                        ' A CRC mismatch shows GetStrings(106 + gintLanguage), restores the UI and
                        ' returns False.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                ' Only a reply of two characters or fewer reaches this point, which leads to
                ' GetStrings(99 + gintLanguage) and False.
                If bytContaTentativas > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' True means the one reply was valid, whether or not its value was inside the band.
        FunBln_WUC401_CalibrarZeroVcc = True
        Application.UseWaitCursor = False
        Exit Function

' The error exit keeps the initial False result and undoes the cursor, progress window and status
' panel changes.
Deu_erro:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

#End Region

End Class
