' Handles buttons on a calibration form that either queue command frames for the device or load
' and send a calibration file. Most button handlers do nothing but show a message while
' gblnIsCommPolling.IsCommPoll is set. When bit 0 of gintOnLineStatus is set, they append one
' entry (frame text, 1000 timeout, command index) to the shared gAsyncCmmdSend array. The open
' handler decodes a hex text file into frames held in fstrDwlFileDefaultDM and enables the
' download button. FunBln_DwlDefaultFile sends those stored frames in order, one request and reply
' each, so the file must be loaded before it runs.
Option Explicit
Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds an 8-character frame: gbytID, "@", gintSenhaCalibWUI211 as high byte then low byte,
    ''' Chr(18), a per-button byte, then two zero bytes.
    ''' </summary>
    Private Sub cmdCorrPT100mAC4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim I As Long
        Dim STRDATA As String
        STRDATA = ""
        ' The check comes before anything is queued, so pressing the button during polling adds no
        ' entry.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        ' Only bit 0 is tested: a status of 3 gives 3 And 1 = 1 and queues the frame, while 2
        ' gives 0 and the click silently does nothing.
        If gintOnLineStatus And &H1 Then
            Dim strTemp As String = ""
            ' Appends rather than overwrites: with entries 0..4 present, UBound is 4, so I = 5 and
            ' ReDim Preserve grows the array to six entries, keeping the earlier ones.
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            strTemp = Chr(0) & Chr(0)
            ' The value is split by integer division and Mod. For example, 1234 becomes Chr(1234 \
            ' 256) = Chr(4) and Chr(1234 Mod 256) = Chr(210).
            STRDATA = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(3) & strTemp
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            ' The index travels with the frame in the queue entry. Across these sibling handlers
            ' it is always the sixth frame byte plus 44, here 3 + 44 = 47.
            gAsyncCmmdSend(I).CommandIndex = 47
        End If
    End Sub

    ''' <summary>
    ''' Same as the previous handler except that the sixth byte is 4 and the index is 48. The
    ''' following handlers step on to 5/49 through 9/53.
    ''' </summary>
    Private Sub cmdCorrPT100mAC5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim I As Long
        Dim STRDATA As String
        STRDATA = ""
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If gintOnLineStatus And &H1 Then
            Dim strTemp As String = ""
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            strTemp = Chr(0) & Chr(0)
            STRDATA = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(4) & strTemp
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            gAsyncCmmdSend(I).CommandIndex = 48
        End If
    End Sub


    Private Sub cmdCorrPT100mAC6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim I As Long
        Dim STRDATA As String
        STRDATA = ""
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If gintOnLineStatus And &H1 Then
            Dim strTemp As String = ""
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            strTemp = Chr(0) & Chr(0)
            STRDATA = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(5) & strTemp
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            gAsyncCmmdSend(I).CommandIndex = 49
        End If
    End Sub

    Private Sub cmdCorrPT100mAC7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim I As Long
        Dim STRDATA As String
        STRDATA = ""
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If gintOnLineStatus And &H1 Then
            Dim strTemp As String = ""
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            strTemp = Chr(0) & Chr(0)
            STRDATA = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(6) & strTemp
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            gAsyncCmmdSend(I).CommandIndex = 50
        End If
    End Sub
    Private Sub cmdCorrPT100mAC8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim I As Long
        Dim STRDATA As String
        STRDATA = ""
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If gintOnLineStatus And &H1 Then
            Dim strTemp As String = ""
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            strTemp = Chr(0) & Chr(0)
            STRDATA = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(7) & strTemp
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            gAsyncCmmdSend(I).CommandIndex = 51
        End If
    End Sub
    Private Sub cmdCorrPT100mAC9_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim I As Long
        Dim STRDATA As String
        STRDATA = ""
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If gintOnLineStatus And &H1 Then
            Dim strTemp As String = ""
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            strTemp = Chr(0) & Chr(0)
            STRDATA = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(8) & strTemp
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            gAsyncCmmdSend(I).CommandIndex = 52
        End If
    End Sub
    Private Sub cmdCorrPT100mAC10_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim I As Long
        Dim STRDATA As String
        STRDATA = ""
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If gintOnLineStatus And &H1 Then
            Dim strTemp As String = ""
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            strTemp = Chr(0) & Chr(0)
            STRDATA = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(9) & strTemp
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            gAsyncCmmdSend(I).CommandIndex = 53
        End If
    End Sub
    ''' <summary>
    ''' Uses the same header as the correction buttons, but the fifth byte is Chr(7) and it is
    ''' followed by three zero bytes, queued with command index 18.
    ''' </summary>
    Private Sub cmdSpan10V_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim I As Long
        Dim STRDATA As String
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If gintOnLineStatus And &H1 Then
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            STRDATA = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(7) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            gAsyncCmmdSend(I).CommandIndex = 18
        End If

    End Sub

    Private Sub gbEscalaPT100350mV_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gbSpanSAnaCorr_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gbCalibracao_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCalibracao.Enter

    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        ' Unlike the other command buttons, this calls the send routine directly, without the
        ' polling or online-status checks.
        DMC_SubSendCmd11()
    End Sub

    Private Sub cmdTensaoRefAD_CursorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.CursorChanged

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCriadoEm.Click

    End Sub

    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
        Dim strFileName As String = ""

        ' valida file dialog
        Dim openForm As New OpenFileDialog()

        Try

            ' The dialog starts in the Working folder under gstrAppPath, so gstrAppPath is
            ' expected to end with a path separator.
            openForm.InitialDirectory = gstrAppPath & "Working"
            openForm.Filter = "Files (*.dmc)|*.dmc"
            openForm.FilterIndex = 2
            openForm.RestoreDirectory = True
            openForm.Title = GetStrings(251 + gintLanguage)

            ' show file dialog
            If openForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim STRFILETOOPEN As String = openForm.FileName
                ' The wait cursor is turned off again both after the read and in the Catch, so a
                ' failure does not leave it on.
                Windows.Forms.Application.UseWaitCursor = True
                strFileName = STRFILETOOPEN
                ' Create a new FileInfo object.
                Dim DWGFile As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strFileName)
                ' The file's access, creation and write times and its length in bytes are shown in
                ' the labels before the contents are read.
                lblAcessadoEm.Text = DWGFile.LastAccessTime
                lblCriadoEm.Text = DWGFile.CreationTime
                lblModificadoEm.Text = DWGFile.LastWriteTime
                lblTamanho.Text = DWGFile.Length
                ' Separar o nome do arquivo
                Dim ccp As Short
                ccp = 0
                Dim [cStr]() As String = STRFILETOOPEN.Split("\")
                ccp = [cStr].GetUpperBound(0)
                Dim stringResultName As String = ([cStr](ccp))
                txtPathArquivoCal.Text = STRFILETOOPEN
                ' remover o txt do nome
                ' tirar o ponto e remover de novo
                Dim splitString() As String = stringResultName.Split(".")
                Dim stringResultNameFile As String = splitString(0)
                Dim t_intFile As System.Int16 = 0
                Dim t_strIn As String = ""
                Dim t_strHex As String = ""
                Dim t_strStr As String = ""
                Dim I As Integer = 0
                Dim t_bytChar As Short = 0
                t_intFile = FreeFile()
                ' Clears previously loaded frames and leaves one empty slot. An empty file
                ' therefore still ends with a single empty-string element.
                ReDim fstrDwlFileDefaultDM(0)
                FileOpen(t_intFile, strFileName, OpenMode.Input)
                Try
                Do While Not EOF(t_intFile)
                    t_strIn = LineInput(t_intFile)
                    Dim t_intLen As Integer = Len(t_strIn)
                    t_strStr = ""
                    ' Each line holds hex pairs, with each pair turned into one character. For
                    ' example, "4140" gives Chr(&H41) and Chr(&H40), which is two characters. On
                    ' an odd-length line, the last pair is a single digit.
                    For I = 1 To t_intLen Step 2
                        t_strHex = Mid$(t_strIn, I, 2)
                        t_bytChar = CShort("&H" & t_strHex)
                        t_strStr = t_strStr & Chr(t_bytChar)
                    Next I
                    ' Each line fills the current last slot, and the array grows only while more
                    ' lines remain. As a result, the element count equals the line count with no
                    ' trailing empty slot.
                    fstrDwlFileDefaultDM(fstrDwlFileDefaultDM.GetUpperBound(0)) = t_strStr
                    If Not EOF(t_intFile) Then
                        ReDim Preserve fstrDwlFileDefaultDM(fstrDwlFileDefaultDM.GetUpperBound(0) + 1)
                    End If
                Loop
                Finally
                ' The Finally closes the file number even if a bad hex pair makes CShort throw.
                ' That exception then reaches the outer Catch.
                FileClose(t_intFile)
                End Try
                Windows.Forms.Application.UseWaitCursor = False
            End If

            ' A cancelled dialog leaves strFileName empty, which disables the download button.
            If strFileName.Length > 0 Then
                cmdDownload.Enabled = True
            Else
                cmdDownload.Enabled = False
            End If


        Catch ex As Exception
            ' Any failure while opening or decoding clears the path box and disables download, so
            ' a half-loaded file cannot be sent from this button.
            Windows.Forms.Application.UseWaitCursor = False
            cmdDownload.Enabled = False
            txtPathArquivoCal.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only after every stored frame has been sent and the loop completes. Every early
    ''' exit, including the error handler, leaves the result False.
    ''' </summary>
    Function FunBln_DwlDefaultFile() As Boolean
        Dim I As Integer

        Dim STRRCV As String = ""
        Dim STRDATA As String = ""

        FunBln_DwlDefaultFile = False

        On Error GoTo errHandler
        Windows.Forms.Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        Dim intMaxIndex As Integer
        intMaxIndex = fstrDwlFileDefaultDM.GetUpperBound(0)
        ' The bound is the last index, so the progress form, status bar maximum and loop all use
        ' intMaxIndex + 1 frames. Three loaded lines give a maximum of 3 and J from 0 to 2.
        Call sub_SettingPartProg(1, intMaxIndex + 1)
        ' Execute programm
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intMaxIndex + 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngPrgIndex As Long = 0
        Call sub_RxTxImg(False)
        Dim J As Integer
        For J = 0 To intMaxIndex

            STRDATA = fstrDwlFileDefaultDM(J)
            STRRCV = ""
            lngPrgIndex = lngPrgIndex + 1
            Call sub_UpdatePrgBar(lngPrgIndex, False)
            frmMain.sbStatusBar_Panel3.Value = lngPrgIndex

            Dim bytAux As Short = 0
            ' The second character of each frame selects bytAux, which is passed to the send call
            ' and used to check the reply. A character code of 16 gives 8, 65 gives 4, and
            ' anything else gives 0.
            Select Case Asc(Mid$(STRDATA, 2, 1))
                Case 16
                    bytAux = 8
                Case 65
                    bytAux = 4
                Case Else
                    bytAux = 0
            End Select
            STRRCV = ""

            For I = 1 To 1
                ' The single-pass inner loop sends the frame once. If the send-and-receive call
                ' fails, the progress form and status bar are hidden and the function returns
                ' False.
                If MCO_FunboolEnvRecDado(gbytID, STRDATA, STRRCV, bytAux) = False Then
                    frmPrgBar.Close()
                    Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    ' UI events are pumped only for connection types whose enum value is below
                    ' MDC_ENUM_TYPECONN_WIFI_TCP.
                    If gbytTipoConexao < MDC_ENUM_TYPECONN_WIFI_TCP Then
                        Windows.Forms.Application.DoEvents()
                    End If
                End If
                ' The reply is processed by the CRC routine before its length and CRC are checked.
                MCO_Sub_GeraCRC_TCP_Com(STRRCV)
                ' A reply of two characters or fewer is treated as no answer: message 99 is shown
                ' and the download stops with False.
                If Len(STRRCV) > 2 Then
                    ' After a valid CRC, a reply whose second byte differs from bytAux + &H80 lets
                    ' the loop continue with the next frame. For bytAux 4, a reply byte other than
                    ' &H84 moves on.
                    If MCO_funbool_ComparaCRC(STRRCV) Then
                        ' the answer is freeze
                        If Asc(Mid$(STRRCV, 2, 1)) <> bytAux + &H80 Then
                            ' wait 1 second and send
                            Select Case bytAux
                                Case 65
                                    Dim dblTimer As Single
                                    dblTimer = Timer
                                    Do
                                    Loop Until (Timer - dblTimer) > 1
                                Case Else
                            End Select
                        Else
                            ' is the answer is right
                            If Asc(Mid$(STRRCV, 2, 1)) = bytAux + &H80 Then
                                ' A reply whose second byte equals bytAux + &H80 (e.g. &H88 when
                                ' bytAux is 8) ends the function here, before the remaining
                                ' frames. The result stays False.
                                Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function
                            End If
                        End If
                    Else
                        ' invalid message
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    If I > 0 Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            Next I
        Next J
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Reached only when every frame got a reply that passed the CRC check without matching
        ' bytAux + &H80.
        FunBln_DwlDefaultFile = True
        Windows.Forms.Application.UseWaitCursor = False
        Exit Function
' Any runtime error jumps here, which restores the UI and returns False.
errHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Windows.Forms.Application.UseWaitCursor = False
    End Function


    ''' <summary>
    ''' Goes through the same polling and online checks as the other buttons, then queues an entry
    ''' with an empty buffer and command index 60.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim I As Long
        Dim STRDATA As String
        STRDATA = ""
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If gintOnLineStatus And &H1 Then
            I = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(I)
            STRDATA = ""
            gAsyncCmmdSend(I).Buffer = STRDATA
            gAsyncCmmdSend(I).TimeOut = 1000
            gAsyncCmmdSend(I).CommandIndex = 60
        End If
    End Sub

    Private Sub tabCalibracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCalibracao.Click
        Select Case tabCalibracao.SelectedIndex

            Case 0
            Case 1
            Case 2
                ' Switching to the third tab re-derives the download button state from the path
                ' box. The path box is filled on a successful open and cleared on failure.
                If txtPathArquivoCal.Text.Length > 0 Then
                    cmdDownload.Enabled = True
                Else
                    cmdDownload.Enabled = False
                End If

            Case Else
        End Select

    End Sub


    Private Sub tabZeroSpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGeral.Click

    End Sub

End Class
