' Calibration form handlers that queue commands for a connected sensor and load and send a
' calibration file. Each command button first checks the shared polling flag and the online status
' bit. It then appends one entry to the global gAsyncCmmdSend array with a byte buffer, a 1000
' timeout and a CommandIndex; the handlers only fill that entry and send nothing themselves.
' cmdAbrir_Click decodes a hex text file into fstrDwlFileDefaultDM. FunBln_DwlDefaultFile then
' sends those decoded lines in order through MCO_FunboolEnvRecDado and checks each reply's CRC and
' its second byte.
Option Strict Off
Option Explicit On
Imports Garravel.Mod_General
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    '------------------------------ baixando arquivo de calibração

    Private Sub cmdCorrPT100mAC8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC8.Click
        'Subrotina para corrigir a PT100 e visualizar a correção - passo1
        '----variaveis para enviar comandos para o sensor-------------------------
        Dim lngTamArrayCmmdSend As Long = 0
        Dim strBufferAuxEnvio As String = ""

        ''--------testando se pode enviar comandos, se não estará ocupado-----------------
        If gblnIsCommPolling.IsCommPoll = True Then
            ' The busy check runs before the array is grown, so a refused click leaves no
            ' half-filled entry in gAsyncCmmdSend.
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ''----------checando se está on line com sensor-----------------------
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        ' The online test reads only bit 0 of gintOnLineStatus, and it exits without a message
        ' when the sensor is offline.
        Dim fltValSendTemp As Single = 0
        Dim strTxTemp As String = ""
        '-----------------------------------------------------------------------------------
        lngTamArrayCmmdSend = UBound(gAsyncCmmdSend) + 1
        ' The new entry's index is the old upper bound plus one, and ReDim Preserve keeps the
        ' entries already queued. For example, an upper bound of 3 places this command at index 4.
        ' The fields set below must target that same index.
        ReDim Preserve gAsyncCmmdSend(lngTamArrayCmmdSend)

        '--------------------------------------------------------------------------
        strTxTemp = Chr(CInt(0)) & Chr(CInt(0))
        ' Builds an 8-character frame: ID, "@", the password's high byte and low byte, command
        ' byte 18, sub-byte 7 and the two zero characters from strTxTemp. The password splits by
        ' integer division and Mod; a value of 1000 gives Chr(3) and Chr(232), since 3*256+232 =
        ' 1000.
        strBufferAuxEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(7) & strTxTemp
        '----------------------------------------------------------------------------
        gAsyncCmmdSend(lngTamArrayCmmdSend).Buffer = strBufferAuxEnvio
        gAsyncCmmdSend(lngTamArrayCmmdSend).TimeOut = 1000
        ' Each queued entry carries its own CommandIndex. Here sub-byte 7 is paired with index 51,
        ' and the next two handlers use 52 and 53.
        gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 51

    End Sub

    ''' <summary>
    ''' Same guards and frame as cmdCorrPT100mAC8_Click, except the sub-byte is 8 and CommandIndex
    ''' is 52.
    ''' </summary>
    Private Sub cmdCorrPT100mAC9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC9.Click
        'Subrotina para corrigir a PT100 e visualizar a correção - passo1
        '----variaveis para enviar comandos para o sensor-------------------------
        Dim lngTamArrayCmmdSend As Long = 0
        Dim strBufferAuxEnvio As String = ""

        ''--------testando se pode enviar comandos, se não estará ocupado-----------------
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ''----------checando se está on line com sensor-----------------------
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        Dim fltValSendTemp As Single = 0
        Dim strTxTemp As String = ""
        '-----------------------------------------------------------------------------------
        lngTamArrayCmmdSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTamArrayCmmdSend)

        '--------------------------------------------------------------------------
        strTxTemp = Chr(CInt(0)) & Chr(CInt(0))
        strBufferAuxEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(8) & strTxTemp
        '----------------------------------------------------------------------------
        gAsyncCmmdSend(lngTamArrayCmmdSend).Buffer = strBufferAuxEnvio
        gAsyncCmmdSend(lngTamArrayCmmdSend).TimeOut = 1000
        gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 52
    End Sub

    ''' <summary>
    ''' Same guards and frame as the two handlers above, with sub-byte 9 and CommandIndex 53.
    ''' </summary>
    Private Sub cmdCorrPT100mAC10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC10.Click
        'Subrotina para corrigir a PT100 e visualizar a correção - passo1
        '----variaveis para enviar comandos para o sensor-------------------------
        Dim lngTamArrayCmmdSend As Long = 0
        Dim strBufferAuxEnvio As String = ""

        ''--------testando se pode enviar comandos, se não estará ocupado-----------------
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ''----------checando se está on line com sensor-----------------------
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        Dim fltValSendTemp As Single = 0
        Dim strTxTemp As String = ""
        '-----------------------------------------------------------------------------------
        lngTamArrayCmmdSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTamArrayCmmdSend)

        '--------------------------------------------------------------------------
        strTxTemp = Chr(CInt(0)) & Chr(CInt(0))
        strBufferAuxEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(9) & strTxTemp
        '----------------------------------------------------------------------------
        gAsyncCmmdSend(lngTamArrayCmmdSend).Buffer = strBufferAuxEnvio
        gAsyncCmmdSend(lngTamArrayCmmdSend).TimeOut = 1000
        gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 53
    End Sub

    ''' <summary>
    ''' Uses the same 8-character frame layout, but the command byte is 7 and the last three bytes
    ''' are all zero. It is queued with CommandIndex 18.
    ''' </summary>
    Private Sub cmdSpan10V_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        'Subrotina para corrigir a PT100 e visualizar a correção - passo1
        '----variaveis para enviar comandos para o sensor-------------------------
        Dim lngTamArrayCmmdSend As Long = 0
        Dim strBufferAuxEnvio As String = ""

        ''--------testando se pode enviar comandos, se não estará ocupado-----------------
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ''----------checando se está on line com sensor-----------------------
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------
        lngTamArrayCmmdSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTamArrayCmmdSend)

        '--------------------------------------------------------------------------
        strBufferAuxEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(7) & Chr(0) & Chr(0) & Chr(0)
        '----------------------------------------------------------------------------
        gAsyncCmmdSend(lngTamArrayCmmdSend).Buffer = strBufferAuxEnvio
        gAsyncCmmdSend(lngTamArrayCmmdSend).TimeOut = 1000
        gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 18
    End Sub

    Private Sub gbEscalaPT100350mV_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbEscalaPT100350mV.Enter

    End Sub

    Private Sub gbSpanSAnaCorr_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gbCalibracao_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCalibracao.Enter

    End Sub

    ''' <summary>
    ''' Queues a 2-character frame: the device ID followed by Chr(17), with no password bytes. It
    ''' uses CommandIndex 84.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        Dim lngTamArrayCmmdSend As Long = 0
        Dim strBufferAuxEnvio As String = ""
        ''--------testando se pode enviar comandos, se não estará ocupado-----------------
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ''----------checando se está on line com sensor-----------------------
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------
        lngTamArrayCmmdSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTamArrayCmmdSend)
        '--------------------------------------------------------------------------
        strBufferAuxEnvio = Chr(gbytID) & Chr(17)
        '----------------------------------------------------------------------------
        gAsyncCmmdSend(lngTamArrayCmmdSend).Buffer = strBufferAuxEnvio
        gAsyncCmmdSend(lngTamArrayCmmdSend).TimeOut = 1000
        gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 84
    End Sub

    Private Sub cmdTensaoRefAD_CursorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.CursorChanged

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCriadoEm.Click

    End Sub

    ''' <summary>
    ''' Lets the user pick a .dmc file and shows its access, creation, write times and size in the
    ''' labels. Each text line is decoded from hex pairs into one element of fstrDwlFileDefaultDM.
    ''' The download button is enabled only when a file was chosen and read without an exception.
    ''' </summary>
    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
        'Subrotina para abrir arquivo dmc para download
        Dim strFileNamePath As String = ""
        Dim strFileNamePathError As String = ""
        Dim InputFileDialog As OpenFileDialog = New OpenFileDialog
        Dim iB As Short = 0
        Try

            InputFileDialog.InitialDirectory = gstrAppPath & "Working"
            InputFileDialog.Filter = "Files (*.dmc)|*.dmc"
            InputFileDialog.FilterIndex = 2
            InputFileDialog.RestoreDirectory = True
            InputFileDialog.Title = GetStrings(251 + gintLanguage)

            ' If the dialog is cancelled, strFileNamePath stays empty, and the check after this
            ' block disables cmdDownload.
            If InputFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                Dim stream As String
                Dim strAuxTemp As String
                strAuxTemp = ""
                stream = InputFileDialog.FileName
                System.Windows.Forms.Application.UseWaitCursor = True
                strFileNamePath = stream
                Dim prjDAtaBaseInfo As System.IO.FileInfo
                prjDAtaBaseInfo = My.Computer.FileSystem.GetFileInfo(strFileNamePath)
                ' The FileInfo date and size values are assigned to label Text, which relies on
                ' the implicit conversion allowed by Option Strict Off.
                lblAcessadoEm.Text = prjDAtaBaseInfo.LastAccessTime
                lblCriadoEm.Text = prjDAtaBaseInfo.CreationTime
                lblModificadoEm.Text = prjDAtaBaseInfo.LastWriteTime
                lblTamanho.Text = prjDAtaBaseInfo.Length
                Dim iUltimoIndice As Short
                Dim istrPathAux As String
                Dim splArrayBarraInvert() As String

                iUltimoIndice = 0
                istrPathAux = ""
                ' Splitting on the backslash and taking the last element gives the file name with
                ' its extension. For "C:\a\cal.dmc" this is "cal.dmc", and the split on "." below
                ' gives "cal".
                splArrayBarraInvert = stream.Split(CChar("\"))
                iUltimoIndice = splArrayBarraInvert.GetUpperBound(0)
                istrPathAux = splArrayBarraInvert(iUltimoIndice)

                txtPathArquivoCal.Text = stream
                ''------------------------------
                splArrayBarraInvert = istrPathAux.Split(CChar("."))
                Dim istrNameFile As String = splArrayBarraInvert(0)
                '-----------------------------------------------------
                Dim i As Short
                iB = 0
                i = 0
                Dim InputString As String = ""
                Dim strAuxhex1 As String = ""
                Dim strAuxhex2 As String = ""
                Dim strASCIIString As String = ""
                Dim temp1 As Short
                Dim s As Integer = 0
                ' FreeFile supplies a free legacy file number. iB stays nonzero after this, so the
                ' Catch block can tell that a file may be open.
                iB = FreeFile()

                ' The decoded array is reset to a single empty element before reading, so lines
                ' from a previously opened file never remain.
                Erase fstrDwlFileDefaultDM
                ReDim fstrDwlFileDefaultDM(0)
                FileOpen(iB, strFileNamePath, OpenMode.Input)        ' Open input file.

                ' A file with no lines never enters this loop, and it leaves fstrDwlFileDefaultDM
                ' with one empty string.
                Do While Not EOF(iB)
                    InputString = LineInput(iB)          ' Read line of data.
                    Dim intLenLinha As Integer = Len(InputString)
                    strASCIIString = ""
                    ' Each pair of hex digits becomes one character. The line "0A1F" becomes
                    ' Chr(10) & Chr(31). If a line has odd length, its last pass reads one digit,
                    ' so "0A1" adds Chr(1). A non-hex pair throws when converted and lands in the
                    ' Catch block.
                    For s = 1 To intLenLinha Step 2
                        strAuxhex1 = Mid(InputString, s, 2)
                        temp1 = "&H" & strAuxhex1
                        strASCIIString = strASCIIString & Chr(temp1)
                    Next
                    ' The current line always goes into the last slot. The array grows only when
                    ' more input remains, so its upper bound ends equal to the line count minus
                    ' one, which FunBln_DwlDefaultFile uses as its loop limit.
                    fstrDwlFileDefaultDM(fstrDwlFileDefaultDM.GetUpperBound(0)) = strASCIIString
                    If EOF(iB) = False Then
                        ReDim Preserve fstrDwlFileDefaultDM(fstrDwlFileDefaultDM.GetUpperBound(0) + 1)
                    End If
                Loop
                FileClose(iB)
            End If
            ' This runs only when no exception occurred. A path exists only if the dialog returned
            ' OK and the whole file decoded.
            If strFileNamePath.Length > 0 Then
                cmdDownload.Enabled = True
            Else
                cmdDownload.Enabled = False
            End If
        Catch ex As Exception
            ' On any failure the file is closed, the path box is cleared and download is disabled.
            ' tabCalibracao_Click reads that path box to decide whether to re-enable the button.
            If iB > 0 Then FileClose(iB)
            txtPathArquivoCal.Text = ""
            cmdDownload.Enabled = False
        Finally
            ' Finally turns the wait cursor off on every path, including a cancelled dialog, where
            ' it was never turned on.
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends every decoded line of fstrDwlFileDefaultDM in order and returns True only after the
    ''' last line is acknowledged. The progress form and the status-bar panel are shown at the
    ''' start. Every exit path closes or hides them and turns the wait cursor off, so any new exit
    ''' must do the same.
    ''' </summary>
    Public Function FunBln_DwlDefaultFile() As Boolean
        Dim blnConvEvent As Boolean = False
        Dim intContTentativas As Integer = 0
        Dim i_program As Integer = 0
        Dim strRxData As String = ""
        Dim strTxData As String = ""
        Dim strRxTemp As String = ""
        Dim strTxTemp As String = ""
        FunBln_DwlDefaultFile = False

        '----------------------------------------------------
        On Error GoTo Err_Handler
        System.Windows.Forms.Application.UseWaitCursor = True
        frmPrgBar.Show()
        Mod_COMM.sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Dim lngQtdeLinhasProg As Integer = 0
        Dim lngReadContLine As Long = 0
        ' The upper bound gives the loop limit, and the line count is one more. With 5 lines the
        ' loop runs 0 to 4, and the progress value rises from 1 to a maximum of 5.
        lngQtdeLinhasProg = fstrDwlFileDefaultDM.GetUpperBound(0)
        sub_SettingPartProg(1, lngQtdeLinhasProg + 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = lngQtdeLinhasProg + 1
        frmMain.sbStatusBar_Panel3.Visible = True
        lngReadContLine = 0
        sub_RxTxImg(False)

        For i_program = 0 To lngQtdeLinhasProg
            strTxData = fstrDwlFileDefaultDM(i_program)
            lngReadContLine = lngReadContLine + 1
            sub_UpdatePrgBar(lngReadContLine, False)
            frmMain.sbStatusBar_Panel3.Value = lngReadContLine
            '----------------------------------------------------------------
            Dim bytTempHex As Short = 0
            Dim bytTempHex2 As Integer = 0
            ' The second byte of the line being sent picks the value passed as
            ' MCO_FunboolEnvRecDado's fourth argument. A byte of 16 gives 8, 65 gives 4, and any
            ' other byte leaves 0.
            bytTempHex2 = Asc(Mid(strTxData, 2, 1))
            Select Case bytTempHex2
                Case 16
                    bytTempHex = 8
                Case 65
                    bytTempHex = 4
            End Select
            strRxData = ""
            intContTentativas = 1
            Do
                ' If the send/receive call reports failure, the download stops at once and returns
                ' False, with no message shown here.
                If MCO_FunboolEnvRecDado(CByte(intContTentativas), strTxData, strRxData, bytTempHex, False, 10) = False Then
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                ' Window messages are pumped only when gbytTipoConexao is 0 or 1, so other
                ' connection types get no UI refresh during the transfer.
                If gbytTipoConexao < 2 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' The reply passes through MCO_Sub_GeraCRC_TCP_Com before MCO_funbool_ComparaCRC
                ' checks it. Replies of two characters or fewer skip both checks.
                Call MCO_Sub_GeraCRC_TCP_Com(strRxData)
                If Len(strRxData) > 2 Then
                    If MCO_funbool_ComparaCRC(strRxData) = True Then
                        ' A reply whose second byte equals the sent byte plus 128 ends the
                        ' download and returns False. For example, sending 16 and getting back 144
                        ' stops the transfer at that line.
                        If Asc(Mid(strRxData, 2, 1)) = bytTempHex2 + 128 Then
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        Else
                            ' After an accepted reply to a line whose second byte is 65, the loop
                            ' waits until Timer advances by more than one second before the next
                            ' line is sent.
                            If bytTempHex2 = 65 Then
                                Dim fltrefTime As Single = 0
                                fltrefTime = Microsoft.VisualBasic.Timer()
                                Do Until Microsoft.VisualBasic.Timer() - fltrefTime > 1
                                Loop
                            End If
                            ' This is the only path to the next line: a valid CRC and a second
                            ' byte other than the sent value plus 128.
                            Exit Do
                        End If
                    Else
                        ' A CRC mismatch shows message 106 and aborts with False.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' intContTentativas starts at 1, so this branch always fires here. A reply too
                ' short to check therefore shows message 99 and aborts, and each line gets only
                ' one attempt.
                If intContTentativas > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                intContTentativas = intContTentativas + 1
            Loop While intContTentativas <= 1
        Next i_program
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' True is set only here, after every line has passed the checks above.
        FunBln_DwlDefaultFile = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
' Any runtime error jumps here. The function then returns its initial False, and the progress UI
' is hidden.
Err_Handler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Uses the same busy and online guards as the other buttons, then queues an entry with an
    ''' empty buffer and CommandIndex 60.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click

        '----variaveis para enviar comandos para o sensor-------------------------
        Dim lngTamArrayCmmdSend As Long = 0
        Dim strBufferAuxEnvio As String = ""
        ''--------testando se pode enviar comandos, se não estará ocupado-----------------

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ''----------checando se está on line com sensor-----------------------
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        ''-----------------------------------------------------------------------------------
        lngTamArrayCmmdSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTamArrayCmmdSend)

        strBufferAuxEnvio = ""
        '----------------------------------------------------------------------------
        gAsyncCmmdSend(lngTamArrayCmmdSend).Buffer = strBufferAuxEnvio
        gAsyncCmmdSend(lngTamArrayCmmdSend).TimeOut = 1000
        gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 60
    End Sub

    Private Sub tabCalibracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCalibracao.Click

        ' Selecting tab index 2 syncs cmdDownload with the path box, so the button is enabled
        ' exactly when a file path is shown. Indexes 0 and 1 change nothing here.
        Select Case tabCalibracao.SelectedIndex
            Case 0
            Case 1
            Case 2
                If txtPathArquivoCal.Text.Length > 0 Then
                    cmdDownload.Enabled = True
                Else
                    cmdDownload.Enabled = False
                End If

            Case Else
        End Select
        '------------------------------------------------
        If tmrLerCanais.Enabled = True Then
            ' On any tab click, a running tmrLerCanais is stopped and cmdLerPT100_1's caption is
            ' set to "Parar".
            tmrLerCanais.Enabled = False
            cmdLerPT100_1.Text = "Parar"
        End If
    End Sub

    Private Sub tabZeroSpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGeral.Click

    End Sub

    ''' <summary>
    ''' Queues the 8-character frame with command byte 12 and three zero bytes, under CommandIndex
    ''' 77.
    ''' </summary>
    Private Sub cmdCorrentePT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrentePT100_1.Click
        'Subrotina para corrigir a PT100 e visualizar a correção - passo1
        '----variaveis para enviar comandos para o sensor-------------------------
        Dim lngTamArrayCmmdSend As Long = 0
        Dim strBufferAuxEnvio As String = ""

        ''--------testando se pode enviar comandos, se não estará ocupado-----------------
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ''----------checando se está on line com sensor-----------------------
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------
        lngTamArrayCmmdSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTamArrayCmmdSend)

        '--------------------------------------------------------------------------
        strBufferAuxEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(12) & Chr(0) & Chr(0) & Chr(0)
        '----------------------------------------------------------------------------
        gAsyncCmmdSend(lngTamArrayCmmdSend).Buffer = strBufferAuxEnvio
        gAsyncCmmdSend(lngTamArrayCmmdSend).TimeOut = 1000
        gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 77
    End Sub

    ''' <summary>
    ''' One handler serves all sixteen 20 mA span buttons. The clicked button sets both the channel
    ''' byte and the CommandIndex.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click, cmdSpanCorrente_20mA_C2.Click, cmdSpanCorrente_20mA_C3.Click, cmdSpanCorrente_20mA_C4.Click, cmdSpanCorrente_20mA_C5.Click, cmdSpanCorrente_20mA_C6.Click, cmdSpanCorrente_20mA_C7.Click, cmdSpanCorrente_20mA_C8.Click, cmdSpanCorrente_20mA_C9.Click, cmdSpanCorrente_20mA_C10.Click, cmdSpanCorrente_20mA_C11.Click, cmdSpanCorrente_20mA_C12.Click, cmdSpanCorrente_20mA_C13.Click, cmdSpanCorrente_20mA_C14.Click, cmdSpanCorrente_20mA_C15.Click, cmdSpanCorrente_20mA_C16.Click
        'Subrotina para corrigir a PT100 e visualizar a correção - passo1
        '----variaveis para enviar comandos para o sensor-------------------------
        Dim lngTamArrayCmmdSend As Long = 0
        Dim strBufferAuxEnvio As String = ""

        ''--------testando se pode enviar comandos, se não estará ocupado-----------------
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ''----------checando se está on line com sensor-----------------------
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        Dim fltValSendTemp As Single = 0
        Dim strTxTemp As String = ""
        Dim bytContChnl As Integer = 0
        '-----------------------------------------------------------------------------------
        lngTamArrayCmmdSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTamArrayCmmdSend)
        ' Button Cn gives channel n-1 and CommandIndex 60+n. For example, C5 gives channel 4 and
        ' index 65, and C16 gives channel 15 and index 76. The CommandIndex is written straight
        ' into the entry appended above.
        If sender.Equals(cmdSpanCorrente_20mA_C1) Then
            bytContChnl = 0
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 61
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C2) Then
            bytContChnl = 1
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 62
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C3) Then
            bytContChnl = 2
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 63
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C4) Then
            bytContChnl = 3
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 64
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C5) Then
            bytContChnl = 4
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 65
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C6) Then
            bytContChnl = 5
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 66
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C7) Then
            bytContChnl = 6
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 67
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C8) Then
            bytContChnl = 7
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 68
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C9) Then
            bytContChnl = 8
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 69
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C10) Then
            bytContChnl = 9
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 70
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C11) Then
            bytContChnl = 10
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 71
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C12) Then
            bytContChnl = 11
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 72
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C13) Then
            bytContChnl = 12
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 73
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C14) Then
            bytContChnl = 13
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 74
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C15) Then
            bytContChnl = 14
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 75
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C16) Then
            bytContChnl = 15
            gAsyncCmmdSend(lngTamArrayCmmdSend).CommandIndex = 76
        End If
        '--------------------------------------------------------------------------
        strTxTemp = Chr(CInt(0)) & Chr(CInt(0))
        ' The frame matches the PT100 correction frames, with command byte 18. The channel number
        ' takes the sub-byte position, followed by two zero characters. Channel 9 from C10 puts
        ' Chr(9) there.
        strBufferAuxEnvio = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(bytContChnl) & strTxTemp
        '----------------------------------------------------------------------------
        gAsyncCmmdSend(lngTamArrayCmmdSend).Buffer = strBufferAuxEnvio
        gAsyncCmmdSend(lngTamArrayCmmdSend).TimeOut = 1000

    End Sub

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
