' Four functions each write one stored WMP511_Config value to the device over the shared
' communication link and report whether a valid reply came back. Each one reads the row whose
' Offset matches its fixed number (5, 2 or 3) and packs gbytID, command 6, the offset and the
' value into a six-character frame. It sends that frame through MCO_FunboolEnvRecDado up to
' gbytNumRetrans + 1 times, checks a reply longer than two characters with MCO_funbool_ComparaCRC,
' and treats a second byte of &H86 as a refusal. While they run, all four hold the same UI state:
' the wait cursor, frmPrgBar and frmMain.sbStatusBar_Panel3, which every exit path resets. On
' success, three of them also update controls on this form.
Imports System.ComponentModel

Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

#Region "Accer sPassword"
#Region "Testado"
    ''' <summary>
    ''' Sends the value stored at Offset 5 and, after a confirmed reply, uses that same value to
    ''' lock or unlock local set point editing. It returns False with a message box on a failed
    ''' send, a refusal, a bad CRC, exhausted retries or a runtime error; it returns False silently
    ''' when the row is missing.
    ''' </summary>
    Function FunBln_TrocarSP_WMP511() As Boolean
        Dim icont As Integer
        Dim sTx_1 As String = 0
        Dim sTx As String = 0
        Dim sSql As String = 0
        Dim sMsg As String
        Dim lngAux As Long
        Dim bytAux As Byte
        Dim Reles As Integer

        sMsg = 0

        On Error GoTo ErrorHandle

        ' The result starts as False so that every early Exit Function and the error handler
        ' report failure; only the success path sets True.
        FunBln_TrocarSP_WMP511 = False

        ' "RTS + Envia Leitura + CRC + RTS OFF 
        Application.UseWaitCursor = True

        frmPrgBar.Show()
        ' Sub que habilita os Leds de Rx e Tx
        sub_EnableImg(True)
        ' Traz o Led de Rx Off para Frente
        frmPrgBar.imgRXOff.BringToFront()
        'Seta o valor inicial do Progress bar
        sub_SettingPartProg(1, 1)

        ' The range 0..1 matches the single config row processed, so setting Value to 1 after the
        ' read fills the panel.
        With frmMain.sbStatusBar_Panel3
            .Minimum = 0
            .Maximum = 1
            .Visible = True
        End With

        ' Configuração das Entradas Digitais
        sSql = "SELECT * FROM WMP511_Config Where Offset = 5; "
        ' Only the current (first) record is used, even if several rows share Offset 5.
        Dim orcConfig As DAO.Recordset = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' With no Offset 5 row nothing is sent, and the function returns False without a message
        ' after closing the recordset and resetting the UI.
        If Not orcConfig.EOF Then

            ' Retira e faz aparecer o LEd de RX = OFF
            sub_RxTxImg(False)

            'Atualiza Progress Bar
            lngAux = lngAux + 1
            sub_UpdatePrgBar(lngAux, False)

            With frmMain.sbStatusBar_Panel3
                .Value = lngAux
            End With

            ' Lets the progress form and status panel repaint before the exchange with the device
            ' starts.
            Application.DoEvents()

            ' Fica com o resgistro
            Dim RegAtual As DAO.Field = orcConfig.Fields("Offset")
            Dim RegAtual2 As DAO.Field = orcConfig.Fields("Valor")

            ' Retira os Valores do campo
            Dim intOff As Integer = CInt(RegAtual.Value)
            ' CInt raises an error on a Null or non-numeric field, which sends control to
            ' ErrorHandle with the result still False.
            Dim intVal As Integer = CInt(RegAtual2.Value)
            orcConfig.Close()
            ' Clearing the reference after Close keeps ErrorHandle from closing the recordset a
            ' second time if a later step fails.
            orcConfig = Nothing

            ' Kept for after the loop, where it decides whether the local set point controls are
            ' unlocked.
            Reles = intVal

            ' The frame built next splits offset and value into high and low bytes. For example,
            ' Offset 5 with Valor 300 gives Chr(gbytID), Chr(6), Chr(0), Chr(5), Chr(1), Chr(44),
            ' since 300 \ 256 = 1 and 300 Mod 256 = 44.
            sTx_1 = Nothing

            ' Envia o Comando
            sTx_1 = Chr(gbytID) + Chr(6) + Chr(intOff \ 256) + Chr(intOff Mod 256) + Chr(intVal \ 256) + Chr(intVal Mod 256) ' Pode alterar os Reles

            ' The 8 passed as the message size is two more than the six-character frame built
            ' above.
            Dim tam_msg_envio As Int16 = 0

            tam_msg_envio = 8 ' é o tamanho da msg a ser enviada (4 para uma solicitação de leitura, e 6 ou 8 para alterações, 10 para setting de reles)

            sMsg = ""

            ' Makes gbytNumRetrans + 1 attempts; with gbytNumRetrans = 2, attempts 1, 2 and 3 are
            ' made.
            For icont = 1 To gbytNumRetrans + 1

                bytAux = icont

                ' A False return from the exchange aborts at once, with no further retries.
                ' Message text comes from GetStrings, with gintLanguage added to each base index
                ' (here 102 for the text and 103 for the title).
                If MCO_FunboolEnvRecDado(bytAux, sTx_1, sMsg, tam_msg_envio, False, 0) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                ' The message pump runs only when gbytTipoConexao is below 2, that is, not for the
                ' connection type the inline comment marks as TCP/IP.
                If gbytTipoConexao < 2 Then ' 2 é TCP/IP
                    Application.DoEvents()
                End If
                ' The reply passes through MCO_Sub_GeraCRC_TCP_Com before its length and CRC are
                ' checked.
                MCO_Sub_GeraCRC_TCP_Com(sMsg)
                ' A reply of two characters or fewer is neither accepted nor rejected; it falls
                ' through to the retry-limit check, and another attempt follows if any remain.
                If Len(sMsg) > 2 Then

                    If MCO_funbool_ComparaCRC(sMsg) Then

                        ' Leitura do Comando Flash/EEPROM
                        If Asc(Mid(sMsg, 2, 1)) <> &H86 Then
                            Exit For
                        End If

                        ' &H86 is the sent command code 6 with bit &H80 set. The third reply byte
                        ' is shown as a decimal number, and the function ends without retrying.
                        If Asc(Mid(sMsg, 2, 1)) = &H86 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(sMsg, 3, 1))) & "", MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    Else
                        ' A CRC mismatch ends the function immediately rather than triggering
                        ' another attempt.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                End If

                ' Reached only after a short reply. On the last attempt icont equals
                ' gbytNumRetrans + 1, so with gbytNumRetrans = 2 the third short reply gives up
                ' with message 99 + gintLanguage.
                If icont > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next icont
        Else
            orcConfig.Close()
            Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If
        ' Execution gets here only through Exit For on an accepted reply.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_TrocarSP_WMP511 = True

        ' A Valor of 1 at Offset 5 makes txtAterarParaSPLocal editable and enables cmdAlterarSp;
        ' any other value locks both.
        If Reles = 1 Then
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
        Else
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False

        End If

        Application.UseWaitCursor = False

        Exit Function
