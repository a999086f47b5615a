' Reads the zero offset of six WUI211 input ranges over the device link and shows each one on the
' form. Each offset is green-lit with DefColorOK or red-lit with DefColorError. For each channel,
' FunBln_WUI211_CalibrarZero builds a request frame from gbytID, the calibration password and the
' channel number. It sends the frame through MCO_FunboolEnvRecDado, checks the reply's CRC and
' decodes a signed 16-bit value into the matching text box. frmPrgBar and frmMain's third status
' panel are shown for the whole run and are closed or hidden on every exit path.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

#Region " Functions "
    ''' <summary>
    ''' Returns True only after all six channels get a reply that passes the CRC check. A transport
    ''' failure, a bad CRC, an &amp;HC0 status byte, a short reply or any runtime error stops the
    ''' run early and returns False. An offset outside -100..100 only colours its box and still
    ''' counts as success. pintTimeOut is passed straight to MCO_FunboolEnvRecDado for each
    ''' exchange.
    ''' </summary>
    Public Function FunBln_WUI211_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim intError, intRespBytes As Integer
        Dim strCar, strResp As String
        Dim objIndex As Object
        Dim strDadosSTX As String = ""
        Dim strDadosETX As String = ""
        Dim intZero As Integer = 0
        Dim strComm As String

        ' The result is preset to False so that every early Exit Function, and the L0 error
        ' handler, returns failure without setting it again.
        FunBln_WUI211_CalibrarZero = False
        Application.UseWaitCursor = True
        ' Any runtime error from here on jumps to L0, which closes the progress form and hides the
        ' status panel.
        On Error GoTo L0
        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        ' The progress bar and status panel have a single step, and that step is filled before any
        ' channel is read. They show activity, not per-channel progress.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim gintCurrentIndex As Long = 0
        sub_RxTxImg(False)
        gintCurrentIndex = gintCurrentIndex + 1
        sub_UpdatePrgBar(gintCurrentIndex)
        frmMain.sbStatusBar_Panel3.Value = gintCurrentIndex
        Dim gintNumBytes As Short = 0
        Dim gintReadIndex As Integer = 0
        Dim gintTot As Integer = 0
        Dim gstrCommBuf As String = ""

        'zeros
        Me.txtZero44mV.Text = Nothing
        Me.txtZero88mV.Text = Nothing
        Me.txtZero176mV.Text = Nothing
        Me.txtZero5V.Text = Nothing
        Me.txtZero10V.Text = Nothing
        Me.txtZero20mA.Text = Nothing
        ' gintTot selects the channel. Channel n is written to a fixed box: 1=10V, 2=5V, 3=176mV,
        ' 4=88mV, 5=44mV, 6=20mA. The two Select Case blocks must keep this mapping in step.
        For gintTot = 1 To 6
            Select Case gintTot
                Case 1 'lendo 10V
                    ' The 8-byte frame is the ID byte, "@", the password's high and low bytes, the
                    ' channel number and three zero bytes. For example, a password of &H1234 is
                    ' sent as &H12 then &H34.
                    gstrCommBuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
                Case 2
                    gstrCommBuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(2) & Chr(0) & Chr(0) & Chr(0)
                    ' Channels 2 to 6 wait MCO_Sub_Pausa(3) before their request is sent. Channel
                    ' 1 goes out at once.
                    MCO_Sub_Pausa(3)
                Case 3
                    gstrCommBuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(3) & Chr(0) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3)
                Case 4 'lendo 88mV
                    gstrCommBuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(4) & Chr(0) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3)
                Case 5
                    gstrCommBuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(5) & Chr(0) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3)
                Case 6
                    gstrCommBuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(6) & Chr(0) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3)
                Case Else

            End Select
            strResp = ""
            ' The exchange expects an 11-byte reply, and the value is read from bytes 8 and 9 of
            ' it.
            intRespBytes = 11 '11 bytes
            intZero = 1
            ' intZero starts at 1, so this loop makes a single attempt per channel. It leaves
            ' either through Exit Do on a decoded reply or through one of the Exit Function paths.
            Do While intZero <= 1
                ' On a failed send or receive, the UI is restored and the function returns False
                ' without a message box. Any message is left to MCO_FunboolEnvRecDado.
                If MCO_FunboolEnvRecDado(intZero, gstrCommBuf, strResp, intRespBytes, False, pintTimeOut) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                ' Pumps the message loop only when gbytTipoConexao is 0 or 1, so the form stays
                ' responsive for those connection types.
                If gbytTipoConexao < 2 Then Application.DoEvents()
                ' MCO_Sub_GeraCRC_TCP_Com is applied to the reply before MCO_funbool_ComparaCRC
                ' checks it. The order of these two calls is kept as written.
                Call MCO_Sub_GeraCRC_TCP_Com(strResp)
                If Len(strResp) > 2 Then
                    If MCO_funbool_ComparaCRC(strResp) Then
                        ' A second byte of &HC0 makes the function stop silently and return False.
                        ' The value bytes are not read.
                        If Asc(Mid(strResp, 2, 1)) = &HC0 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        Else
                            Dim Dado As Integer = 0
                            Select Case gintTot
                                Case 1
                                    ' Bytes 8 and 9 form a big-endian unsigned word from 0 to
                                    ' 65535. For example, &H00 and &H65 give 101, which is over
                                    ' 100 and gets DefColorError.
                                    Dado = (Asc(Mid(strResp, 8, 1)) * 256) + Asc(Mid(strResp, 9, 1))
                                    If Dado < 32768 Then
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = Dado.ToString
                                    Else
                                        ' A word of 32768 or more is turned into its
                                        ' two's-complement negative. For example, &HFF9C = 65436
                                        ' gives (65536 - 65436) * -1 = -100, which is inside
                                        ' -100..100 and gets DefColorOK.
                                        Dado = (65536 - Dado) * -1
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = Dado.ToString
                                    End If
                                Case 2
                                    Dado = (Asc(Mid(strResp, 8, 1)) * 256) + Asc(Mid(strResp, 9, 1))
                                    If Dado < 32768 Then
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = Dado.ToString
                                    Else
                                        Dado = (65536 - Dado) * -1
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = Dado.ToString
                                    End If
                                Case 3
                                    Dado = (Asc(Mid(strResp, 8, 1)) * 256) + Asc(Mid(strResp, 9, 1))
                                    If Dado < 32768 Then
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero176mV.BackColor = DefColorError
                                        Else
                                            txtZero176mV.BackColor = DefColorOK
                                        End If
                                        txtZero176mV.Text = Dado.ToString
                                    Else
                                        Dado = (65536 - Dado) * -1
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero176mV.BackColor = DefColorError
                                        Else
                                            txtZero176mV.BackColor = DefColorOK
                                        End If
                                        txtZero176mV.Text = Dado.ToString
                                    End If
                                Case 4
                                    Dado = (Asc(Mid(strResp, 8, 1)) * 256) + Asc(Mid(strResp, 9, 1))
                                    If Dado < 32768 Then
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero88mV.BackColor = DefColorError
                                        Else
                                            txtZero88mV.BackColor = DefColorOK
                                        End If
                                        txtZero88mV.Text = Dado.ToString
                                    Else
                                        Dado = (65536 - Dado) * -1
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero88mV.BackColor = DefColorError
                                        Else
                                            txtZero88mV.BackColor = DefColorOK
                                        End If
                                        txtZero88mV.Text = Dado.ToString
                                    End If
                                Case 5
                                    Dado = (Asc(Mid(strResp, 8, 1)) * 256) + Asc(Mid(strResp, 9, 1))
                                    If Dado < 32768 Then
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero44mV.BackColor = DefColorError
                                        Else
                                            txtZero44mV.BackColor = DefColorOK
                                        End If
                                        txtZero44mV.Text = Dado.ToString
                                    Else
                                        Dado = (65536 - Dado) * -1
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero44mV.BackColor = DefColorError
                                        Else
                                            txtZero44mV.BackColor = DefColorOK
                                        End If
                                        txtZero44mV.Text = Dado.ToString
                                    End If
                                Case 6
                                    Dado = (Asc(Mid(strResp, 8, 1)) * 256) + Asc(Mid(strResp, 9, 1))
                                    If Dado < 32768 Then
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero20mA.BackColor = DefColorError
                                        Else
                                            txtZero20mA.BackColor = DefColorOK
                                        End If
                                        txtZero20mA.Text = Dado.ToString
                                    Else
                                        Dado = (65536 - Dado) * -1
                                        If (Dado < -100) Or (Dado > 100) Then
                                            txtZero20mA.BackColor = DefColorError
                                        Else
                                            txtZero20mA.BackColor = DefColorOK
                                        End If
                                        txtZero20mA.Text = Dado.ToString
                                    End If
                                Case Else

                            End Select
                            ' Once a channel is decoded, the loop ends and the For moves on to the
                            ' next channel.
                            Exit Do
                        End If
                    Else
                        ' A CRC mismatch shows string 106 offset by gintLanguage, then aborts with
                        ' False.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' This point is reached only when the reply was two characters or shorter. intZero
                ' is still 1, so string 99 (offset by gintLanguage) is shown and the function
                ' returns False.
                If intZero > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                intZero = intZero + 1
            Loop
        Next
        ' Reached only after all six channels have been decoded. The UI is restored before the
        ' result is set to True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WUI211_CalibrarZero = True
        Application.UseWaitCursor = False
        Exit Function
' This is the error target for On Error GoTo L0. It restores the UI and returns the preset False
' without showing any message.
L0:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' The body has no statements, so any call does nothing, whatever pintIndex is.
    ''' </summary>
    Sub Sub_EnableButtons(ByVal pintIndex As Integer)
    End Sub
#End Region
End Class
