' Downloads a file from a WED701 device frame by frame on a background worker and appends each
' frame to gstrArquivoWED701. DoWork sends a start command, then requests frames with "DL200 FRM n
' ." until the device answers with frame 0. It retries a request up to three times and reports the
' next frame number as progress. ProgressChanged runs on the screen's thread and builds or
' advances the progress display. RunWorkerCompleted marks the file's list entry as succeeded only
' when DoWork set e.Result to 1. Option Compare Text makes the = comparisons on reply tokens
' case-insensitive.
Option Compare Text

Imports System.ComponentModel

Partial Public Class frmWED701_Comm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Four Single proportions for a control's height, width, top and left; nothing here reads or
    ''' writes them.
    ''' </summary>
    Private Structure CtrlProportions
        Public HeightProportions As Single
        Public WidthProportions As Single
        Public TopProportions As Single
        Public LeftProportions As Single
    End Structure

#Region "BackGroundWorker - Baixar Arquivo WED701"

    ''' <summary>
    ''' Runs on the worker thread, so boxes go through FunMsgBoxTela and screen updates through
    ''' ReportProgress. The outer loop runs once per frame while blnArquivoBaixadoComSucesso stays
    ''' True. The inner loop sends one request and passes through it at most three times. Any exit
    ''' with that flag False ends the download.
    ''' </summary>
    Private Sub bgwThread_Comm_Baixar_WED701_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_Baixar_WED701.DoWork
        Try
            ' Set for the whole download and cleared on both the normal and the exception exit.
            gblnBaixarArquivoWED701 = True

            gdblTimeCycle = 0
            ' 0 makes RunWorkerCompleted mark the file as failed; only the end-of-file path sets
            ' 1.
            e.Result = 0
            Dim shtTimeOut As Short = 0
            Dim blnArquivoBaixadoComSucesso As Boolean = False

            shtTimeOut = 512
            ' Paired with Sub_CtrlExpMem(True) on both exits.
            Sub_CtrlExpMem(False)

            Dim strBufferEnvio_WED701 As String = ""
            Dim strBufferPort As String = ""
            Dim strBufferDados As String = String.Empty

            Dim shtCont As Integer = 0
            Dim blnLoop As Boolean = False

            Dim lngFrameCheckSum As Long = 0
            Dim lngFrameAtual As Long = 0
            Dim blnFullCompress As Boolean = False

            Dim lngBufferAux_SplitFrameNumber As Integer = 0
            Dim dblTempoCiclo As Double = 0.0


            ' Progress 0 tells ProgressChanged to set up the progress screen; later reports carry
            ' frame numbers.
            bgwThread_Comm_Baixar_WED701.ReportProgress(0)
            Do
                shtCont = 1
                Do
                    strBufferEnvio_WED701 = Nothing
                    sub_RxTxImg(False)
                    ' A cancel replaces the request that was due with the abort command, and
                    ' blnLoop records that the abort was sent.
                    If gblnCancelTransfData Then
                        strBufferPort = "DL200 ABORT"
                        blnLoop = True
                    Else
                        ' Before the first "K" reply the start command is sent; afterwards the
                        ' request names the next frame, e.g. "DL200 FRM 3 ." once frames 1 and 2
                        ' were written.
                        If blnArquivoBaixadoComSucesso = False Then
                            strBufferPort = Trim(fstrCmdBaixarDados)
                        Else
                            strBufferPort = "DL200 FRM " & lngFrameAtual & " ."
                        End If
                    End If

                    ' Start time of this request; only accepted frames add their elapsed time to
                    ' gdblTimeCycle.
                    Dim sngTimeIni As Double = Microsoft.VisualBasic.Timer
                    ' The reply is read from strBufferEnvio_WED701 below; a False return ends the
                    ' download without a retry.
                    If MCO_FunboolEnvRecDado(shtCont, strBufferPort, strBufferEnvio_WED701, shtTimeOut, False, 60) = False Then
                        FunMsgBoxTela("Erro na transferência de dados do arquivo!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        Application.UseWaitCursor = False
                        blnArquivoBaixadoComSucesso = False
                        Exit Do
                    Else
                        ' After an abort, an echo of the abort command means the device accepted
                        ' it; any other reply is shown as a failure code. Both end the download.
                        If gblnCancelTransfData And blnLoop Then
                            If strBufferEnvio_WED701 = strBufferPort Then
                                FunMsgBoxTela("Cancelado transferência de dados do arquivo!", MsgBoxStyle.Exclamation, GetStrings(103 + gintLanguage))
                                Application.UseWaitCursor = False
                                blnArquivoBaixadoComSucesso = False
                                My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, "*********Tranfer Cancelled!********* " & DateTime.Now.ToString, append:=True)
                                Exit Do
                            Else
                                blnArquivoBaixadoComSucesso = False
                                FunMsgBoxTela("Arquivo não baixado. Código: " & strBufferEnvio_WED701, MsgBoxStyle.Exclamation)
                                Exit Do
                            End If
                        End If
                    End If

                    ' The start command succeeds only if the reply ends with "K". Control then
                    ' falls to the retry counter, so the request for frame 1 goes out as the next
                    ' pass of this same inner loop.
                    If blnArquivoBaixadoComSucesso = False Then
                        If strBufferEnvio_WED701.EndsWith("K") Then
                            blnArquivoBaixadoComSucesso = True
                            lngFrameAtual = 1
                        Else
                            FunMsgBoxTela("Arquivo não baixado. Código: " & strBufferEnvio_WED701, MsgBoxStyle.Exclamation)
                            Exit Do
                        End If
                    Else
                        'O programa divide a resposta do equipamento, tokenizando pelo caracter " ".
                        '"DL200 FRM [0-9]+ E"
                        Dim strWED701DL200CmdSplit As String() = strBufferEnvio_WED701.Split(New Char() {" "c})

                        ' Token 2 is the frame number or a word that ends the transfer. A reply
                        ' with fewer than three tokens throws here and lands in the Catch.
                        If strWED701DL200CmdSplit(2) = "ABORTED" Or strWED701DL200CmdSplit(2) = "END" Or strWED701DL200CmdSplit(2) = "DONT" Then
                            blnArquivoBaixadoComSucesso = False
                            FunMsgBoxTela("Arquivo não baixado. Código: " & strBufferEnvio_WED701, MsgBoxStyle.Exclamation)
                            Exit Do
                        End If

                        ' Val gives 0 for non-numeric text, so an unknown word is treated like the
                        ' last-frame number 0.
                        lngBufferAux_SplitFrameNumber = Val(strWED701DL200CmdSplit(2))

                        ' A reply for the wrong frame falls through to the retry counter, and the
                        ' same frame is requested again.
                        If lngBufferAux_SplitFrameNumber = lngFrameAtual Or lngBufferAux_SplitFrameNumber = 0 Then
                            ' lngFrameAtual is 0 only after the last frame was written and "DL200
                            ' FRM 0 ." was sent. The matching reply closes the file with a marker
                            ' line and sets e.Result to 1.
                            If lngFrameAtual = 0 Then
                                My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, "*********End of file!********* " & DateTime.Now.ToString, append:=True)
                                FunMsgBoxTela("Arquivo recebido com sucesso!", MsgBoxStyle.Exclamation)
                                blnArquivoBaixadoComSucesso = False
                                e.Result = 1
                                Exit Do
                            End If

                            ' Token 3 is the payload length; in "DL200 FRM 1 528 ..." it is 528.
                            ' The payload is everything from character 22 on, and the frame is
                            ' accepted only when its length equals that number.
                            Dim lngFileSize As Integer = Val(strWED701DL200CmdSplit(3))

                            strBufferDados = Mid(strBufferEnvio_WED701, 22)

                            If lngFileSize = strBufferDados.Length Then
                                ' Counts accepted frames; the first one carries the format line.
                                lngFrameCheckSum += 1

                                If lngFrameCheckSum = 1 Then
                                    ' The format is the text after the first colon on the reply's
                                    ' first line, which ends at the first line feed.
                                    Dim arrBufferAuxA = strBufferEnvio_WED701.Split(New Char() {Chr(10)})
                                    Dim arrBufferAuxB = arrBufferAuxA(0).Split(":")
                                    Dim strFormat As String = arrBufferAuxB(1)
                                    strFormat.Trim()

                                    ' Format E takes the payload from character 31 instead, maps
                                    ' each character, and writes it with a "FORMAT: E" prefix.
                                    ' blnFullCompress makes later frames use the same mapping.
                                    If strFormat.Contains("E") Then
                                        'DL200 FRM 1 528 (21 bytes)
                                        strBufferDados = Mid(strBufferEnvio_WED701, 31)
                                        blnFullCompress = True

                                        Dim asciiUncompress As Integer
                                        ' Each character code has 10 subtracted and is then XORed
                                        ' with 51; for example code 75 becomes 65, and 65 Xor 51 =
                                        ' 114.
                                        For shtIndexAux = 1 To strBufferDados.Length
                                            asciiUncompress = Asc(Mid(strBufferDados, shtIndexAux, 1))
                                            asciiUncompress = asciiUncompress - 10
                                            asciiUncompress = asciiUncompress Xor 51

                                            Mid(strBufferDados, shtIndexAux, 1) = Chr(asciiUncompress)
                                        Next

                                        strBufferDados = "FORMAT: E" & strBufferDados

                                        My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, strBufferDados, append:=True)
                                    ElseIf strFormat.Contains("N") Then
                                        blnFullCompress = False
                                        My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, strBufferDados, append:=True)
                                    Else
                                        ' Any other format stores the message in
                                        ' gstrWED701BufferDwlFile and ends the download without a
                                        ' box.
                                        gstrWED701BufferDwlFile = "Arquivo inválido ou corrompido. " & strBufferEnvio_WED701
                                        blnArquivoBaixadoComSucesso = False
                                        Exit Do
                                    End If
                                Else
                                    If blnFullCompress Then
                                        Dim asciiUncompress As Integer
                                        For shtIndexAux = 1 To strBufferDados.Length
                                            asciiUncompress = Asc(Mid(strBufferDados, shtIndexAux, 1))
                                            asciiUncompress = asciiUncompress - 10
                                            asciiUncompress = asciiUncompress Xor 51

                                            Mid(strBufferDados, shtIndexAux, 1) = Chr(asciiUncompress)
                                        Next

                                        My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, strBufferDados, append:=True)
                                    Else
                                        My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, strBufferDados, append:=True)
                                    End If
                                End If

                                ' Frame 0 from the device is its last frame. lngFrameAtual becomes
                                ' 0, so the next outer pass asks for frame 0 and gets the closing
                                ' confirmation.
                                If lngBufferAux_SplitFrameNumber = 0 Then
                                    lngFrameAtual = 0
                                    Exit Do
                                Else
                                    lngFrameAtual += 1
                                    Debug.Print("Numero do frame: " & lngFrameAtual)
                                    ' Reports the number of the next frame to request, not a
                                    ' percentage.
                                    bgwThread_Comm_Baixar_WED701.ReportProgress(lngFrameAtual)
                                End If

                                dblTempoCiclo = (Microsoft.VisualBasic.Timer - sngTimeIni)
                                gdblTimeCycle += dblTempoCiclo
                                gdblTimeCycle = Math.Round(gdblTimeCycle, 3)
                                Debug.Print("Tempo transcorrido: " & gdblTimeCycle)

                                ' An accepted frame leaves the inner loop, so the next outer pass
                                ' restarts the retry count at 1.
                                Exit Do
                            Else
                                'Reenviar frame. Perda da integridade dos dados.
                            End If
                        End If
                    End If

                    ' Reached after a wrong frame number, and once after the "K" reply; the third
                    ' failing pass ends the download with an error box.
                    If shtCont > 2 Then
                        FunMsgBoxTela("Erro enviar comando baixar arquivo!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        blnArquivoBaixadoComSucesso = False
                        Exit Do
                    Else
                        shtCont = shtCont + 1
                    End If
                Loop While shtCont <= 3
            Loop While blnArquivoBaixadoComSucesso

            gblnBaixarArquivoWED701 = False
            Application.UseWaitCursor = False
            Sub_CtrlExpMem(True)

        Catch ex As Exception
            ' Any exception, including one from a short reply, ends the download with e.Result
            ' still 0. It still clears the flag and calls Sub_CtrlExpMem(True).
            FunMsgBoxTela("Erro ao enviar/receber dados do equipamento. Transferência do arquivo abortada!", MsgBoxStyle.Critical)
            gblnBaixarArquivoWED701 = False
            Application.UseWaitCursor = False
            Sub_CtrlExpMem(True)
        End Try
    End Sub
    ''' <summary>
    ''' A box of the download worker, shown on this screen's thread; the worker waits for its answer. A box
    ''' made on the worker's own thread would make its form and fonts off the screens' thread. A screen closed
    ''' during the download leaves the box to the worker.
    ''' </summary>
    Private Function FunMsgBoxTela(ByVal pstrTexto As String, ByVal penmEstilo As MsgBoxStyle, Optional ByVal pstrTitulo As String = Nothing) As MsgBoxResult
        Try
            Return CType(Me.Invoke(New Func(Of MsgBoxResult)(Function() MsgBox(pstrTexto, penmEstilo, pstrTitulo))), MsgBoxResult)
        Catch ex As InvalidOperationException
            Return MsgBox(pstrTexto, penmEstilo, pstrTitulo)
        End Try
    End Function
    Private Sub bgwThread_Comm_Baixar_WED701_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_Baixar_WED701.ProgressChanged
        ' Report 0 shows the progress screen and the status-bar bar, with
        ' glngNumFramesWED701BaixarArquivo read as the maximum.
        If e.ProgressPercentage = 0 Then
            frmMain.sbStatusBar_Panel3.Visible = True
            frmPrgBar.Show()
            frmPrgBar.SubBlnHabilitaCmdCancel(True)
            sub_EnableImg(False)
            sub_UpdatePrgBar(0, False)
            sub_SettingPartProg(3, glngNumFramesWED701BaixarArquivo)

            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Value = 0
            frmMain.sbStatusBar_Panel3.Maximum = glngNumFramesWED701BaixarArquivo

            frmPrgBar.lblStatus.Text = "Transferindo arquivo do WED701. Por favor aguarde. ..."
        Else
            ' Later reports carry the frame number, shown against the expected frame count with
            ' the time summed by the worker.
            frmPrgBar.lblStatus.Text = "Transferindo arquivo do WED701. Pacote número: " & e.ProgressPercentage & " de " & glngNumFramesWED701BaixarArquivo & ". Tempo transcorrido: " & gdblTimeCycle & " s."
            ' An exception from either bar update, such as a frame number above the maximum, is
            ' caught and ignored.
            Try
                sub_UpdatePrgBar(e.ProgressPercentage, False)
                frmMain.sbStatusBar_Panel3.Value = e.ProgressPercentage
            Catch ex As Exception
                Dim strAux As String = 0
            End Try

            Debug.Print("Tempo transcorrido: " & gdblTimeCycle)
        End If
    End Sub
    Private Sub bgwThread_Comm_Baixar_WED701_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Baixar_WED701.RunWorkerCompleted
        ' Image 1 marks a complete download and image 2 any other outcome, on the entry at
        ' MWED701_ProIntIndexArquivo.
        If e.Result = 1 Then
            ListView1.Items(MWED701_ProIntIndexArquivo).ImageIndex = 1
        Else
            ListView1.Items(MWED701_ProIntIndexArquivo).ImageIndex = 2
        End If

        frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Turns the online timer back on once the transfer is over.
        frmMain.tmrOnLineComm.Enabled = True
    End Sub
#End Region

End Class
