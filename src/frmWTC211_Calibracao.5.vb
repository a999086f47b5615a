' Implements part of a calibration form: closing it re-enables the calibration menu entry and
' clears one bit of a shared online-status flag, and loading it disables saving and reset and puts
' the equipment name in the title. The calibration function sends a command buffer, checks the
' reply's CRC and reads a float from four reply bytes. It shows a progress form and status bar,
' and hides them again on every exit path. Text comparison mode makes string comparisons here
' case-insensitive.
Option Compare Text

Partial Public Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub frmWTC211_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Clears only the bit worth 8, so a status of 13 becomes 5.
        gintOnLineStatus = gintOnLineStatus And (Not 8)
    End Sub

    Private Sub frmWTC211_Calibracao_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Dim intID As Integer = 0
        Dim strName As String = ""
        ' Both values are passed by reference, so strName holds the equipment name afterwards.
        Sub_GetIDandNomeEqui(intID, strName)
        Me.Text = "Calibração " & strName
    End Sub

    ''' <summary>
    ''' Returns True only after a reply passes the CRC check and reports no &amp;HC0 code; psngValue
    ''' is written only on that path.
    ''' </summary>
    Function FunBln_WTC211_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean


        Dim arrData(3) As Byte
        Dim strReceived As String
        Dim i As Integer
        Dim lngPosIni As Long
        Dim lngPosFim As Long


        FunBln_WTC211_CalibrarFloat = False


        System.Windows.Forms.Application.UseWaitCursor = True

        ' Any runtime error before the result is set jumps to the cleanup label and returns False.
        On Error GoTo trata_erro

        'exibe mesagem pro usuario
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        lngPosIni = 0
        sub_RxTxImg(False)
        ' lngPosFim starts at 0, so the bar is set to 1, its maximum, before sending.
        lngPosFim = lngPosFim + 1
        sub_UpdatePrgBar(lngPosFim, False)
        frmMain.sbStatusBar_Panel3.Value = lngPosFim

        Dim shtTimer As Short = 0
        shtTimer = 9
        strReceived = ""
        For i = 1 To 1
            ' A failed exchange returns False without a message.
            If Not MCO_FunboolEnvRecDado(i, pstrBuffer, strReceived, shtTimer, False, pintTimeOut) Then
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If
            MCO_Sub_GeraCRC_TCP_Com(strReceived)
            If Len(strReceived) > 2 Then
                If MCO_funbool_ComparaCRC(strReceived) Then
                    ' A second reply byte of &HC0 returns False silently.
                    If Asc(Mid$(strReceived, 2, 1)) <> &HC0 Then
                        ' Reply characters 5 to 8 are stored in reverse: for A,B,C,D the array
                        ' becomes D,C,B,A.
                        arrData(3) = Asc(Mid$(strReceived, 5, 1))
                        arrData(2) = Asc(Mid$(strReceived, 6, 1))
                        arrData(1) = Asc(Mid$(strReceived, 7, 1))
                        arrData(0) = Asc(Mid$(strReceived, 8, 1))
                        Call FunBln_Convert_4BytesToFloat(arrData, psngValue)
                        Exit For
                    Else
                        If Asc(Mid$(strReceived, 2, 1)) = &HC0 Then
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' The reply failed the CRC comparison.
                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            ' i is 1 here, so a reply of two or fewer characters shows this message and returns
            ' False.
            If i > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WTC211_CalibrarFloat = True
        System.Windows.Forms.Application.UseWaitCursor = False

        ' The result is already True, so an error raised while logging still returns True; it is
        ' shown to the user.
        If strADLogDBPath = "" Then Exit Function
        On Error Resume Next
        passDataADLogger()
        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbExclamation)
            Err.Clear()
        End If

        Exit Function

' Hides the progress indicators and leaves the result False.
trata_erro:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

    End Function

End Class