' Runtime errors after On Error land here; the result stays False and message 99 + gintLanguage is
' shown.
ErrorHandle:
        ' orcConfig is still set only if the failure happened between opening the recordset and
        ' clearing the reference.
        If orcConfig IsNot Nothing Then orcConfig.Close()
        MsgBox(GetStrings(99 + gintLanguage))
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function
#End Region '

#Region "TESTADO TEM Q TER O TXT IGUAL TAMANHO DO SP LOCAL"
    ''' <summary>
    ''' Performs the same exchange as FunBln_TrocarSP_WMP511, but for the row at Offset 2 and
    ''' without any message box. Callers learn of a failure only from the False result, and success
    ''' changes no controls.
    ''' </summary>
    Public Function FunBln_SendSPLocal_WMP511() As Boolean

        Dim Linhas As String = 0
        Dim lngAux As Long
        Dim icont As Integer
        Dim bytAux As Byte
        Dim sTx_1 As String
        Dim sSql As String = 0
        Dim lngLen As Long
        Dim sTx As String = 0 ' comando a ser enviado
        Dim sMsg As String


        sMsg = 0
        FunBln_SendSPLocal_WMP511 = False

        '    ' "RTS + Envia Leitura + CRC + RTS OFF 
        On Error GoTo ErrorHandle
        ' Inicia processamento
        Application.UseWaitCursor = True

        frmPrgBar.Show()
        ' Sub que habilita os Leds de Rx e Tx
        sub_EnableImg(True)
        ' Traz o Led de Rx Off para Frente
        frmPrgBar.imgRXOff.BringToFront()
        'Seta o valor inicial do Progress bar
        sub_SettingPartProg(1, 1)

        With frmMain.sbStatusBar_Panel3
            .Minimum = 0
            .Maximum = 1
            .Visible = True
        End With

        ' Configuração das Entradas Digitais 

        sSql = "SELECT * FROM WMP511_Config Where Offset = 2; "
        ' When Offset 2 has no row, the Else branch returns False without sending anything.
        Dim orcConfig As DAO.Recordset = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not orcConfig.EOF Then

            ' Retira e faz aparecer o LEd de RX = OFF
            sub_RxTxImg(False)

            'Atualiza Progress Bar
            lngAux = lngAux + 1
            sub_UpdatePrgBar(lngAux, False)

            With frmMain.sbStatusBar_Panel3
                .Value = lngAux
            End With

            Application.DoEvents()

            ' Fica com o resgistro
            Dim RegAtual As DAO.Field = orcConfig.Fields("Offset")
            Dim RegAtual2 As DAO.Field = orcConfig.Fields("Valor")

            ' Retira os Valores do campo
            Dim intOff As Integer = CInt(RegAtual.Value)
            Dim intVal As Integer = CInt(RegAtual2.Value)
            orcConfig.Close()
            orcConfig = Nothing

            ' The frame is built exactly as in FunBln_TrocarSP_WMP511, from Offset 2's value. Here
            ' sTx carries the command and Linhas receives the reply.
            sTx = Nothing

            ' Envia o Comando
            sTx = Chr(gbytID) + Chr(6) + Chr(intOff \ 256) + Chr(intOff Mod 256) + Chr(intVal \ 256) + Chr(intVal Mod 256) ' Pode alterar os Reles

            Dim tam_msg_envio As Int16 = 0

            tam_msg_envio = 8 ' é o tamanho da msg a ser enviada (4 para uma solicitação de leitura, e 6 ou 8 para alterações, 10 para setting de reles)

            Linhas = ""

            For icont = 1 To gbytNumRetrans + 1

                bytAux = icont

                ' A failed send returns False immediately, with no retry and no message.
                If MCO_FunboolEnvRecDado(bytAux, sTx, Linhas, tam_msg_envio, False, 0) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                If gbytTipoConexao < 2 Then ' 2 é TCP/IP
                    Application.DoEvents()
                End If

                MCO_Sub_GeraCRC_TCP_Com(Linhas)
                ' As in the other functions, a reply of two characters or fewer is retried rather
                ' than judged.
                If Len(Linhas) > 2 Then
                    If MCO_funbool_ComparaCRC(Linhas) Then
                        ' Leitura do Comando Flash/EEPROM
                        If Asc(Mid(Linhas, 2, 1)) <> &H86 Then
                            Exit For
                        End If

                        ' A refusal with &H86 returns False silently; unlike the other functions,
                        ' the third byte is not reported.
                        If Asc(Mid(Linhas, 2, 1)) = &H86 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function

                        End If
                    Else ' Fim do Resultado do CRC
                        ' A CRC mismatch returns False silently, with no further attempt.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                ' Once gbytNumRetrans + 1 short replies have arrived, the function gives up and
                ' returns False.
                If icont > gbytNumRetrans Then
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next icont
        Else
            orcConfig.Close()
            Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If

        ' Reached only through Exit For on a CRC-valid reply that is not a refusal.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_SendSPLocal_WMP511 = True

        Application.UseWaitCursor = False

        Exit Function
' Any runtime error returns False with the UI reset and no message.
ErrorHandle:
        If orcConfig IsNot Nothing Then orcConfig.Close()
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False


    End Function
#End Region

#Region "TESTADO"
    ''' <summary>
    ''' Sends the Offset 3 value. On success it re-enables gbReles, calls AtualizaCampos, and, when
    ''' a file is open or saved, marks the document changed and updates the WMP511 table.
    ''' </summary>
    Function FunBln_ChangeAutManual() As Boolean
        Dim icont As Integer
        Dim sTx_1 As String = 0
        Dim sTx As String = 0
        Dim sSql As String = 0
        Dim sMsg As String
        Dim lngAux As Long
        Dim bytAux As Byte
        Dim Reles As Integer

        sMsg = 0

        FunBln_ChangeAutManual = False

        On Error GoTo ErrorHandle


        Application.UseWaitCursor = True

        frmPrgBar.Show()
        ' Sub que habilita os Leds de Rx e Tx
        sub_EnableImg(True)
        ' Traz o Led de Rx Off para Frente
        frmPrgBar.imgRXOff.BringToFront()
        'Seta o valor inicial do Progress bar
        sub_SettingPartProg(1, 1)

        With frmMain.sbStatusBar_Panel3
            .Minimum = 0
            .Maximum = 1
            .Visible = True
        End With

        ' Configuração das Entradas Digitais
        sSql = "SELECT * FROM WMP511_Config Where Offset = 3; "
        ' Offset 3 is the same row that FunBln_WMP_Reles sends, so both functions transmit an
        ' identical frame.
        Dim orcConfig As DAO.Recordset = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not orcConfig.EOF Then

            ' Retira e faz aparecer o LEd de RX = OFF
            sub_RxTxImg(False)

            'Atualiza Progress Bar
            lngAux = lngAux + 1
            ' Unlike the other three functions, no DoEvents call follows this progress update
            ' before the exchange.
            sub_UpdatePrgBar(lngAux, False)

            With frmMain.sbStatusBar_Panel3
                .Value = lngAux
            End With

            ' Fica com o resgistro
            Dim RegAtual As DAO.Field = orcConfig.Fields("Offset")
            Dim RegAtual2 As DAO.Field = orcConfig.Fields("Valor")

            ' Retira os Valores do campo
            Dim intOff As Integer = CInt(RegAtual.Value)
            Dim intVal As Integer = CInt(RegAtual2.Value)
            orcConfig.Close()
            orcConfig = Nothing

            sTx_1 = Nothing

            ' Envia o Comando
            sTx_1 = Chr(gbytID) + Chr(6) + Chr(intOff \ 256) + Chr(intOff Mod 256) + Chr(intVal \ 256) + Chr(intVal Mod 256) ' Pode alterar os Reles

            Dim tam_msg_envio As Int16 = 0

            tam_msg_envio = 8 ' é o tamanho da msg a ser enviada (4 para uma solicitação de leitura, e 6 ou 8 para alterações, 10 para setting de reles)

            sMsg = ""

            For icont = 1 To gbytNumRetrans + 1

                bytAux = icont

                ' A failed send shows messages 102 and 103 (plus gintLanguage) and returns False
                ' without retrying.
                If MCO_FunboolEnvRecDado(bytAux, sTx_1, sMsg, tam_msg_envio, False, 0) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                If gbytTipoConexao < 2 Then ' 2 é TCP/IP
                    Application.DoEvents()
                End If
                MCO_Sub_GeraCRC_TCP_Com(sMsg)
                ' A reply of two characters or fewer falls through to the retry-limit check below.
                If Len(sMsg) > 2 Then

                    If MCO_funbool_ComparaCRC(sMsg) Then

                        ' Leitura do Comando Flash/EEPROM
                        If Asc(Mid(sMsg, 2, 1)) <> &H86 Then
                            Exit For
                        End If

                        If Asc(Mid(sMsg, 2, 1)) = &H86 Then
                            ' On a refusal, the third reply byte is shown as a number and the
                            ' function returns False.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(sMsg, 3, 1))) & "", MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                ' After gbytNumRetrans + 1 short replies, the function shows message 99 +
                ' gintLanguage and returns False.
                If icont > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next icont
        Else
            orcConfig.Close()
            Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_ChangeAutManual = True

        ' gbReles is enabled and the fields are refreshed only after an accepted reply.
        gbReles.Enabled = True
        AtualizaCampos()

        ' Change tracking runs only when gobjFileStatus reports a file opened or saved.
        ' Sub_IndicarMudanca(True) runs first, then Sub_UpdTableWMP511 writes the form's data
        ' back.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)

            Sub_UpdTableWMP511()
        End If
        Application.UseWaitCursor = False

        Exit Function
ErrorHandle:
        ' Unlike FunBln_TrocarSP_WMP511, this handler shows no message; the result stays False.
        If orcConfig IsNot Nothing Then orcConfig.Close()
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function
#End Region

#Region "TESTADO"
    ''' <summary>
    ''' Sends the same Offset 3 frame as FunBln_ChangeAutManual, but success only re-enables
    ''' gbReles. It does not refresh fields or touch file state.
    ''' </summary>
    Public Function FunBln_WMP_Reles() As Boolean
        Dim icont As Integer
        Dim sTx_1 As String = 0
        Dim sTx As String = 0
        Dim sSql As String = 0
        Dim sMsg As String
        Dim lngAux As Long
        Dim bytAux As Byte
        Dim Reles As Integer

        sMsg = 0

        FunBln_WMP_Reles = False

        ' "RTS + Envia Leitura + CRC + RTS OFF 
        Application.UseWaitCursor = True

        ' The wait cursor is switched on before the handler is installed; no statement between
        ' them can raise.
        On Error GoTo ErrorHandle


        frmPrgBar.Show()
        ' Sub que habilita os Leds de Rx e Tx
        sub_EnableImg(True)
        ' Traz o Led de Rx Off para Frente
        frmPrgBar.imgRXOff.BringToFront()
        'Seta o valor inicial do Progress bar
        sub_SettingPartProg(1, 1)

        With frmMain.sbStatusBar_Panel3
            .Minimum = 0
            .Maximum = 1
            .Visible = True
        End With

        ' Configuração das Entradas Digitais
        sSql = "SELECT * FROM WMP511_Config Where Offset = 3; "
        ' A missing Offset 3 row leads to the Else branch, which returns False silently.
        Dim orcConfig As DAO.Recordset = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not orcConfig.EOF Then

            ' Retira e faz aparecer o LEd de RX = OFF
            sub_RxTxImg(False)

            'Atualiza Progress Bar
            lngAux = lngAux + 1
            sub_UpdatePrgBar(lngAux, False)

            With frmMain.sbStatusBar_Panel3
                .Value = lngAux
            End With

            ' Lets the progress form repaint before the blocking exchange.
            Application.DoEvents()

            ' Fica com o resgistro
            Dim RegAtual As DAO.Field = orcConfig.Fields("Offset")
            Dim RegAtual2 As DAO.Field = orcConfig.Fields("Valor")

            ' Retira os Valores do campo
            Dim intOff As Integer = CInt(RegAtual.Value)
            Dim intVal As Integer = CInt(RegAtual2.Value)
            orcConfig.Close()
            ' Clearing the reference keeps ErrorHandle from closing the recordset again after a
            ' later failure.
            orcConfig = Nothing

            sTx_1 = Nothing

            ' Envia o Comando
            sTx_1 = Chr(gbytID) + Chr(6) + Chr(intOff \ 256) + Chr(intOff Mod 256) + Chr(intVal \ 256) + Chr(intVal Mod 256) ' Pode alterar os Reles

            Dim tam_msg_envio As Int16 = 0

            tam_msg_envio = 8 ' é o tamanho da msg a ser enviada (4 para uma solicitação de leitura, e 6 ou 8 para alterações, 10 para setting de reles)

            sMsg = ""

            ' Attempts run from 1 to gbytNumRetrans + 1; a short reply on the final attempt
            ' triggers the give-up message.
            For icont = 1 To gbytNumRetrans + 1

                bytAux = icont

                If MCO_FunboolEnvRecDado(bytAux, sTx_1, sMsg, tam_msg_envio, False, 0) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                If gbytTipoConexao < 2 Then ' 2 é TCP/IP
                    Application.DoEvents()
                End If
                MCO_Sub_GeraCRC_TCP_Com(sMsg)
                If Len(sMsg) > 2 Then

                    ' A CRC-valid reply whose second byte is not &H86 ends the loop as success.
                    If MCO_funbool_ComparaCRC(sMsg) Then

                        ' Leitura do Comando Flash/EEPROM
                        If Asc(Mid(sMsg, 2, 1)) <> &H86 Then
                            Exit For
                        End If

                        If Asc(Mid(sMsg, 2, 1)) = &H86 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(sMsg, 3, 1))) & "", MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    Else
                        ' A CRC mismatch shows message 106 + gintLanguage and returns False
                        ' without retrying.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                If icont > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next icont
        Else
            orcConfig.Close()
            Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Reached only after an accepted reply.
        FunBln_WMP_Reles = True

        gbReles.Enabled = True

        Application.UseWaitCursor = False

        Exit Function

' Runtime errors return False with the UI reset and no message shown.
ErrorHandle:
        If orcConfig IsNot Nothing Then orcConfig.Close()
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function
#End Region


#End Region
End Class
