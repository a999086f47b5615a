' Runs a zero calibration on a device over a request/reply link, one channel at a time, and shows
' each returned zero offset in a text box on the form. For each of six channels it builds an
' eight-character frame, sends it through MCO_FunboolEnvRecDado, checks the reply's length and
' CRC, and decodes a signed 16-bit value from the reply. Values outside -100..100 colour their box
' with DefColorError and the rest with DefColorOK. The progress form, the main form's status bar
' panel and the wait cursor are shown at the start and hidden again on every exit path. The
' function returns True only when all six channels were read and decoded.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False on a failed send/receive, a reply whose second byte is 192, a CRC mismatch, a
    ''' reply of two characters or fewer, or any runtime error. pintTimeOut is passed unchanged to
    ''' every send/receive call and defaults to 2000.
    ''' </summary>
    Public Function FunBln_WUI211_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim I As Integer
        Dim strRet As String
        ' The result is preset to False so that every early Exit Function and the error handler
        ' report failure; only the normal end of the function sets True.
        FunBln_WUI211_CalibrarZero = False
        Dim bytTipoEnv As Short 'Tipo de Envio
        Dim intTemp As Integer

        Dim strEnvio As String

        ' The wait cursor is set before the error handler is armed, and each exit below turns it
        ' off again.
        Application.UseWaitCursor = True
        ' From here on, any runtime error jumps to Exibir_Erro and the function returns False. One
        ' example is Asc on an empty Mid result when a reply is shorter than nine characters.
        On Error GoTo Exibir_Erro

        frmPrgBar.Show()
        Call sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()
        'Setando o programa para exibir a senha de configuração
        Sub_SettingPartProg(1, 1)


        ' The panel runs from 0 to 1 and is advanced only once, before the channel loop, so it
        ' shows full progress while the six channels are still being read.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim intTotal As Long

        sub_RxTxImg(False)
        intTotal = intTotal + 1
        sub_UpdatePrgBar(intTotal, False)
        frmMain.sbStatusBar_Panel3.Value = intTotal

        bytTipoEnv = 0
        I = 0
        strEnvio = ""

        ' The boxes are cleared first, so a box that stays empty after a failed run marks a
        ' channel that was not read.
        txtZero44mV.Text = Nothing
        txtZero88mV.Text = Nothing
        txtZero176mV.Text = Nothing
        txtZero5V.Text = Nothing
        txtZero10V.Text = Nothing
        txtZero20mA.Text = Nothing

        ' Channels are queried in the fixed order 1 to 6, and each reply fills its own box: 1 is
        ' 10V, 2 is 5V, 3 is 176mV, 4 is 88mV, 5 is 44mV and 6 is 20mA.
        For intLx As Integer = 1 To 6

            Select Case intLx

                Case 1
                    ' Frame layout: ID char, '@', the high and low byte of gintSenhaCalibWUI211,
                    ' the channel number and three Chr(0), eight chars in all. For example, 4660
                    ' splits into Chr(18) and Chr(52).
                    strEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
                Case 2
                    strEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(2) & Chr(0) & Chr(0) & Chr(0)
                    ' Every channel after the first waits through MCO_Sub_Pausa(3, Nothing) before
                    ' its frame is sent, while channel 1 is sent at once.
                    Call MCO_Sub_Pausa(3, Nothing)
                Case 3
                    strEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(3) & Chr(0) & Chr(0) & Chr(0)
                    Call MCO_Sub_Pausa(3, Nothing)
                Case 4
                    strEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(4) & Chr(0) & Chr(0) & Chr(0)
                    Call MCO_Sub_Pausa(3, Nothing)
                Case 5
                    strEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(5) & Chr(0) & Chr(0) & Chr(0)
                    Call MCO_Sub_Pausa(3, Nothing)
                Case 6
                    strEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(6) & Chr(0) & Chr(0) & Chr(0)
                    Call MCO_Sub_Pausa(3, Nothing)
            End Select

            ' Send type 11 is used for every channel frame.
            bytTipoEnv = 11
            strRet = ""
            ' This loop makes a single pass with I = 1, so the I > 0 test for a short reply always
            ' holds.
            For I = 1 To 1
                ' A failed send/receive closes the progress form and exits with False without
                ' showing a message.
                If Not (MCO_FunboolEnvRecDado(I, strEnvio, strRet, bytTipoEnv, False, pintTimeOut)) Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    ' Messages are pumped only when gbytTipoConexao is below 2.
                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before the length and CRC
                    ' checks below.
                    Call MCO_Sub_GeraCRC_TCP_Com(strRet)
                    If Len(strRet) > 2 Then  'Tem tamanho máximo maiios o crc
                        If MCO_funbool_ComparaCRC(strRet) Then
                            ' A second reply byte of 192 ends the whole run quietly with False.
                            ' Any other value is decoded as data.
                            If Asc(Mid(strRet, 2, 1)) <> 192 Then
                                intTemp = 0
                                Select Case intLx
                                    Case 1
                                        ' Characters 8 and 9 form a big-endian unsigned 16-bit
                                        ' value, so Chr(1) followed by Chr(44) gives 1*256+44 =
                                        ' 300. Every channel uses the same decoding.
                                        intTemp = Asc(Mid(strRet, 8, 1)) * 256 + Asc(Mid(strRet, 9, 1))
                                        ' Values of 32768 and above are two's-complement
                                        ' negatives. Values below it are shown as they are, so
                                        ' here only a value above 100 gets the error colour.
                                        If intTemp < 32768 Then
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero10V.BackColor = DefColorError
                                            Else
                                                txtZero10V.BackColor = DefColorOK
                                            End If
                                            txtZero10V.Text = intTemp.ToString

                                        Else
                                            ' (65536 - x) * -1 equals x - 65536. Bytes FF F6 give
                                            ' 65526, which becomes -10, inside -100..100, so the
                                            ' box gets DefColorOK.
                                            intTemp = (65536 - intTemp) * -1
                                            ' The accepted zero band is -100..100, with both ends
                                            ' included.
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero10V.BackColor = DefColorError
                                            Else
                                                txtZero10V.BackColor = DefColorOK
                                            End If
                                            txtZero10V.Text = intTemp.ToString
                                        End If
                                        ' Jumps to Proximo, which leaves the single-pass inner
                                        ' loop and moves on to the next channel.
                                        GoTo Proximo
                                    Case 2
                                        intTemp = Asc(Mid(strRet, 8, 1)) * 256 + Asc(Mid(strRet, 9, 1))
                                        If intTemp < 32768 Then
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero5V.BackColor = DefColorError
                                            Else
                                                txtZero5V.BackColor = DefColorOK
                                            End If
                                            txtZero5V.Text = intTemp.ToString

                                        Else
                                            intTemp = (65536 - intTemp) * -1
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero5V.BackColor = DefColorError
                                            Else
                                                txtZero5V.BackColor = DefColorOK
                                            End If
                                            txtZero5V.Text = intTemp.ToString
                                        End If
                                        GoTo Proximo
                                    Case 3
                                        intTemp = Asc(Mid(strRet, 8, 1)) * 256 + Asc(Mid(strRet, 9, 1))
                                        If intTemp < 32768 Then
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero176mV.BackColor = DefColorError
                                            Else
                                                txtZero176mV.BackColor = DefColorOK
                                            End If
                                            txtZero176mV.Text = intTemp.ToString

                                        Else
                                            intTemp = (65536 - intTemp) * -1
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero176mV.BackColor = DefColorError
                                            Else
                                                txtZero176mV.BackColor = DefColorOK
                                            End If
                                            txtZero176mV.Text = intTemp.ToString
                                        End If
                                        GoTo Proximo

                                    Case 4
                                        intTemp = Asc(Mid(strRet, 8, 1)) * 256 + Asc(Mid(strRet, 9, 1))
                                        If intTemp < 32768 Then
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero88mV.BackColor = DefColorError
                                            Else
                                                txtZero88mV.BackColor = DefColorOK
                                            End If
                                            txtZero88mV.Text = intTemp.ToString

                                        Else
                                            intTemp = (65536 - intTemp) * -1
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero88mV.BackColor = DefColorError
                                            Else
                                                txtZero88mV.BackColor = DefColorOK
                                            End If
                                            txtZero88mV.Text = intTemp.ToString
                                        End If
                                        GoTo Proximo
                                    Case 5
                                        intTemp = Asc(Mid(strRet, 8, 1)) * 256 + Asc(Mid(strRet, 9, 1))
                                        If intTemp < 32768 Then
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero44mV.BackColor = DefColorError
                                            Else
                                                txtZero44mV.BackColor = DefColorOK
                                            End If
                                            txtZero44mV.Text = intTemp.ToString

                                        Else
                                            intTemp = (65536 - intTemp) * -1
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero44mV.BackColor = DefColorError
                                            Else
                                                txtZero44mV.BackColor = DefColorOK
                                            End If
                                            txtZero44mV.Text = intTemp.ToString
                                        End If
                                        GoTo Proximo
                                    ' This is the last channel: its value goes to txtZero20mA, and
                                    ' after this the outer loop ends.
                                    Case 6
                                        intTemp = Asc(Mid(strRet, 8, 1)) * 256 + Asc(Mid(strRet, 9, 1))
                                        If intTemp < 32768 Then
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero20mA.BackColor = DefColorError
                                            Else
                                                txtZero20mA.BackColor = DefColorOK
                                            End If
                                            txtZero20mA.Text = intTemp.ToString

                                        Else
                                            intTemp = (65536 - intTemp) * -1
                                            If intTemp < -100 Or intTemp > 100 Then
                                                txtZero20mA.BackColor = DefColorError
                                            Else
                                                txtZero20mA.BackColor = DefColorOK
                                            End If
                                            txtZero20mA.Text = intTemp.ToString
                                        End If
                                        GoTo Proximo

                                End Select

                            ElseIf Asc(Mid(strRet, 2, 1)) = 192 Then
                                ' No message is shown for a 192 reply; the caller sees only the
                                ' False result.
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function

                            End If


                        Else
                            ' On a CRC mismatch, the message text is GetStrings(106 +
                            ' gintLanguage), offset by the language index, and the function exits
                            ' with False.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function

                        End If
                    Else

                        If I > 0 Then
                            ' The short-reply message uses index 99, offset by gintLanguage in the
                            ' same way as 106 above.
                            MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    End If

                End If

            Next

' The label sits inside the outer loop just before its Next, so GoTo Proximo continues with the
' next intLx.
Proximo:
        Next

        ' Reached only after all six channels were decoded, and this is the only path that returns
        ' True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI211_CalibrarZero = True
        Application.UseWaitCursor = False
        Exit Function
' The error handler tidies up the UI without showing a message, and the result stays at the False
' set at the top.
Exibir_Erro:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function


    Sub Sub_EnableButtons(ByVal pintIndex As Integer)

    End Sub

End Class
