Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class frmWUC401_Calibracao

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This sends command 0x1A, shows the signed offset in txtZero250Vca and colours it by the ±100
    ''' tolerance. It returns False on link failure, bad CRC, device error, short reply or any
    ''' runtime error.
    ''' </summary>
    Public Function FunBln_WUC401_CalibrarZeroVca(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim strRet As String = ""
        Dim intContZeroVca As Integer = 0

        'Inicia variavel de Retorno
        FunBln_WUC401_CalibrarZeroVca = False

        ' Every exit path, whether success, Err_Return or Err_Fun, resets the wait cursor.
        Application.UseWaitCursor = True

        ' Any runtime error after this point lands in Err_Fun, which returns False with no
        ' message. A reply of 3 to 8 characters that passes the CRC check also ends there, because
        ' Asc raises an error on the empty string Mid returns for a missing byte.
        On Error GoTo Err_Fun
        frmPrgBar.Show()
        'EnableImg
        Mod_Comm.sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Mod_Comm.sub_SettingPartProg(1, 1)

        'Inicia Parametros de Progress Bar
        frmMain.sbStatusBar_Panel3.Minimum = 0
        ' The status bar has a single step, which the one exchange below fills to its maximum of
        ' 1.
        frmMain.sbStatusBar_Panel3.Maximum = 1
        'Ve que compativel
        Mod_Comm.FunGetFirmwareVersion(0, 0, 0)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngTimeProgBar As Long = 0
        Mod_Comm.sub_RxTxImg(False)
        lngTimeProgBar = lngTimeProgBar + 1
        Mod_Comm.sub_UpdatePrgBar(lngTimeProgBar, False)
        frmMain.sbStatusBar_Panel3.Value = lngTimeProgBar

        Dim intQtdDadosRec As Short = 0
        Dim strComando As String = ""

        ' The box is cleared first, so a failed exchange leaves no old offset on screen.
        txtZero250Vca.Text = String.Empty

        ' Comando - Calibracao Completa
        ' Tamanhos de Entrada em Bytes
        ' Id
        ' 2 Bytes Senha
        ' 1 Byte Comando ('0x1A') filtro 1
        ' 3 Byte Filler
        ' Tamanhos de Saida em Bytes
        ' 2 Bytes Vbus
        ' Filler até 16 bytes

        strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(26) & _
        Chr(0) & Chr(0) & Chr(0)

        ' The frame is eight characters: ID, "@", password high byte, password low byte, command
        ' byte and three zero fillers. A password of 1000, for example, splits into 3 and 232. The
        ' reply must be 11 bytes.
        intQtdDadosRec = 11

        strRet = ""
        For intContZeroVca = 1 To 1
            'Faz Envio de Dados e Recepcao
            If MCO_FunboolEnvRecDado(intContZeroVca, _
                                     strComando, _
                                     strRet, _
                                     intQtdDadosRec, False, pintTimeOut) = False Then

                ' A failed send or receive skips the CRC and timeout messages and leaves through
                ' Err_Fun.
                GoTo Err_Fun
            End If

            ' DoEvents runs only for connection types below 2.
            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strRet)

            'Vê se tem tamanho
            If VB.Len(strRet) > 2 Then
                'vê se o CRC deu OK com os dados de entrada
                If MCO_funbool_ComparaCRC(strRet) Then
                    'Monta o AD Leitura de RSSI, VBAT,TEMP
                    'Vê se tem algum erro reportado no Byte 2
                    If Asc(VB.Mid(strRet, 2, 1)) <> 192 Then
                        'Sem erro
                        Dim arIntVcaZero As Integer
                        ' The offset is a big-endian 16-bit word in reply bytes 8 and 9, since Mid
                        ' is 1-based. For example, bytes 0xFF,0x9C give 255*256+156 = 65436.
                        arIntVcaZero = Asc(VB.Mid(strRet, 8, 1)) * 256 + Asc(VB.Mid(strRet, 9, 1))
                        ' Values from 32768 up are two's complement negatives. So 65436 becomes
                        ' (65536-65436)*-1 = -100, and 32768 becomes -32768.
                        If arIntVcaZero < 32768 Then
                            'Positivo , Converte Direto
                        Else
                            'Negativo
                            arIntVcaZero = (65536 - arIntVcaZero) * (-1)

                        End If

                        ' The tolerance is inclusive, so -100 and 100 still get the OK colour,
                        ' while 101 or -101 get the error colour.
                        If arIntVcaZero < (-100) Or arIntVcaZero > 100 Then
                            txtZero250Vca.BackColor = DefColorError
                        Else
                            txtZero250Vca.BackColor = DefColorOK
                        End If

                        txtZero250Vca.Text = arIntVcaZero.ToString()

                        ' Leaving the loop here means the short-reply branch cannot also fire.
                        Exit For

                    Else
                        ' A status byte of 192 in position 2 exits with False and no message.
                        GoTo Err_Return
                    End If
                Else
                    GoTo Err_CRC
                End If
            Else
                'Verifica se é a última tentativa
                If intContZeroVca > 0 Then
                    ' The loop runs once, so the counter is always 1 here. A reply of two
                    ' characters or fewer therefore always shows the timeout message.
                    GoTo Err_TimeOut
                End If
            End If
        Next

        frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        ' The result is True only after the reply passed the length, CRC and status checks and the
        ' offset was shown.
        FunBln_WUC401_CalibrarZeroVca = True

        Application.UseWaitCursor = False

        ' This stops the success path from falling into the error labels below.
        Exit Function

        'Erro de CRC
Err_CRC:
        ' Err_CRC shows its message and then joins Err_Return.
        Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
        GoTo Err_Return

Err_TimeOut:
        ' Err_TimeOut has no jump, so after its message it falls straight into Err_Return.
        Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

Err_Return:

        Application.UseWaitCursor = False

        Call frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        Exit Function

Err_Fun:

        ' Err_Fun shows no message, so the caller sees only the False return.
        Call frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' This is the same exchange as the voltage zero but with command 0x06, and the result goes to
    ''' txtCorr20mA.
    ''' </summary>
    Public Function FunBln_WUC401_CalibrarZeroCurr20mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim strRet As String = ""
        Dim intContZeroVca As Integer = 0

        'Inicia variavel de Retorno
        FunBln_WUC401_CalibrarZeroCurr20mA = False

        Application.UseWaitCursor = True

        On Error GoTo Err_Fun
        frmPrgBar.Show()
        'EnableImg
        Mod_Comm.sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Mod_Comm.sub_SettingPartProg(1, 1)

        'Inicia Parametros de Progress Bar
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        'Ve que compativel
        Mod_Comm.FunGetFirmwareVersion(0, 0, 0)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngTimeProgBar As Long = 0
        Mod_Comm.sub_RxTxImg(False)
        lngTimeProgBar = lngTimeProgBar + 1
        Mod_Comm.sub_UpdatePrgBar(lngTimeProgBar, False)
        frmMain.sbStatusBar_Panel3.Value = lngTimeProgBar

        Dim intQtdDadosRec As Short = 0
        Dim strComando As String = ""

        ' Comando - Calibracao Completa
        ' Tamanhos de Entrada em Bytes
        ' Id
        ' 2 Bytes Senha
        ' 1 Byte Comando ('0x06') filtro 1
        ' 3 Byte Filler
        ' Tamanhos de Saida em Bytes
        ' 2 Bytes Vbus
        ' Filler até 16 bytes

        strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(6) & _
        Chr(0) & Chr(0) & Chr(0)

        intQtdDadosRec = 11

        strRet = ""
        For intContZeroVca = 1 To 1
            'Faz Envio de Dados e Recepcao
            If MCO_FunboolEnvRecDado(intContZeroVca, _
                                     strComando, _
                                     strRet, _
                                     intQtdDadosRec, False, pintTimeOut) = False Then

                GoTo Err_Fun
            End If

            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strRet)

            'Vê se tem tamanho
            If VB.Len(strRet) > 2 Then
                'vê se o CRC deu OK com os dados de entrada
                If MCO_funbool_ComparaCRC(strRet) Then
                    'Monta o AD Leitura de RSSI, VBAT,TEMP
                    'Vê se tem algum erro reportado no Byte 2
                    If Asc(VB.Mid(strRet, 2, 1)) <> 192 Then
                        'Sem erro
                        Dim arIntVcaZero As Integer
                        ' This uses the same signed big-endian decode as the voltage zero: bytes 8
                        ' and 9, where 65436 reads as -100.
                        arIntVcaZero = Asc(VB.Mid(strRet, 8, 1)) * 256 + Asc(VB.Mid(strRet, 9, 1))
                        If arIntVcaZero < 32768 Then
                            'Positivo , Converte Direto
                        Else
                            'Negativo
                            arIntVcaZero = (65536 - arIntVcaZero) * (-1)

                        End If

                        If arIntVcaZero < (-100) Or arIntVcaZero > 100 Then
                            txtCorr20mA.BackColor = DefColorError
                        Else
                            txtCorr20mA.BackColor = DefColorOK
                        End If

                        txtCorr20mA.Text = arIntVcaZero.ToString()

                        Exit For

                    Else
                        GoTo Err_Return
                    End If
                Else
                    GoTo Err_CRC
                End If
            Else
                'Verifica se é a última tentativa
                If intContZeroVca > 0 Then
                    GoTo Err_TimeOut
                End If
            End If
        Next

        frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WUC401_CalibrarZeroCurr20mA = True

        Application.UseWaitCursor = False

        Exit Function

        'Erro de CRC
Err_CRC:
        Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
        GoTo Err_Return

Err_TimeOut:
        Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

Err_Return:

        Application.UseWaitCursor = False

        Call frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        Exit Function

Err_Fun:

        Call frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' This is the same exchange as the voltage zero but with command 0x1B, and the result goes to
    ''' txtZero5Aca.
    ''' </summary>
    Public Function FunBln_WUC401_CalibrarZeroCurr5Ac(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim strRet As String = ""
        Dim intContZeroVca As Integer = 0

        'Inicia variavel de Retorno
        FunBln_WUC401_CalibrarZeroCurr5Ac = False

        Application.UseWaitCursor = True

        On Error GoTo Err_Fun
        frmPrgBar.Show()
        'EnableImg
        Mod_Comm.sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Mod_Comm.sub_SettingPartProg(1, 1)

        'Inicia Parametros de Progress Bar
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        'Ve que compativel
        Mod_Comm.FunGetFirmwareVersion(0, 0, 0)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngTimeProgBar As Long = 0
        Mod_Comm.sub_RxTxImg(False)
        lngTimeProgBar = lngTimeProgBar + 1
        Mod_Comm.sub_UpdatePrgBar(lngTimeProgBar, False)
        frmMain.sbStatusBar_Panel3.Value = lngTimeProgBar

        Dim intQtdDadosRec As Short = 0
        Dim strComando As String = ""

        ' Comando - Calibracao Completa
        ' Tamanhos de Entrada em Bytes
        ' Id
        ' 2 Bytes Senha
        ' 1 Byte Comando ('0x1B') filtro 1
        ' 3 Byte Filler
        ' Tamanhos de Saida em Bytes
        ' 2 Bytes Vbus
        ' Filler até 16 bytes

        strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(27) & _
        Chr(0) & Chr(0) & Chr(0)

        intQtdDadosRec = 11

        strRet = ""
        For intContZeroVca = 1 To 1
            'Faz Envio de Dados e Recepcao
            If MCO_FunboolEnvRecDado(intContZeroVca, _
                                     strComando, _
                                     strRet, _
                                     intQtdDadosRec, False, pintTimeOut) = False Then

                GoTo Err_Fun
            End If

            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strRet)

            'Vê se tem tamanho
            If VB.Len(strRet) > 2 Then
                'vê se o CRC deu OK com os dados de entrada
                If MCO_funbool_ComparaCRC(strRet) Then
                    'Monta o AD Leitura de RSSI, VBAT,TEMP
                    'Vê se tem algum erro reportado no Byte 2
                    If Asc(VB.Mid(strRet, 2, 1)) <> 192 Then
                        'Sem erro
                        Dim arIntVcaZero As Integer
                        ' This uses the same signed big-endian decode as the voltage zero: bytes 8
                        ' and 9, where 65436 reads as -100.
                        arIntVcaZero = Asc(VB.Mid(strRet, 8, 1)) * 256 + Asc(VB.Mid(strRet, 9, 1))
                        If arIntVcaZero < 32768 Then
                            'Positivo , Converte Direto
                        Else
                            'Negativo
                            arIntVcaZero = (65536 - arIntVcaZero) * (-1)

                        End If

                        If arIntVcaZero < (-100) Or arIntVcaZero > 100 Then
                            txtZero5Aca.BackColor = DefColorError
                        Else
                            txtZero5Aca.BackColor = DefColorOK
                        End If

                        txtZero5Aca.Text = arIntVcaZero.ToString()

                        Exit For

                    Else
                        GoTo Err_Return
                    End If
                Else
                    GoTo Err_CRC
                End If
            Else
                'Verifica se é a última tentativa
                If intContZeroVca > 0 Then
                    GoTo Err_TimeOut
                End If
            End If
        Next

        frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WUC401_CalibrarZeroCurr5Ac = True

        Application.UseWaitCursor = False

        Exit Function

        'Erro de CRC
Err_CRC:
        Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
        GoTo Err_Return

Err_TimeOut:
        Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

Err_Return:

        Application.UseWaitCursor = False

        Call frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        Exit Function

Err_Fun:

        Call frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' pstrBuffer is sent as given, so the caller builds the whole frame. A 9-byte reply is
    ''' expected: bytes 6-7 go to pintBufferIn and bytes 8-9 go to pintBufferInAD.
    ''' </summary>
    Public Function FunBln_WUC401_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim i As Integer = 0
        Dim strRet As String = ""

        'Inicia variavel de Retorno
        FunBln_WUC401_Calibrar = False

        Application.UseWaitCursor = True

        On Error GoTo Err_Fun
        frmPrgBar.Show()
        'EnableImg
        Mod_Comm.sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Mod_Comm.sub_SettingPartProg(1, 1)

        'Inicia Parametros de Progress Bar
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngTimeProgBar As Long = 0
        Mod_Comm.sub_RxTxImg(False)
        lngTimeProgBar = lngTimeProgBar + 1
        Mod_Comm.sub_UpdatePrgBar(lngTimeProgBar, False)
        frmMain.sbStatusBar_Panel3.Value = lngTimeProgBar

        Dim intQtdDadosRec As Short = 0

        ' Nine bytes are requested, two fewer than the zero commands, because the last field read
        ' ends at byte 9.
        intQtdDadosRec = 9

        strRet = ""
        For i = 1 To 1
            'Faz Envio de Dados e Recepcao
            If MCO_FunboolEnvRecDado(i, _
                                     pstrBuffer, _
                                     strRet, _
                                     intQtdDadosRec, False, pintTimeOut) = False Then
                GoTo Err_Fun
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strRet)

            'Vê se tem tamanho
            If VB.Len(strRet) > 2 Then
                'vê se o CRC deu OK com os dados de entrada
                If MCO_funbool_ComparaCRC(strRet) Then
                    'Monta o AD Leitura de RSSI, VBAT,TEMP
                    'Vê se tem algum erro reportado no Byte 2
                    If Asc(VB.Mid(strRet, 2, 1)) <> 192 Then
                        'Sem erro
                        pintBufferIn = CInt(Asc(VB.Mid(strRet, 6, 1)) * 256 + Asc(VB.Mid(strRet, 7, 1)))
                        ' These ByRef outputs are written only on success, so on any failure they
                        ' keep the caller's values. Both are read unsigned, 0 to 65535, with no
                        ' sign conversion: bytes 0x01,0x00 give 256.
                        pintBufferInAD = CInt(Asc(VB.Mid(strRet, 8, 1)) * 256 + Asc(VB.Mid(strRet, 9, 1)))
                        Exit For
                    Else
                        GoTo Err_Return
                    End If
                Else
                    GoTo Err_CRC
                End If
            Else
                'Verifica se é a última tentativa
                If i > 0 Then
                    GoTo Err_TimeOut
                End If
            End If
        Next
        frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WUC401_Calibrar = True

        Application.UseWaitCursor = False

        ' The logger runs only after a successful exchange and only when a log database path is
        ' set. An empty path skips it.
        If strADLogDBPath = "" Then
            'Nada
        Else
            Call passDataADLogger()
        End If

        Exit Function
        'Erro de CRC
Err_CRC:
        Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
        GoTo Err_Return

Err_TimeOut:
        Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

Err_Return:

        Application.UseWaitCursor = False

        Call frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        Exit Function

Err_Fun:

        Call frmPrgBar.Close()

        'Disable Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False

    End Function

End Class
