' Lets an operator send calibration commands to a device and load a calibration file that can then
' be downloaded to it. Most button handlers build a short command string and append it to the
' shared gAsyncCmmdSend queue with a timeout and a CommandIndex; they do this only when polling is
' off and bit 0 of gintOnLineStatus is set. cmdAbrir_Click reads a .dmc file of hex text into
' fstrDwlFileDefaultDM, one decoded string per line. FunBln_DwlDefaultFile then sends those
' strings in order through MCO_FunboolEnvRecDado and checks each reply's CRC and acknowledgement
' code. Both of them use the progress form and status bar panel, and reset the wait cursor on
' every exit.
Imports System.IO
Imports System.Threading
Imports System.Threading.Thread

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form


    '===========================================================================================
    'TAB CORRENTE
    '===========================================================================================
    Private Sub cmdCorrPT100mAC8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC8.Click
        ' Queues a function 18 frame with sub-code 7. The C9 and C10 handlers below differ only in
        ' sub-code (8, 9) and CommandIndex (52, 53).
        Dim lngIndexCmmd As Long = 0
        Dim strCmmd As String = ""
        ' While a poll is running the handler shows message 133, offset by gintLanguage, and
        ' returns before touching the queue.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        'ENVIAR: 
        If (gintOnLineStatus And 1) Then
            Dim strPCCmmd As String = ""

            ' The queue grows by one slot each call, so an array with upper bound 4 becomes 0..5
            ' and this command goes into slot 5.
            lngIndexCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmmd)
            strPCCmmd = vbNullChar & vbNullChar

            ' Frame: device ID, "@", password high byte, password low byte, function, sub-code,
            ' two nulls. A password of 1000 gives Chr(3) then Chr(232), because 1000 \ 256 = 3 and
            ' 1000 Mod 256 = 232.
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & _
                Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(7) & _
                strPCCmmd

            gAsyncCmmdSend(lngIndexCmmd).Buffer = strCmmd
            gAsyncCmmdSend(lngIndexCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 51
        End If
    End Sub
    ''' <summary>
    ''' Same frame as the C8 handler with sub-code 8 and CommandIndex 52.
    ''' </summary>
    Private Sub cmdCorrPT100mAC9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC9.Click
        Dim lngIndexCmmd As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        'ENVIAR: 
        If (gintOnLineStatus And 1) Then
            Dim strPCCmmd As String = ""

            lngIndexCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmmd)
            strPCCmmd = vbNullChar & vbNullChar

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & _
                Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(8) & _
                strPCCmmd

            gAsyncCmmdSend(lngIndexCmmd).Buffer = strCmmd
            gAsyncCmmdSend(lngIndexCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 52
        End If
    End Sub
    ''' <summary>
    ''' Same frame with sub-code 9 and CommandIndex 53.
    ''' </summary>
    Private Sub cmdCorrPT100mAC10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC10.Click
        Dim lngIndexCmmd As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        'ENVIAR: 
        If (gintOnLineStatus And 1) Then
            Dim strPCCmmd As String = ""

            lngIndexCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmmd)
            strPCCmmd = vbNullChar & vbNullChar

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & _
                Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(9) & _
                strPCCmmd

            gAsyncCmmdSend(lngIndexCmmd).Buffer = strCmmd
            gAsyncCmmdSend(lngIndexCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 53
        End If
    End Sub

    ''' <summary>
    ''' Uses the same password header with function 7 and three null bytes, queued as CommandIndex
    ''' 18.
    ''' </summary>
    Private Sub cmdSpan10V_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim lngIndexCmmd As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        'ENVIAR: 
        If (gintOnLineStatus And 1) Then

            lngIndexCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmmd)

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & _
                Chr(gintSenhaCalibWUI211 Mod 256) & Chr(7) & vbNullChar & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngIndexCmmd).Buffer = strCmmd
            gAsyncCmmdSend(lngIndexCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 18
        End If
    End Sub


    Private Sub gbEscalaPT100350mV_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbEscalaPT100350mV.Enter

    End Sub

    Private Sub gbSpanSAnaCorr_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    '=======================================================================================
    'CALIBRACAO
    '=======================================================================================


    Private Sub gbCalibracao_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCalibracao.Enter

    End Sub


    ''' <summary>
    ''' Unlike the password frames, this command is only the device ID followed by byte 17, with no
    ''' "@" or password bytes, queued as CommandIndex 84.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        Dim lngIndexCmmd As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        'ENVIAR: 
        If (gintOnLineStatus And 1) Then

            lngIndexCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmmd)

            strCmmd = Chr(gbytID) & Chr(17)

            gAsyncCmmdSend(lngIndexCmmd).Buffer = strCmmd
            gAsyncCmmdSend(lngIndexCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 84
        End If
    End Sub

    Private Sub cmdTensaoRefAD_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.CursorChanged

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCriadoEm.Click

    End Sub

    ''' <summary>
    ''' Shows a file picker, displays the chosen file's dates and size, and decodes its hex lines
    ''' into fstrDwlFileDefaultDM. It enables Download only when a file was chosen and read without
    ''' error.
    ''' </summary>
    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
        Dim strFullFileName As String = ""
        Dim dlgfile As New OpenFileDialog()
        Try
            ' gstrAppPath is joined directly to "Working", so it must already end with a path
            ' separator for this to name a subfolder.
            dlgfile.InitialDirectory = gstrAppPath & "Working"
            dlgfile.Filter = "Files (*.dmc)|*.dmc"
            dlgfile.FilterIndex = 2
            dlgfile.RestoreDirectory = True

            dlgfile.Title = GetStrings(251 + gintLanguage)

            ' If the dialog is cancelled, strFullFileName stays empty and the check after this
            ' block disables Download.
            If dlgfile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim fileName As String = dlgfile.FileName
                Application.UseWaitCursor = True
                strFullFileName = fileName
                Dim FI As System.IO.FileInfo
                ' The Date and Long values go into Text through implicit conversion to String.
                FI = My.Computer.FileSystem.GetFileInfo(strFullFileName)
                lblAcessadoEm.Text = FI.LastAccessTime
                lblCriadoEm.Text = FI.CreationTime
                lblModificadoEm.Text = FI.LastWriteTime
                lblTamanho.Text = FI.Length

                Dim i As Short = 0
                ' The file name is the last piece after splitting on backslashes; "Working\X1.dmc"
                ' gives strArq "X1.dmc" and strPartNumber "X1".
                Dim astr() As String = fileName.Split("\"c)
                i = astr.GetUpperBound(0)
                Dim strArq As String
                strArq = astr(i)

                txtPathArquivoCal.Text = fileName
                Dim strPartNumber As String = strArq.Split("."c)(0)

                Dim DmtrFileReader As Short = 0
                Dim DmstrFileLine As String = ""

                Dim DMstrTemp As String = ""
                Dim DMstrCurrentReading As String = ""
                Dim DmintStrLen As Integer = 0

                Dim intIndice As Integer = 0
                Dim intAuxIndice As Short = 0

                DmtrFileReader = FreeFile()

                ' Discards any earlier file's contents, leaving one empty slot for the first line.
                ReDim fstrDwlFileDefaultDM(0)

                FileOpen(DmtrFileReader, strFullFileName, OpenMode.Input)
                Try
                Do While Not EOF(DmtrFileReader)

                    DmstrFileLine = LineInput(DmtrFileReader)

                    DmintStrLen = Len(DmstrFileLine)
                    DMstrCurrentReading = ""
                    ' Each pair of hex digits becomes one character, so the line "4140" decodes to
                    ' "A@". A pair that is not hex makes CShort throw; the inner Finally closes
                    ' the file and the outer Catch clears the path and disables Download.
                    For intIndice = 1 To DmintStrLen Step 2
                        DMstrTemp = Mid$(DmstrFileLine, intIndice, 2)
                        intAuxIndice = CShort("&H" + DMstrTemp)
                        DMstrCurrentReading = DMstrCurrentReading & Chr(intAuxIndice)
                    Next

                    ' The current last slot takes the decoded line. The array grows only when more
                    ' lines follow, so no empty slot is left at the end. An empty file leaves a
                    ' single element holding "".
                    fstrDwlFileDefaultDM(UBound(fstrDwlFileDefaultDM)) = DMstrCurrentReading

                    If Not EOF(DmtrFileReader) Then
                        ReDim Preserve fstrDwlFileDefaultDM(UBound(fstrDwlFileDefaultDM) + 1)
                    End If
                Loop
                Finally
                ' Closes the handle from FreeFile even when decoding throws part way through.
                FileClose(DmtrFileReader)
                End Try


            End If
            If strFullFileName.Length > 0 Then
                cmdDownload.Enabled = True
            Else
                cmdDownload.Enabled = False
            End If
        Catch ex As Exception
            txtPathArquivoCal.Text = ""
            cmdDownload.Enabled = False
        Finally
            ' Runs on every path, including the exception path, so the wait cursor never stays on.
            Application.UseWaitCursor = False
        End Try

    End Sub
    ' DownLoad do arquivo default para DataMatrix
    Function FunBln_DwlDefaultFile() As Boolean
        ' Sends each element of fstrDwlFileDefaultDM in order and returns True only if every line
        ' is acknowledged. Every failure closes frmPrgBar, hides the status panel and returns
        ' False. blnTryAgain holds a Timer reading in seconds for the pause after each
        ' acknowledgement.
        Dim blnTryAgain As Integer = 0
        Dim intIndex As Integer = 0
        Dim strRdgs As String = ""
        Dim strTemp As String = ""

        Dim intLineCode As Short = 0

        FunBln_DwlDefaultFile = False

        ' Starts as False and routes any runtime error to ErrHandler, so unexpected errors also
        ' return False after the screen is tidied.
        On Error GoTo ErrHandler

        Application.UseWaitCursor = True

        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        Dim intSerie As Integer
        ' intSerie is the upper bound, so the count is intSerie + 1. For three lines the bound is
        ' 2 and the progress maximum is 3, and lngIndex reaches exactly 3.
        intSerie = fstrDwlFileDefaultDM.GetUpperBound(0)
        sub_SettingPartProg(1, intSerie + 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0

        frmMain.sbStatusBar_Panel3.Maximum = intSerie + 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngIndex As Long = 0
        sub_RxTxImg(False)
        For j As Integer = 0 To intSerie
            strTemp = fstrDwlFileDefaultDM(j)

            lngIndex = lngIndex + 1
            Call sub_UpdatePrgBar(lngIndex, False)

            frmMain.sbStatusBar_Panel3.Value = lngIndex


            intLineCode = 0
            ' The second character of the line picks the expected reply: 16 maps to line code 8,
            ' 65 ("A") to line code 4, and anything else to 0. An empty line makes Asc fail, which
            ' jumps to ErrHandler.
            If Asc(Mid$(strTemp, 2, 1)) = 16 Then
                intLineCode = 8
            ElseIf Asc(Mid$(strTemp, 2, 1)) = 65 Then
                intLineCode = 4
            End If


            strRdgs = ""
            ' Allows at most two send attempts per line. A matching acknowledgement leaves with
            ' Exit For; every other outcome below exits the function.
            For intIndex = 1 To 2
                ' Sends the line to device gbytID and fills strRdgs with the reply. A False return
                ' aborts the whole download without a message.
                If Not MCO_FunboolEnvRecDado(gbytID, strTemp, strRdgs, intLineCode, False, 10) Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If


                ' Lets the UI process events between exchanges only when gbytTipoConexao is below
                ' 2.
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                End If

                MCO_Sub_GeraCRC_TCP_Com(strRdgs)

                ' A reply of two characters or fewer counts as no answer and aborts with message
                ' 99.
                If Len(strRdgs) <= 2 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                ElseIf MCO_funbool_ComparaCRC(strRdgs) Then

                    ' The acknowledgement is the line code with bit 7 set in the reply's second
                    ' character: 8 expects 136, 4 expects 132, 0 expects 128.
                    If Asc(Mid$(strRdgs, 2, 1)) = intLineCode + &H80S Then

                        ' Every line except those with code 4 is followed by a pause of just over
                        ' one second before the next line is sent.
                        If Not intLineCode = 4 Then

                            ' Timer returns seconds since midnight, and this loop spins on it, so
                            ' the UI thread is blocked during the pause.
                            blnTryAgain = Timer
                            Do Until Timer - blnTryAgain > 1
                            Loop
                        End If

                        Exit For
                    ElseIf Asc(Mid$(strRdgs, 2, 1)) = intLineCode + &H80S Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' A reply whose CRC does not match aborts with message 106.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If



                ' intIndex is 1 or 2 here, so this test holds on every pass. Any CRC-valid reply
                ' without the expected code aborts with message 99.
                If intIndex > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next

        Next

        ' Reached only after every line was acknowledged.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DwlDefaultFile = True
        Application.UseWaitCursor = False
        Exit Function

' The return value is still False from the assignment at the start.
ErrHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

        Exit Function
    End Function

    ''' <summary>
    ''' Queues CommandIndex 60 with an empty Buffer, so the entry carries only its index and
    ''' timeout. It has the same polling and online guards as the other handlers.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngIndexCmmd As Long = 0
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        'ENVIAR: 
        If (gintOnLineStatus And 1) Then
            lngIndexCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmmd)

            strCmmd = ""
            gAsyncCmmdSend(lngIndexCmmd).Buffer = strCmmd
            gAsyncCmmdSend(lngIndexCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 60
        End If
    End Sub



    ''' <summary>
    ''' On tab 2, Download is enabled only when a file path is shown. Whatever tab is clicked, a
    ''' running tmrLerCanais is stopped and cmdLerPT100_1 shows "Parar".
    ''' </summary>
    Private Sub tabCalibracao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCalibracao.Click
        Select Case Me.tabCalibracao.SelectedIndex
            Case 2
                If txtPathArquivoCal.Text.Length > 0 Then
                    cmdDownload.Enabled = True
                Else
                    cmdDownload.Enabled = False
                End If
            Case 0

            Case 1

        End Select
        If Me.tmrLerCanais.Enabled Then
            Me.tmrLerCanais.Enabled = False
            Me.cmdLerPT100_1.Text = "Parar"
        End If

    End Sub

    Private Sub tabZeroSpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGeral.Click
    End Sub

    '*****************************************************************
    '*****************************************************************
    'TAB PT100
    Private Sub cmdCorrentePT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrentePT100_1.Click
        ' Queues the password-header frame with function 12 and three null bytes as CommandIndex
        ' 77.
        Dim lngIndexCmmd As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngIndexCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmmd)

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & _
                Chr(gintSenhaCalibWUI211 Mod 256) & Chr(12) & vbNullChar & vbNullChar & vbNullChar

            gAsyncCmmdSend(lngIndexCmmd).Buffer = strCmmd
            gAsyncCmmdSend(lngIndexCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 77
        End If


    End Sub


    '===============================================
    'CORRENTE
    Private Sub cmdSpanCorrente_20mA_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click, cmdSpanCorrente_20mA_C2.Click, cmdSpanCorrente_20mA_C3.Click, cmdSpanCorrente_20mA_C4.Click, cmdSpanCorrente_20mA_C5.Click, cmdSpanCorrente_20mA_C6.Click, cmdSpanCorrente_20mA_C7.Click, cmdSpanCorrente_20mA_C8.Click, cmdSpanCorrente_20mA_C9.Click, cmdSpanCorrente_20mA_C10.Click, cmdSpanCorrente_20mA_C11.Click, cmdSpanCorrente_20mA_C12.Click, cmdSpanCorrente_20mA_C13.Click, cmdSpanCorrente_20mA_C14.Click, cmdSpanCorrente_20mA_C15.Click, cmdSpanCorrente_20mA_C16.Click
        ' One handler serves all sixteen 20 mA span buttons. The clicked button sets a channel
        ' from 0 to 15 and CommandIndex 61 + channel; for example, C5 gives channel 4 and index
        ' 65.
        Dim lngIndexCmmd As Long = 0
        Dim strCmmd As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim strPCCmmd As String = ""
            Dim intCurrentNumb As Integer = 0

            lngIndexCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmmd)

            If (sender.Equals(cmdSpanCorrente_20mA_C1)) Then
                intCurrentNumb = 0
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 61
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C2)) Then
                intCurrentNumb = 1
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 62
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C3)) Then
                intCurrentNumb = 2
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 63
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C4)) Then
                intCurrentNumb = 3
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 64
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C5)) Then
                intCurrentNumb = 4
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 65
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C6)) Then
                intCurrentNumb = 5
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 66
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C7)) Then
                intCurrentNumb = 6
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 67
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C8)) Then
                intCurrentNumb = 7
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 68
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C9)) Then
                intCurrentNumb = 8
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 69
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C10)) Then
                intCurrentNumb = 9
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 70
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C11)) Then
                intCurrentNumb = 10
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 71
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C12)) Then
                intCurrentNumb = 11
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 72
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C13)) Then
                intCurrentNumb = 12
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 73
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C14)) Then
                intCurrentNumb = 13
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 74
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C15)) Then
                intCurrentNumb = 14
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 75
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C16)) Then
                intCurrentNumb = 15
                gAsyncCmmdSend(lngIndexCmmd).CommandIndex = 76
            End If

            strPCCmmd = vbNullChar & vbNullChar

            ' Same layout as the C8 to C10 frames, with function 18 and the channel number as the
            ' sub-code byte.
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & _
                Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(intCurrentNumb) & _
                strPCCmmd

            gAsyncCmmdSend(lngIndexCmmd).Buffer = strCmmd
            gAsyncCmmdSend(lngIndexCmmd).TimeOut = 1000

        End If

    End Sub

    ''' <summary>
    ''' Empty. The click on C6 also raises the shared span handler above, so this button still
    ''' queues its command; the same holds for C2 below.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C6.Click

    End Sub

    Private Sub cmdSpanCorrente_20mA_C2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C2.Click

    End Sub

    Private Sub frmGeneralCalibration_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseCaptureChanged

    End Sub


    Private Sub tabPT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabPT100.Click

    End Sub

    Private Sub tabCorrente_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCorrente.Click

    End Sub

End Class
