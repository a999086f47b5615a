' Runs a device calibration window: sending a password, reading float values back and tracking
' whether calibration is unlocked. FunBln_WUC211_SendSenhaCalibrar sends each queued command with
' CommandIndex 1205 and retries it. When the device accepts, it sets bit &H8 of gintOnLineStatus
' and calls liberarCalibração, and closing the form clears that bit again.
' FunBln_WUC211_CalibrarFloat sends a caller-supplied packet once and turns four reply bytes into
' a Single. Both exchanges show frmPrgBar and the main status bar panel, and close or hide them on
' every exit path, including the error handler.
Partial Public Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub frmWUC211_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears bit &H8, the same bit the password routine sets on success, so the
        ' calibration-unlocked state does not outlive the window.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Status conectado/desconectado
        gintOnLineStatus = gintOnLineStatus And Not &H8
    End Sub

    Private Sub frmWUC211_Calibracao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' on form load 17/07/2008
        cmdSalvar.Enabled = False
        ' Save and reset stay disabled until the password exchange succeeds.
        cmdResetCalib.Enabled = False
        Me.Size = New Size(818, 613)

        Me.txtDefaultCalSent.BackColor = DefColorError
        Me.txtDefaultModSent.BackColor = DefColorError

        Dim intEquipID As Integer = 0
        Dim strEquipName As String = ""

        Call Sub_GetIDandNomeEqui(intEquipID, strEquipName)

        Me.Text = "Calibração " + strEquipName

        ' Only equipment ID 25 shows the gbSA2 group; for any other ID it keeps its designer
        ' visibility.
        If intEquipID = 25 Then
            gbSA2.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when a reply passes the CRC check and its second byte is not &amp;HC0;
    ''' psngValue is written only in that case. pintTimeOut is passed straight to
    ''' MCO_FunboolEnvRecDado.
    ''' </summary>
    Public Function FunBln_WUC211_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional pintTimeOut As Integer = 2000) As Boolean
        Dim intRetVal As Integer = 0
        Dim bytVetorData(3) As Byte
        Dim strBuffer As String = ""
        FunBln_WUC211_CalibrarFloat = False
        ' The wait cursor is turned on before On Error is set, so every path after this point
        ' turns it off itself.
        Application.UseWaitCursor = True
        ' em teste
        On Error GoTo ErrorHandler

        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        ' A one-step progress range: the single exchange moves both bars from 0 to 1.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngCtrlPrg As Long = 0
        sub_RxTxImg(False)
        lngCtrlPrg = lngCtrlPrg + 1
        sub_UpdatePrgBar(lngCtrlPrg, False)
        frmMain.sbStatusBar_Panel3.Value = lngCtrlPrg

        Dim iPacketLength As Short = 0
        ' Expected reply length passed to the send/receive call.
        iPacketLength = 9
        strBuffer = ""
        ' Exactly one attempt is made. A reply that neither returns nor reaches Exit For falls
        ' through to the timeout message below, and the same happens with a reply of two
        ' characters or fewer.
        For intRetVal = 1 To 1
            If Not MCO_FunboolEnvRecDado(intRetVal, pstrBuffer, strBuffer, iPacketLength, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' Connection types below 2 get a DoEvents so the UI can repaint during the exchange.
            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            MCO_Sub_GeraCRC_TCP_Com(strBuffer)
            If Len(strBuffer) > 2 Then
                If MCO_funbool_ComparaCRC(strBuffer) Then
                    ' Mid is 1-based, so this tests the second character of the reply.
                    If Asc(Mid(strBuffer, 2, 1)) <> &HC0 Then
                        ' Reply characters 5 to 8 are stored in reverse order: if they are A, B,
                        ' C, D, bytVetorData becomes {D, C, B, A} before conversion.
                        bytVetorData(3) = Asc(Mid(strBuffer, 5, 1))
                        bytVetorData(2) = Asc(Mid(strBuffer, 6, 1))
                        bytVetorData(1) = Asc(Mid(strBuffer, 7, 1))
                        bytVetorData(0) = Asc(Mid(strBuffer, 8, 1))
                        FunBln_Convert_4BytesToFloat(bytVetorData, psngValue)
                        Exit For
                    Else
                        If Asc(Mid(strBuffer, 2, 1)) = &HC0 Then
                            ' NOK response from device
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' CRC error on packet
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' intRetVal is always 1 inside this loop, so this branch runs whenever the reply did
            ' not exit the loop earlier.
            If intRetVal > 0 Then
                ' Timeout Response from device
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUC211_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function

ErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Making the form an MDI child of frmMain and then showing frmMain keeps the parent visible
    ''' whenever this form is built.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Scans every entry of gAsyncCmmdSend. Each one with CommandIndex 1205 is sent in turn, and
    ''' the result reflects the last such entry processed. With no matching entry it returns False
    ''' and touches no UI.
    ''' </summary>
    Public Function FunBln_WUC211_SendSenhaCalibrar() As Boolean
        ' add 14/09/2015
        Dim intRetVal As Integer = 0
        Dim i As Integer = 0
        Dim strBuffer1 As String
        Dim strBuffer2 As String

        On Error GoTo ErrorHandler
        FunBln_WUC211_SendSenhaCalibrar = False

        For i = 0 To gAsyncCmmdSend.Length - 1
            If gAsyncCmmdSend(i).CommandIndex = 1205 Then
                FunBln_WUC211_SendSenhaCalibrar = False
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False
                Application.UseWaitCursor = True
                ' Hides the calibration group and disables save/reset before sending, so a failed
                ' exchange leaves them locked.
                gbCalibracao.Visible = False
                ' Configuration
                Application.UseWaitCursor = True
                ' Stops the main form's online timer for the duration of this exchange.
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                Dim lngCtrlPrg As Long = 0
                sub_RxTxImg(False)

                lngCtrlPrg = lngCtrlPrg + 1
                sub_UpdatePrgBar(lngCtrlPrg, False)
                frmMain.sbStatusBar_Panel3.Value = lngCtrlPrg

                ' Set the packet Length in the case there is no data to response
                Dim iPacketLength As Short = 0
                iPacketLength = 9
                strBuffer2 = ""
                strBuffer1 = gAsyncCmmdSend(i).Buffer
                ' Up to gbytNumRetrans + 1 attempts; for example, with gbytNumRetrans = 2 the
                ' buffer is sent at most three times.
                For intRetVal = 1 To gbytNumRetrans + 1
                    ' The short timeout of 10 is fixed here, unlike the optional timeout in the
                    ' float routine.
                    If Not MCO_FunboolEnvRecDado(intRetVal, strBuffer1, strBuffer2, iPacketLength, False, 10) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    MCO_Sub_GeraCRC_TCP_Com(strBuffer2)
                    ' A short reply or a CRC mismatch causes no message here; the loop simply
                    ' moves on to the next attempt.
                    If Len(strBuffer2) > 2 Then
                        If MCO_funbool_ComparaCRC(strBuffer2) Then
                            If Asc(Mid(strBuffer2, 2, 1)) <> &HC0 Then
                                ' OK response from device
                                Exit For
                            Else
                                If Asc(Mid(strBuffer2, 2, 1)) = &HC0 Then
                                    ' NOK response from device
                                    MsgBox(GetStrings(104 + gintLanguage) + " " + CStr(Asc(Mid(strBuffer2, 3, 1))), MsgBoxStyle.Information)
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                        End If
                    End If

                    ' Reached only after the final attempt has failed; the function returns False
                    ' without a message.
                    If intRetVal > gbytNumRetrans Then
                        ' Timeout Response from device
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                FunBln_WUC211_SendSenhaCalibrar = True
                ' Sets the bit that the FormClosed handler clears, then hands over to
                ' liberarCalibração.
                gintOnLineStatus = gintOnLineStatus Or &H8
                liberarCalibração()
                Application.UseWaitCursor = False
            End If
        Next
        Exit Function

ErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function
End Class
