' Handlers on this calibration form build command frames and append them to the shared
' gAsyncCmmdSend array, each entry carrying a buffer, a 1000 timeout and a CommandIndex. Every
' queuing handler first refuses with a message while gblnIsCommPolling.IsCommPoll is set, and it
' appends only when bit 0 of gintOnLineStatus is on; otherwise it silently does nothing.
' cmdAbrir_Click loads a .dmc file of hex-pair lines into fstrDwlFileDefaultDM and enables
' cmdDownload. FunBln_DwlDefaultFile then sends those decoded lines in order, one reply per line,
' and stops at the first failure. So a file must be opened before the download has anything to
' send.
Imports System.IO

Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Frame is the ID byte, "@", the calibration password split into high and low bytes, function
    ''' byte 18, sub-code 3 and two zero bytes; for a password of 1000 the split gives 1000 \ 256 =
    ''' 3 and 1000 Mod 256 = 232.
    ''' </summary>
    Private Sub cmdCorrPT100mAC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then
            Dim value_temp As Single = 0.0!
            Dim buff_adicao As String = ""

            ' UBound plus one, then ReDim Preserve, grows the queue by exactly one slot at the end
            ' and keeps earlier entries; UBound throws if gAsyncCmmdSend was never dimensioned.
            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buff_adicao = Chr(0) & Chr(0)
            buffer_adicao_send = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(3) & buff_adicao
            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 47

        End If

    End Sub

    ''' <summary>
    ''' Same frame as the AC4 handler with sub-code 4 and CommandIndex 48; across these handlers the
    ''' sub-code is always CommandIndex minus 44.
    ''' </summary>
    Private Sub cmdCorrPT100mAC5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then
            Dim value_temp As Single = 0.0!
            Dim buff_adicao As String = ""

            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buff_adicao = Chr(0) & Chr(0)
            buffer_adicao_send = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(4) & buff_adicao
            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 48

        End If
    End Sub

    ''' <summary>
    ''' Sub-code 5, CommandIndex 49; only the sub-code byte and the index differ from the other
    ''' correction handlers.
    ''' </summary>
    Private Sub cmdCorrPT100mAC6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then
            Dim value_temp As Single = 0.0!
            Dim buff_adicao As String = ""

            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buff_adicao = Chr(0) & Chr(0)
            buffer_adicao_send = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(5) & buff_adicao
            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 49

        End If
    End Sub

    ''' <summary>
    ''' Sub-code 6, CommandIndex 50.
    ''' </summary>
    Private Sub cmdCorrPT100mAC7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then
            Dim value_temp As Single = 0.0!
            Dim buff_adicao As String = ""

            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buff_adicao = Chr(0) & Chr(0)
            buffer_adicao_send = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(6) & buff_adicao

            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 50

        End If
    End Sub

    ''' <summary>
    ''' Sub-code 7, CommandIndex 51.
    ''' </summary>
    Private Sub cmdCorrPT100mAC8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then
            Dim value_temp As Single = 0.0!
            Dim buff_adicao As String = ""

            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buff_adicao = Chr(0) & Chr(0)
            buffer_adicao_send = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(7) & buff_adicao
            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 51

        End If
    End Sub

    ''' <summary>
    ''' Sub-code 8, CommandIndex 52.
    ''' </summary>
    Private Sub cmdCorrPT100mAC9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then
            Dim value_temp As Single = 0.0!
            Dim buff_adicao As String = ""

            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buff_adicao = Chr(0) & Chr(0)
            buffer_adicao_send = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(8) & buff_adicao
            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 52

        End If
    End Sub

    ''' <summary>
    ''' Sub-code 9, CommandIndex 53, the last of the 3 to 9 run.
    ''' </summary>
    Private Sub cmdCorrPT100mAC10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then
            Dim value_temp As Single = 0.0!
            Dim buff_adicao As String = ""

            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buff_adicao = Chr(0) & Chr(0)
            buffer_adicao_send = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(9) & buff_adicao

            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 53

        End If
    End Sub

    ''' <summary>
    ''' Unlike the correction handlers, this frame uses function byte 7 followed by three zero bytes
    ''' and is queued as CommandIndex 18.
    ''' </summary>
    Private Sub cmdSpan10V_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then

            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buffer_adicao_send = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(7) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 18
        End If

    End Sub

    Private Sub gbEscalaPT100350mV_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gbSpanSAnaCorr_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gbCalibracao_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCalibracao.Enter

    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        ' Calls MDC_SubSendCmd11 directly, with neither the polling check nor the online-status
        ' check that the queuing handlers apply.
        MDC_SubSendCmd11() 'serial
    End Sub

    Private Sub cmdTensaoRefAD_CursorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.CursorChanged

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCriadoEm.Click

    End Sub

    ''' <summary>
    ''' Opens a .dmc file, shows its access, creation, write times and size, then decodes every line
    ''' into fstrDwlFileDefaultDM; the path text box and the Download button reflect whether this
    ''' succeeded.
    ''' </summary>
    Private Sub cmdAbrir_Click(sender As Object, e As EventArgs) Handles cmdAbrir.Click

        Dim pathArquivo As String = ""
        Dim pathArquivoName As String = ""
        Dim path As New OpenFileDialog

        Try

            path.InitialDirectory = gstrAppPath & "Working"
            path.Filter = "Files (*.dmc)|*.dmc"
            path.FilterIndex = 2
            path.RestoreDirectory = True
            path.Title = GetStrings(251 + gintLanguage)
            ' When the dialog is cancelled, pathArquivo stays empty, so the check after this block
            ' disables Download even if a file was loaded earlier.
            If path.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim pathArquivoCal As String = path.FileName
                Dim pathArquivoName_temp As String = ""
                Dim fileinf As FileInfo
                Application.UseWaitCursor = True

                pathArquivo = pathArquivoCal

                fileinf = My.Computer.FileSystem.GetFileInfo(pathArquivo)
                lblAcessadoEm.Text = fileinf.LastAccessTime
                lblCriadoEm.Text = fileinf.CreationTime
                lblModificadoEm.Text = fileinf.LastWriteTime
                lblTamanho.Text = fileinf.Length

                Dim ultimoIndice As Short = 0
                Dim auxPath As String = ""
                Dim auxSep() As String

                ' The last segment after splitting on backslashes is the file name, and the part
                ' before its first dot becomes pathArquivoName, so "a.b.dmc" yields "a".
                auxSep = pathArquivoCal.Split("\")
                ultimoIndice = auxSep.GetUpperBound(0)
                auxPath = auxSep(ultimoIndice)

                Me.txtPathArquivoCal.Text = pathArquivoCal

                auxSep = auxPath.Split(".")
                pathArquivoName = auxSep(0)

                Dim fnum As Short = 0
                Dim j As Short = 0
                Dim tempData As String = ""
                Dim fstrAuxTempData As String = ""
                Dim tempDataOctal As String = ""
                Dim tempDataAciiValue As String = ""
                Dim i As Integer = 0
                Dim jValue As Short = 0

                ' The array is reset to a single empty slot, so lines from a previous file never
                ' survive; an empty file leaves that one slot holding Nothing.
                fnum = FreeFile()
                Erase fstrDwlFileDefaultDM
                ReDim fstrDwlFileDefaultDM(0)

                FileOpen(fnum, pathArquivo, OpenMode.Input)
                Try
                Do Until EOF(fnum)
                    tempData = LineInput(fnum)
                    Dim lenTempData As Integer = Len(tempData)
                    tempDataAciiValue = ""

                    ' Each pair of hex digits becomes one character, so "0A1F" becomes Chr(10) and
                    ' Chr(31); an odd-length line ends with a single-digit pair, and a non-hex
                    ' pair throws into the outer Catch, which clears the path and disables
                    ' Download.
                    For i = 1 To lenTempData Step 2
                        tempDataOctal = Mid(tempData, i, 2)
                        jValue = CShort("&H" & tempDataOctal)
                        tempDataAciiValue &= Chr(jValue)
                    Next
                    fstrDwlFileDefaultDM(fstrDwlFileDefaultDM.GetUpperBound(0)) = tempDataAciiValue

                    ' The array grows only while more lines remain, so the upper bound always
                    ' equals the line count minus one and no trailing empty slot is left.
                    If Not EOF(fnum) Then
                        ReDim Preserve fstrDwlFileDefaultDM(fstrDwlFileDefaultDM.GetUpperBound(0) + 1)
                    End If
                Loop
                Finally
                ' Finally closes the file number even when decoding throws, before the outer Catch
                ' handles the error.
                FileClose(fnum)
                End Try
                Application.UseWaitCursor = False
            End If

            If pathArquivo.Length > 0 Then
                cmdDownload.Enabled = True
            Else
                cmdDownload.Enabled = False
            End If

        Catch ex As Exception
            Application.UseWaitCursor = False
            cmdDownload.Enabled = False
            txtPathArquivoCal.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Sends each decoded line of fstrDwlFileDefaultDM in order and returns True only when every
    ''' line got an accepted reply; any failure closes the progress form, hides the status-bar gauge
    ''' and returns False.
    ''' </summary>
    Function FunBln_DwlDefaultFile() As Boolean

        Dim blnRet As Boolean = False
        Dim int_Error As Integer = 0
        Dim i As Integer = 0
        Dim bufferSend As String = ""
        Dim buffReceive As String = ""
        Dim bufferInfo As String = ""
        Dim strAddr As String = ""

        FunBln_DwlDefaultFile = False

        ' Any runtime error jumps to Leave_Function, which tidies the progress UI and returns the
        ' initial False.
        On Error GoTo Leave_Function

        Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        Dim max_prog As Integer
        Dim c_prog As Long
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        ' Progress counts lines from 1 to max_prog + 1; a file of three lines gives a bound of 2
        ' and a maximum of 3.
        max_prog = fstrDwlFileDefaultDM.GetUpperBound(0)
        sub_SettingPartProg(1, max_prog + 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = (max_prog + 1)
        frmMain.sbStatusBar_Panel3.Visible = True
        c_prog = 0
        sub_RxTxImg(False)
        For i = 0 To max_prog
            buffReceive = fstrDwlFileDefaultDM(i)
            c_prog = c_prog + 1
            sub_UpdatePrgBar(c_prog, False)
            frmMain.sbStatusBar_Panel3.Value = CInt(c_prog)
            Dim byteAddrLen As Short = 0
            Dim byteAddrAux As Integer = 0

            ' The second character of each line is taken as the function byte; 0x10 selects an
            ' address length of 8, 0x41 selects 4, and any other value leaves 0.
            Dim byteFunc As Integer = Asc(Mid(buffReceive, 2, 1))
            If byteFunc = &H10 Then
                byteAddrLen = 8
            Else
                If byteFunc = &H41 Then
                    byteAddrLen = 4
                End If
            End If

            bufferInfo = ""
            ' This loop runs exactly once with int_Error equal to 1, so each line gets a single
            ' attempt and Exit For is the only way past the failure check below.
            For int_Error = 1 To 1
                ' A False result from MCO_FunboolEnvRecDado aborts the whole download with no
                ' message.
                If Not MCO_FunboolEnvRecDado(CByte(int_Error), buffReceive, bufferInfo, byteAddrLen, False, 10) Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If
                ' DoEvents runs only when gbytTipoConexao is below 2, letting the UI repaint
                ' between lines on those connection types.
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If

                MCO_Sub_GeraCRC_TCP_Com(bufferInfo)
                ' Replies of two characters or fewer skip the checks and fall through to the
                ' generic failure at the bottom of the loop.
                If Len(bufferInfo) > 2 Then

                    If MCO_funbool_ComparaCRC(bufferInfo) Then
                        ' A reply whose second byte is not the function byte plus 128 is accepted;
                        ' for function 0x10 the rejecting value would be 144.
                        If Not Asc(Mid(bufferInfo, 2, 1)) = (byteFunc + 128) Then
                            If byteFunc = &H41 Then
                                ' DateAndTime.Timer counts seconds since midnight, and this empty
                                ' loop blocks the thread for about one second after each accepted
                                ' 0x41 line before the next is sent.
                                Dim timeCheck As Single = DateAndTime.Timer
                                While Not DateAndTime.Timer - timeCheck > 1
                                End While
                            End If
                            Exit For
                        End If
                        ' A reply carrying the function byte plus 128 ends the download at once
                        ' and returns False without a message.
                        If (Asc(Mid(bufferInfo, 2, 1))) = (byteFunc + 128) Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function

                        End If
                    Else
                        ' Reached when the reply fails MCO_funbool_ComparaCRC; the user is told
                        ' and the download stops.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If

                End If
                ' Reached only when no reply was accepted, since int_Error is still 1 here;
                ' accepted replies have already left the loop by Exit For.
                If int_Error > 0 Then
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
        ' True is set only after every line passed the checks above.
        FunBln_DwlDefaultFile = True
        Application.UseWaitCursor = False
        Exit Function

Leave_Function:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Appends CommandIndex 60 with an empty buffer, passing the same polling and online checks as
    ''' the other queuing handlers.
    ''' </summary>
    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click

        Dim size_send As Long = 0
        Dim buffer_adicao_send As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        If ((gintOnLineStatus And 1) = 1) Then

            size_send = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(size_send)
            buffer_adicao_send = ""
            gAsyncCmmdSend(size_send).Buffer = buffer_adicao_send
            gAsyncCmmdSend(size_send).TimeOut = 1000
            gAsyncCmmdSend(size_send).CommandIndex = 60
        End If

    End Sub

    Private Sub tabCalibracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCalibracao.Click
        ' Cases 0 and 1 do nothing; only the third tab updates the Download button.
        Select Case tabCalibracao.SelectedIndex
            Case 0

            Case 1

            Case 2
                ' On the third tab, Download is enabled whenever a path is shown; a file that
                ' failed to load leaves no path.
                If txtPathArquivoCal.Text.Length > 0 Then
                    cmdDownload.Enabled = True
                Else
                    cmdDownload.Enabled = False
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Handles tabGeral.Click and has an empty body.
    ''' </summary>
    Private Sub tabZeroSpan_Click(sender As Object, e As EventArgs) Handles tabGeral.Click

    End Sub

End Class
