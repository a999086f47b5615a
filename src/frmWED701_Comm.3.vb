Option Compare Text

Partial Public Class frmWED701_Comm
    Inherits System.Windows.Forms.Form
    Public Function FunBlnSendCmdBaixarArquivo(ByVal pstrBuffer As String) As Boolean
        Try
            '*--------------------------------------------------------------------
            'Função Lè comando que tem resposta e mais de um buffer
            'Entrada = pstrBuffer - String do comando a ser enviado
            'Saida = boolean - indiacação de êxito ou fracasso.
            '*--------------------------------------------------------------------
            Dim lblnStringFim As Boolean

            Dim larrSerieBuffers() As String
            Dim lstrCmd As String

            Dim lintRetTransm As Integer
            '------------------------
            Dim lblnSobrescrever As Boolean
            Dim llngFrame As Long
            Dim llngFramePrint As Long

            Dim lintQtyBarWED As Integer
            Dim lintCounter As Integer
            '----------------------------
            Dim ldblTimeiiCto As Double
            Dim ldblTimeCto As Double

            gblnBaixarArquivoWED701 = True

            ' The elapsed time starts from zero for each single download.
            gdblTimeCycle = 0

            'Formato do do arquivo A,Código ASCII de cada numero
            FunBlnSendCmdBaixarArquivo = False

            Dim lbytNumBufferWED701 As Short = 0

            Dim lblnStringNaoPcte As Boolean = False
            lbytNumBufferWED701 = 512

            'ESTE MODO DEVE SER TURBO OU SEMI-TURBO. 
            System.Windows.Forms.Application.UseWaitCursor = True
            Sub_CtrlExpMem(False)

            Dim lstrResp As String = ""
            Dim lstrCmdEnvia As String = ""
            Dim lstrAllBuffer As String = String.Empty

            lintRetTransm = 0
            lblnStringFim = False
            llngFrame = 0
            llngFramePrint = 0
            lblnSobrescrever = False

            lintCounter = 0
            ldblTimeCto = 0


            'TELA DE PROGRESSO
            frmMain.sbStatusBar_Panel3.Visible = True
            frmPrgBar.Show()
            frmPrgBar.SubBlnHabilitaCmdCancel(True)
            sub_EnableImg(False)
            Call sub_UpdatePrgBar(0, False)
            'Ajusta os valores máximos do contador principal
            sub_SettingPartProg(3, glngNumFramesWED701BaixarArquivo)
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Value = 0
            ' The bar counts accepted frames against glngNumFramesWED701BaixarArquivo.
            frmMain.sbStatusBar_Panel3.Maximum = glngNumFramesWED701BaixarArquivo
            frmPrgBar.lblStatus.Text = "Transferindo arquivo do WED701. Por favor aguarde. ..."

            ' The outer loop runs while lblnStringNaoPcte is True, and the inner loop gives each
            ' request up to three attempts. Exit Do leaves only the inner loop, so any path that
            ' ends the download must clear lblnStringNaoPcte first.
            Do
                lintRetTransm = 1
                Do
                    lstrResp = Nothing
                    sub_RxTxImg(False)
                    ' Cancel is checked only at the start of each attempt, so it takes effect at
                    ' the next request. The ABORT is sent instead of whatever command was due.
                    If gblnCancelTransfData Then
                        lstrCmd = "DL200 ABORT"
                        lblnSobrescrever = True
                    Else
                        If lblnStringNaoPcte = False Then
                            lstrCmd = Trim(pstrBuffer)
                        Else
                            lstrCmd = "DL200 FRM " & CStr(llngFrame) & " ."
                        End If
                    End If

                    'Time07-08-2012
                    ldblTimeiiCto = DateAndTime.Timer

                    ' lintRetTransm passes the current attempt number.
                    If Not MCO_FunboolEnvRecDado(lintRetTransm, lstrCmd, lstrResp, lbytNumBufferWED701, False, 60) Then
                        'Se o é falso, apresenta a msg. de erro de comunicação
                        MsgBox("Erro na transferência de dados do arquivo!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        System.Windows.Forms.Application.UseWaitCursor = False
                        lblnStringNaoPcte = False
                        Exit Do
                    Else
                        'Caso o valor retornado de MCO_FunboolEnvRecDado seja = TRUE, significa que a TX e RX com o WED700 foi ok!

                    End If

                    If gblnCancelTransfData And lblnSobrescrever Then
                        ' The device confirms the abort by echoing the command. Under Option
                        ' Compare Text the match ignores case.
                        If lstrResp = lstrCmd Then
                            MsgBox("Cancelado transferência de dados do arquivo!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))

                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            System.Windows.Forms.Application.UseWaitCursor = False
                            lblnStringNaoPcte = False
                            My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, "*********Tranfer Cancelled!********* " & DateTime.Now.ToString, True)
                            Exit Do
                        Else
                            lblnStringNaoPcte = False
                            MsgBox("Arquivo não baixado. Código: " & lstrResp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

                            Exit Do
                        End If
                    End If

                    If lblnStringNaoPcte = False Then
                        'Faz a verificação da resposta ao comando
                        If lstrResp.EndsWith("K") = True Then    'DL200 OK K. 
                            ' The start reply does not leave the inner loop, so frame 1 is
                            ' requested with lintRetTransm already at 2 and gets at most two
                            ' attempts before the error at lintRetTransm > 2.
                            lblnStringNaoPcte = True
                            llngFrame = 1
                        Else
                            MsgBox("Arquivo não baixado. Código: " & lstrResp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                            Exit Do
                        End If
                    Else
                        ' Index 2 is the frame number or a status word, and index 3 is the
                        ' declared payload length. A reply with fewer than three space-separated
                        ' fields throws here and the download ends through the Catch.
                        larrSerieBuffers = lstrResp.Split(CChar(" "))
                        ' Option Compare Text makes these comparisons ignore case, so "end" also
                        ' stops the transfer.
                        If larrSerieBuffers(2) = "ABORTED" Or larrSerieBuffers(2) = "END" Or larrSerieBuffers(2) = "DONT" Then
                            lblnStringNaoPcte = False
                            MsgBox("Arquivo não baixado. Código: " & lstrResp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                            Exit Do
                        End If
                        '{DL200} { FRM} {62}   { EOF}
                        '{EOF} nnnnn slfweweskjaadhaahjdbdjbfjdhfjdjfdhfjdhfjdfjfddffggre 0000
                        'Ejemplo 3: frame de 512 bytes que incluye final de arquivo
                        '{DL200} { FRM} {0001} { END} 
                        '{END} nnnnn slfweweskjaadhaahjdbdjbfjdhfjdjfdhfjdhfjdfjfddffggredssafsnnnnnnnn
                        'Ejemplo 4: frame de 512 bytes que incluye final de arquivo
                        '{DL200} { FRM} {0001} { END} 
                        '{END}nnnnnddddddddddddddddddddddddddddddddddddddssssssssssssssssssssssssssssssssss …. 0000
                        ' Ejemplo 6: frame de arquivo muy grande que incluye varios frames
                        '{DL200} { FRM} {0001} { ABL}. 
                        Dim lintFrameRecebido As Integer = CInt(Val(larrSerieBuffers(2)))
                        ' The reply is accepted when its frame number equals the one requested or
                        ' is 0. Val returns 0 for a field that does not start with a digit, so
                        ' such a token also takes this path. After the last data frame sets
                        ' llngFrame to 0, the next pass requests "DL200 FRM 0 ." and a reply
                        ' numbered 0 then reaches the llngFrame = 0 branch, which writes the end
                        ' marker and returns True. Example: "0001" gives 1 and matches a request
                        ' for frame 1.
                        Select Case lintFrameRecebido
                            Case llngFrame, 0
                                If llngFrame = 0 Then ' Fim do arquivo!
                                    ' The end marker is appended right after the last data, and
                                    ' this code adds no line break before it.
                                    My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, "*********End of file!********* " & DateTime.Now.ToString, True)

                                    MsgBox("Arquivo recebido com sucesso!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                                    lblnStringNaoPcte = False
                                    FunBlnSendCmdBaixarArquivo = True
                                    Exit Do
                                Else
                                    'Caracteres NoASCII, lstrResp только один буфер
                                    'DL200 ABC Frm Номер фрейма.
                                    Dim lintTamanhoFrame As Integer = CInt(Val(larrSerieBuffers(3)))
                                    ' The first 21 characters are the frame header, and the
                                    ' payload starts at character 22. Its length must equal the
                                    ' count in field 3. Otherwise the frame is dropped and the
                                    ' same frame is requested again on the next attempt. Example:
                                    ' a header declaring 490 is accepted only if 490 characters
                                    ' follow from position 22.
                                    lstrAllBuffer = Mid(lstrResp, 22)
                                    If lintTamanhoFrame = lstrAllBuffer.Length Then ' nbre de caractere dans la frames

                                        'Llenando el buffer del WED701 col la respuesta de TODOS los frames.
                                        'Contador de Frames recibidos
                                        llngFramePrint += 1

                                        If llngFramePrint = 1 Then
                                            'Frame 1
                                            'ESTO ES PARA PODER LEER LOS ARQUIVOS DE OTRAS MARCAS QUIE NO SERAN SOBRESCRITOS.
                                            Dim ln As String
                                            Dim lnArr() As String
                                            Dim lnType() As String
                                            Dim lFileType As String

                                            ln = lstrResp
                                            lnArr = ln.Split(CChar(vbLf))
                                            lnType = lnArr(0).Split(CChar(":"))
                                            lFileType = lnType(1)
                                            lFileType.Trim()

                                            ' The type is the text after the first colon on the
                                            ' first line of the reply. Contains ignores Option
                                            ' Compare Text, so only an uppercase E or N matches. E
                                            ' is tested first, so a type holding both letters is
                                            ' treated as encrypted.
                                            If lFileType.Contains("E") Then 'Criptografado
                                                'Salta los 30 primeros chars
                                                lstrAllBuffer = Mid(lstrResp, 31)
                                                ' lblnStringFim carries the encrypted mode from
                                                ' frame 1 to every later frame. It is set only in
                                                ' the E and N branches.
                                                lblnStringFim = True
                                                'descriptografando
                                                For iiCto As Integer = 1 To lstrAllBuffer.Length
                                                    Dim lnExcp As Integer
                                                    ' Each character becomes (code - 10) Xor 51 and is
                                                    ' written back in place. Example: code 100 gives 90,
                                                    ' and 90 Xor 51 gives 105.
                                                    lnExcp = Asc(Mid(lstrAllBuffer, iiCto, 1)) - 10

                                                    lnExcp = lnExcp Xor 51
                                                    Mid$(lstrAllBuffer, iiCto, 1) = Chr(lnExcp)
                                                Next
                                                ' Decoded text is written after a "FORMAT: E"
                                                ' prefix. Plain files keep their own first line
                                                ' because they are written unchanged from character
                                                ' 22.
                                                lstrAllBuffer = "FORMAT: E" & lstrAllBuffer
                                                ' Every write appends to gstrArquivoWED701. Nothing
                                                ' here empties the file first, so a new download
                                                ' adds to any content already there.
                                                My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, lstrAllBuffer, True)
                                            ElseIf lFileType.Contains("N") Then 'no criptografado
                                                lblnStringFim = False
                                                My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, lstrAllBuffer, True)
                                            Else
                                                ' No message box is shown on this path. The reason
                                                ' is left in gstrWED701BufferDwlFile and the
                                                ' function returns False.
                                                gstrWED701BufferDwlFile = "Arquivo inválido ou corrompido. " & lstrResp
                                                lblnStringNaoPcte = False
                                                Exit Do
                                            End If
                                        Else
                                            If lblnStringFim Then
                                                For iiCto As Integer = 1 To lstrAllBuffer.Length
                                                    Dim lnExcp As Integer
                                                    lnExcp = Asc(Mid(lstrAllBuffer, iiCto, 1)) - 10

                                                    lnExcp = lnExcp Xor 51
                                                    Mid$(lstrAllBuffer, iiCto, 1) = Chr(lnExcp)
                                                Next

                                                My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, lstrAllBuffer, True)
                                            Else
                                                My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, lstrAllBuffer, True)
                                            End If
                                        End If

                                        'FIN DE ARQUIVO
                                        If lintFrameRecebido = 0 Then
                                            'Código = 1600 Transferência de arquivo completo.
                                            llngFrame = 0

                                            Exit Do
                                        Else

                                            ' Numero de frame recibido
                                            llngFrame += 1
                                            Debug.Print("Numero do frame: " & CStr(llngFrame))

                                            'En la plataforma:
                                            '3 = Transferindo arquivo do WED701. Por favor aguarde. ...
                                            'La información sobre el numero de packete = numero de frame.
                                            'En fin nos permite saber cuanto falta para terminar la transferencia del archivo.
                                            'Aunque la información siempre tendrá trazos de inseguridad por parte del usuario final
                                            'porque se vé que la información es bastante volatil en el proceso de transferencia,
                                            'la información del numero de frames que yá fueran transferidos sirve para demostrar
                                            '"ALGUMA COISA", antes la transferencia se quedaba calada por muchos minutos, almenos
                                            'ahora el usuario podrá ver que se está transfiriendo el archivo.
                                            frmPrgBar.lblStatus.Text = "Transferindo arquivo do WED701. Pacote número: " & CStr(llngFrame) & " de " & CStr(glngNumFramesWED701BaixarArquivo) & ". Tempo transcorrido: " & gdblTimeCycle & " s."

                                            ' A failure while updating the progress display is
                                            ' swallowed so it never aborts the transfer.
                                            Try
                                                lintCounter += 1
                                                sub_UpdatePrgBar(lintCounter, False)
                                                frmMain.sbStatusBar_Panel3.Value = lintCounter
                                            Catch ex As Exception
                                                Dim lstrNumCero As String = 0
                                            End Try

                                            ' ldblTimeiiCto is reset on every attempt, so only the
                                            ' attempt that delivered the frame is timed. The label
                                            ' above is set before this time is added, so it shows
                                            ' the total up to the previous frame.
                                            ldblTimeCto = DateAndTime.Timer - ldblTimeiiCto
                                            gdblTimeCycle = gdblTimeCycle + ldblTimeCto
                                            ' The total is rounded to three decimals after each
                                            ' frame. Example: 1.2344 plus 0.5 becomes 1.734.
                                            gdblTimeCycle = Math.Round(gdblTimeCycle, 3)
                                            Debug.Print("Tempo transcorrido: " & gdblTimeCycle)

                                            ' The inner loop is left with lblnStringNaoPcte still
                                            ' True, so the next frame starts with a fresh attempt
                                            ' count.
                                            Exit Do
                                        End If
                                    End If
                                    lintQtyBarWED = 0
                                End If
                            Case Else
                                'Frame anterior
                                lintQtyBarWED = 0
                        End Select
                    End If

                    ' This is reached after a rejected, out-of-order or wrongly sized frame. The
                    ' third such attempt ends the download with an error.
                    If lintRetTransm > 2 Then
                        MsgBox("Erro enviar comando baixar arquivo!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        lblnStringNaoPcte = False
                        Exit Do
                    End If
                    lintRetTransm += 1
                Loop While lintRetTransm <= 3
            Loop While lblnStringNaoPcte
            gblnBaixarArquivoWED701 = False


            System.Windows.Forms.Application.UseWaitCursor = False
            'ESTE MODO nuevamente deveria ser turbo ou semi-turbo
            Sub_CtrlExpMem(True)


        Catch ex As Exception
            MsgBox("Erro ao enviar/receber dados do equipamento. Transferência do arquivo abortada!", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle))
            gblnBaixarArquivoWED701 = False
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Function

    Public Function FunBlnSendCmdBaixarTodosArquivos(ByVal pstrBuffer As String, ByVal pstrNome As String) As Boolean
        ' lintErrCode holds the last step reached, and the Catch shows it so a failure can be
        ' located. It is declared before the Try so the Catch can read it.
        Dim lintErrCode As Integer = 0
        Try
            '--------------------------------------------------------------------
            'Função Lè comando que tem resposta e mais de um buffer
            'Entrada = pstrBuffer - String do comando a ser enviado
            'Entrada = pstrNome - Nome do arquivo exibido na tela de progresso
            'Saida = boolean - indiacação de êxito ou fracasso.
            '--------------------------------------------------------------------
            Dim lblnStringFim As Boolean

            Dim larrSerieBuffers() As String
            Dim lstrCmd As String

            Dim lintRetTransm As Integer
            '------------------------
            Dim lblnSobrescrever As Boolean
            Dim llngFrame As Long
            Dim llngFramePrint As Long

            Dim lintQtyBarWED As Integer
            Dim lintCounter As Integer
            '----------------------------
            Dim ldblTimeiiCto As Double
            Dim ldblTimeCto As Double

            ' gdblTimeCycle is not reset here, so elapsed time keeps adding to the value it holds
            ' on entry.
            gblnBaixarArquivoWED701 = True
            'Formato do do arquivo A,Código ASCII de cada numero
            FunBlnSendCmdBaixarTodosArquivos = False

            Dim lbytNumBufferWED701 As Short = 0

            Dim lblnStringNaoPcte As Boolean = False
            lbytNumBufferWED701 = 512

            'ESTE MODO DEVE SER TURBO OU SEMI-TURBO. 
            System.Windows.Forms.Application.UseWaitCursor = True
            Sub_CtrlExpMem(False)

            Dim lstrResp As String = ""
            Dim lstrCmdEnvia As String = ""
            Dim lstrAllBuffer As String = String.Empty

            lintRetTransm = 0
            lblnStringFim = False
            llngFrame = 0
            llngFramePrint = 0
            lblnSobrescrever = False

            lintCounter = 0
            ldblTimeCto = 0


            'TELA DE PROGRESSO
            frmMain.sbStatusBar_Panel3.Visible = True
            frmPrgBar.Show()
            frmPrgBar.SubBlnHabilitaCmdCancel(True)
            sub_EnableImg(False)
            Call sub_UpdatePrgBar(0, False)
            'Ajusta os valores máximos do contador principal
            sub_SettingPartProg(3, glngNumFramesWED701BaixarArquivo)
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Value = 0
            frmMain.sbStatusBar_Panel3.Maximum = glngNumFramesWED701BaixarArquivo
            frmPrgBar.lblStatus.Text = "Transferindo arquivo: " & pstrNome & " do WED701. Por favor aguarde. ..."

            lintErrCode = 1
            Do
                lintRetTransm = 1

                Do

                    lstrResp = Nothing
                    sub_RxTxImg(False)
                    If gblnCancelTransfData Then
                        lstrCmd = "DL200 ABORT"
                        lblnSobrescrever = True
                    Else
                        If lblnStringNaoPcte = False Then
                            lstrCmd = Trim(pstrBuffer)
                        Else
                            lstrCmd = "DL200 FRM " & CStr(llngFrame) & " ."
                        End If
                    End If

                    'Time07-08-2012 
                    ldblTimeiiCto = DateAndTime.Timer

                    lintErrCode = 2
                    If Not MCO_FunboolEnvRecDado(lintRetTransm, lstrCmd, lstrResp, lbytNumBufferWED701, False, 60) Then
                        'Se o é falso, apresenta a msg. de erro de comunicação
                        MsgBox("Erro na transferência de dados do arquivo!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        System.Windows.Forms.Application.UseWaitCursor = False
                        lblnStringNaoPcte = False
                        Exit Do
                    Else
                        'Caso o valor retornado de MCO_FunboolEnvRecDado seja = TRUE, significa que a TX e RX com o WED701 foi ok!
                    End If

                    lintErrCode = 3
                    If gblnCancelTransfData And lblnSobrescrever Then
                        If lstrResp = lstrCmd Then
                            MsgBox("Cancelado transferência de dados do arquivo!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))

                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            System.Windows.Forms.Application.UseWaitCursor = False
                            lblnStringNaoPcte = False
                            My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, "*********Tranfer Cancelled!********* " & DateTime.Now.ToString, True)
                            Exit Do
                        Else
                            lblnStringNaoPcte = False
                            MsgBox("Arquivo não baixado. Código: " & lstrResp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

                            Exit Do
                        End If
                    End If

                    lintErrCode = 4
                    If lblnStringNaoPcte = False Then
                        'Faz a verificação da resposta ao comando
                        If lstrResp.EndsWith("K") = True Then
                            ' The start reply does not leave the inner loop, so frame 1 gets at
                            ' most two attempts.
                            lblnStringNaoPcte = True
                            llngFrame = 1

                        Else
                            MsgBox("Arquivo não baixado. Código: " & lstrResp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                            Exit Do
                        End If
                        lintErrCode = 5
                    Else
                        '{DL200} { FRM} {62}   { EOF}
                        '{EOF} nnnnn slfweweskjaadhaahjdbdjbfjdhfjdjfdhfjdhfjdfjfddffggre 0000
                        'Ejemplo 3: frame de 512 bytes que incluye final de arquivo
                        '{DL200} { FRM} {0001} { END} 
                        '{END} nnnnn slfweweskjaadhaahjdbdjbfjdhfjdjfdhfjdhfjdfjfddffggredssafsnnnnnnnn
                        'Ejemplo 4: frame de 512 bytes que incluye final de arquivo
                        '{DL200} { FRM} {0001} { END} 
                        '{END}nnnnnddddddddddddddddddddddddddddddddddddddssssssssssssssssssssssssssssssssss …. 0000
                        ' Ejemplo 6: frame de arquivo muy grande que incluye varios frames
                        '{DL200} { FRM} {0001} { ABL}. 
                        larrSerieBuffers = lstrResp.Split(CChar(" "))
                        ' Option Compare Text makes these comparisons ignore case.
                        If larrSerieBuffers(2) = "ABORTED" Or larrSerieBuffers(2) = "END" Or larrSerieBuffers(2) = "DONT" Then
                            lblnStringNaoPcte = False
                            MsgBox("Arquivo não baixado. Código: " & lstrResp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                            Exit Do
                        End If

                        ' Val turns a field that does not start with a digit into 0, which takes
                        ' the end-of-file path as in the single download.
                        Dim lintFrameRecebido As Integer = CInt(Val(larrSerieBuffers(2)))
                        Select Case lintFrameRecebido
                            ' A reply numbered 0, or numbered as the requested frame, is accepted.
                            ' After the last data frame, llngFrame is 0 and the reply to "DL200
                            ' FRM 0 ." completes the transfer.
                            Case llngFrame, 0
                                'DL200 ABC Frm Qtd de caracteres no Frame. frame
                                If llngFrame = 0 Then
                                    ' Unlike the single download, completion shows no message box
                                    ' here.
                                    My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, "*********End of file!********* " & DateTime.Now.ToString, True)
                                    lblnStringNaoPcte = False
                                    FunBlnSendCmdBaixarTodosArquivos = True
                                    Exit Do
                                End If

                                lintErrCode = 7
                                'Caracteres NoASCII, lstrResp только один буфер
                                Dim lintTamanhoFrame As Integer = CInt(Val(larrSerieBuffers(3)))
                                ' The payload starts at character 22 and must match the length in
                                ' field 3, or the same frame is requested again.
                                lstrAllBuffer = Mid(lstrResp, 22)
                                If lintTamanhoFrame = lstrAllBuffer.Length Then

                                    'ESTO ES PARA PODER LEER LOS ARQUIVOS DE OTRAS MARCAS QUIE NO SERAN SOBRESCRITOS.
                                    lintErrCode = 8
                                    'Llenando el buffer del WED701 col la respuesta de TODOS los frames.
                                    'Contador de Frames recibidos
                                    llngFramePrint += 1
                                    If llngFramePrint = 1 Then
                                        'Frame 1
                                        lintErrCode = 9
                                        Dim ln As String
                                        Dim lnArr() As String
                                        Dim lnType() As String
                                        Dim lFileType As String

                                        ln = lstrResp
                                        lnArr = ln.Split(CChar(vbLf))
                                        lnType = lnArr(0).Split(CChar(":"))
                                        lFileType = lnType(1)
                                        lFileType.Trim()

                                        ' Contains is case-sensitive and E is tested before N.
                                        If lFileType.Contains("E") Then 'Criptografado
                                            lintErrCode = 10
                                            'Salta los 30 primeros chars
                                            lstrAllBuffer = Mid(lstrResp, 31)
                                            ' This flag decides whether every later frame is
                                            ' decoded.
                                            lblnStringFim = True
                                            'descriptografando
                                            For iiCto As Integer = 1 To lstrAllBuffer.Length
                                                Dim lnExcp As Integer
                                                lnExcp = Asc(Mid(lstrAllBuffer, iiCto, 1)) - 10

                                                lnExcp = lnExcp Xor 51
                                                Mid$(lstrAllBuffer, iiCto, 1) = Chr(lnExcp)
                                            Next
                                            lstrAllBuffer = "FORMAT: E" & lstrAllBuffer
                                            My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, lstrAllBuffer, True)
                                            lintErrCode = 11
                                        ElseIf lFileType.Contains("N") Then 'no criptografado
                                            lblnStringFim = False
                                            My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, lstrAllBuffer, True)

                                            lintErrCode = 12
                                        Else
                                            gstrWED701BufferDwlFile = "Arquivo inválido ou corrompido. " & lstrResp
                                            lblnStringNaoPcte = False
                                            lintErrCode = 13
                                            Exit Do
                                        End If
                                    Else
                                        If lblnStringFim Then
                                            lintErrCode = 14
                                            For iiCto As Integer = 1 To lstrAllBuffer.Length
                                                Dim lnExcp As Integer
                                                lnExcp = Asc(Mid(lstrAllBuffer, iiCto, 1)) - 10

                                                lnExcp = lnExcp Xor 51
                                                Mid$(lstrAllBuffer, iiCto, 1) = Chr(lnExcp)
                                            Next

                                            My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, lstrAllBuffer, True)
                                            lintErrCode = 15
                                        Else
                                            My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, lstrAllBuffer, True)
                                            lintErrCode = 16
                                        End If
                                    End If

                                    'FIN DE ARQUIVO
                                    If lintFrameRecebido = 0 Then
                                        lintErrCode = 17
                                        llngFrame = 0

                                        Exit Do
                                    End If

                                    lintErrCode = 18
                                    ' Numero de frame recibido
                                    llngFrame += 1
                                    Debug.Print("Numero do frame: " & CStr(llngFrame))

                                    'En la plataforma:
                                    '3 = Transferindo arquivo do WED701. Por favor aguarde. ...
                                    'La información sobre el numero de packete = numero de frame.
                                    'En fin nos permite saber cuanto falta para terminar la transferencia del archivo.
                                    'Aunque la información siempre tendrá trazos de inseguridad por parte del usuario final
                                    'porque se vé que la información es bastante volatil en el proceso de transferencia,
                                    'la información del numero de frames que yá fueran transferidos sirve para demostrar
                                    '"ALGUMA COISA", antes la transferencia se quedaba calada por muchos minutos, almenos
                                    'ahora el usuario podrá ver que se está transfiriendo el archivo.

                                    Try
                                        lintCounter += 1
                                        sub_UpdatePrgBar(lintCounter, False)
                                        frmMain.sbStatusBar_Panel3.Value = lintCounter
                                    Catch ex As Exception
                                        Dim lstrNumCero As String = 0
                                        lintErrCode = 19
                                    End Try
                                    'Time07-08-2012
                                    ldblTimeCto = DateAndTime.Timer - ldblTimeiiCto
                                    gdblTimeCycle = gdblTimeCycle + ldblTimeCto
                                    gdblTimeCycle = Math.Round(gdblTimeCycle, 3)
                                    Debug.Print("Tempo transcorrido: " & gdblTimeCycle)

                                    ' Here the label is updated after the time is added, so it
                                    ' includes the current frame.
                                    frmPrgBar.lblStatus.Text = "Transferindo arquivo: " & pstrNome & " do WED701. Pacote número: " & CStr(llngFrame) & " de " & CStr(glngNumFramesWED701BaixarArquivo) & ". Tempo transcorrido: " & gdblTimeCycle & " s."

                                    lintErrCode = 20
                                    ' The inner loop is left with lblnStringNaoPcte True, so the
                                    ' next frame gets a fresh attempt count.
                                    Exit Do
                                End If
                                lintQtyBarWED = 0
                                lintErrCode = 21
                            Case Else
                                lintQtyBarWED = 0
                                lintErrCode = 22
                        End Select
                        lintErrCode = 23
                    End If

                    If lintRetTransm > 2 Then
                        MsgBox("Erro enviar comando baixar arquivo!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        lblnStringNaoPcte = False
                        lintErrCode = 24
                        Exit Do
                    End If
                    lintRetTransm += 1
                Loop While lintRetTransm <= 3
            Loop While lblnStringNaoPcte
            lintErrCode = 25
            gblnBaixarArquivoWED701 = False

            System.Windows.Forms.Application.UseWaitCursor = False
            'ESTE MODO nuevamente deveria ser turbo ou semi-turbo
            Sub_CtrlExpMem(True)

        Catch ex As Exception
            ' The code shown is the last lintErrCode step reached before the exception.
            MsgBox("Erro ao enviar/receber dados do equipamento. Transferência do arquivo abortada! Codigo do erro: " & lintErrCode, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle))
            gblnBaixarArquivoWED701 = False
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Function

    ''' <summary>
    ''' Sends pstrBuffer unchanged and reports the outcome through message boxes.
    ''' </summary>
    Public Function FunBlnSendCmdApagarArquivo(ByVal pstrBuffer As String) As Boolean
        'DL200 DELETE 0,0,0,0

        FunBlnSendCmdApagarArquivo = False

        Dim lbytNumBufferWED701 As Short = 0
        lbytNumBufferWED701 = 1000
        System.Windows.Forms.Application.UseWaitCursor = True

        'ESTE MODO DEVE SER TURBO OU SEMI-TURBO. 
        Sub_CtrlExpMem(False)


        Dim lstrResp As String = ""
        Dim lstrCmdEnvia As String = pstrBuffer

        Dim lintRetTransm As Integer = 0
        Dim lintResultado As Integer = 0

        lintRetTransm = 1
        ' The loop condition allows one pass only, so the command is never resent.
        Do
            lstrResp = Nothing
            sub_RxTxImg(False)
            If Not MCO_FunboolEnvRecDado(lintRetTransm, lstrCmdEnvia, lstrResp, lbytNumBufferWED701, False, 2000) Then
                'Se o é falso, apresenta a msg. de erro de comunicação
                MsgBox("Erro enviar comando baixar arquivo!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            Else
                'Caso o valor retornado de MCO_FunboolEnvRecDado seja = TRUE, significa que a TX e RX com  o WED701 foi ok!
                If Microsoft.VisualBasic.Right(lstrResp, 8) = "Deleted." Then
                    MsgBox("Arquivo apagado com sucesso.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Do
                Else
                    ' Success needs a reply ending in "Deleted.", compared without regard to case
                    ' under Option Compare Text. Any other reply is shown as it is, and an empty
                    ' one is reported as no files.
                    If lstrResp.Length > 0 Then
                        MsgBox(lstrResp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Else
                        MsgBox("No Files...", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    End If
                End If
            End If

            ' lintRetTransm is 1 on the only pass, so this error appears only when gbytNumRetrans
            ' is below 1.
            If lintRetTransm > gbytNumRetrans Then
                'Qtas Retransmissões desejar
                MsgBox("Erro enviar comando baixar arquivo!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
            End If
            lintRetTransm += 1
        Loop While lintRetTransm <= 1
        System.Windows.Forms.Application.UseWaitCursor = False
        'ESTE MODO nuevamente deveria ser turbo ou semi-turbo
        Sub_CtrlExpMem(True)
    End Function

    ''' <summary>
    ''' Sends "DL200 DIR" and fills the file list only from a reply whose first character is "#".
    ''' </summary>
    Public Function FunBlnSendCmdExplorarMem() As Boolean

        FunBlnSendCmdExplorarMem = False

        Dim lbytNumBufferWED701 As Short = 0

        'ESTE MODO DEVE SER TURBO OU SEMI-TURBO. 
        Sub_CtrlExpMem(False)

        lbytNumBufferWED701 = 300

        Dim lstrResp As String = ""
        Dim lstrCmdEnvia As String = "DL200 DIR"

        Dim lintRetTransm As Integer = 0
        Dim lintResultado As Integer = 0
        SubPreparListViewArquivos()


        System.Windows.Forms.Application.UseWaitCursor = True
        lintRetTransm = 1
        Do
            lstrResp = Nothing
            sub_RxTxImg(False)
            If Not MCO_FunboolEnvRecDado(lintRetTransm, lstrCmdEnvia, lstrResp, lbytNumBufferWED701, False, 500) Then
                'Se o é falso, apresenta a msg. de erro de comunicação
                MsgBox("Erro Enviar comando Explorar Memoria!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            Else
                'Caso o valor retornado de MCO_FunboolEnvRecDado seja = TRUE, significa que a TX e RX com  o WED701 foi ok!
                If Mid(lstrResp, 1, 1) = "#" Then
                    'Exibe a resposta do comando.
                    '#
                    'ID,Filename,Date&Time,Filesize
                    'ID,Filename,Date&Time,Filesize

                    'Retorno ficaria algo assim, pero última linha começa com ID,Filename,Date&Time,Filesize e NOT se
                    'termina com ID,Filename,Date&Time,Filesize                    
                    '"#1,.TPL,11-08-2011 125612,30,",2,.AHD,11-08-2011 125612,6400",3,.ENT,11-08-2011 125612,204720",4,.HST,11-08-2011 125649,400"
                    Dim larrSerieBuffers() As String
                    Dim iintCto As Integer
                    ' Splitting on "#" puts the text before the first "#" in element 0, so entries
                    ' start at index 1. Example: "#a#b" gives "", "a" and "b".
                    larrSerieBuffers = lstrResp.Split(CChar("#"))
                    'itens contidos no comando dl200 dir. nro de arquivos, mostrados separadamente
                    Dim lintQta As Integer = larrSerieBuffers.Length - 1
                    For iintCto = 1 To lintQta
                        Dim larrSerieBuffers2() As String
                        ' Each entry must hold at least five comma-separated fields. Fewer throws,
                        ' and with no Try here the exception goes to the caller.
                        larrSerieBuffers2 = larrSerieBuffers(iintCto).Split(CChar(","))
                        SubShowFilesListView(larrSerieBuffers2(0), larrSerieBuffers2(1), larrSerieBuffers2(2), larrSerieBuffers2(3), larrSerieBuffers2(4))
                    Next iintCto 'para mostrar itens separadamente
                    Exit Do
                    'Estava recebendo um retorno vindo vazio. 13 Feb 2012, prop. essa vazio veio pra "ajuntar" o 1K do pocket e fazer a transferência funcionar.
                Else
                    ' An empty reply is replaced by a readable message before it is shown.
                    If String.IsNullOrEmpty(lstrResp) = True Then lstrResp = "Erro ao obter dados do WED701!"
                    MsgBox(lstrResp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                End If
            End If

            ' lintRetTransm is 1 on the only pass, so this error appears only when gbytNumRetrans
            ' is below 1.
            If lintRetTransm > gbytNumRetrans Then
                'Qtas Retransmissões desejar
                MsgBox("Erro Enviar comando Explorar Memória!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
            End If
            lintRetTransm += 1
        Loop While lintRetTransm <= 1
        System.Windows.Forms.Application.UseWaitCursor = False
        'ESTE MODO nuevamente deveria ser turbo ou semi-turbo
        Sub_CtrlExpMem(True)

    End Function

    Sub Sub_CtrlExpMem(ByVal pblCtrl As Boolean)
    End Sub

End Class
