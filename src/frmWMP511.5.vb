' Writes single configuration values to a device. Each public function reads one row of the
' WMP511_Config table by its Offset, packs that row's Offset and Valor into a six-byte request,
' and hands it to MCO_FunboolEnvRecDado to send and receive. The request uses the Modbus
' write-single-register layout: device id gbytID, function code 6, then the register address and
' the value, each as a high byte then a low byte. A reply longer than two characters is checked
' with MCO_funbool_ComparaCRC and then for function byte 134; only a reply that passes both makes
' a function return True. All four functions share frmPrgBar, the wait cursor and
' frmMain.sbStatusBar_Panel3, and every exit path closes the progress form, hides the status panel
' and clears the wait cursor.
Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

#Region "METODOS PARA TRANSFERENCIA DE DADOS"

    ''troca de sp
    Public Function FunBln_TrocarSP_WMP511() As Boolean
        ' Writes the value stored for Offset 5 and, on success, lets the user edit the local field
        ' only when that value is 1. It returns False silently when no row exists, and with a
        ' message (GetStrings of a base index plus gintLanguage) on every other failure.
        Dim blnOK As Boolean = False
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0
        Dim intTp As Integer = 0
        Dim intNumPacote As Integer = 0
        Dim bytIndex As Integer = 0
        Dim strAuxComp As String = ""
        Dim strAuxBit As String = ""
        Dim varValor As Integer = 0
        Dim intTotalReceivedBytes As Integer = 0
        Dim LngTamDadosRec As Long = 0
        Dim valor_Tam As Integer = 0
        Dim tamanho, contador As Integer
        Dim LngCodErro As Long
        Dim intJ As Integer = 0
        Dim rdo As Object
        Dim strMensagem As String
        Dim strSql As String
        Dim rs As DAO.Recordset
        Dim intTRANSM As Integer = 0
        Dim vlS1 As Integer = 0
        Dim strDadosTX As String = Chr(0)
        Dim strDadosRX As String = Chr(0)
        Dim strDado As String = Chr(0)
        Dim strPacote As String = Chr(0)
        Dim intSP_local_min As Integer
        Dim intSP_local_max As Integer
        ' Any runtime error jumps to L0, which restores the progress UI and shows message 99. An
        ' example is a missing field or a recordset that fails to open.
        On Error GoTo L0
        FunBln_TrocarSP_WMP511 = False
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        'INICIALIZA BARRA DE STATUS DO FORMULARIO PRINCIPAL
        sub_SettingPartProg(1, 1)
        ' With a range of 0 to 1, the single increment of varValor below fills the bar as soon as
        ' the row has been read.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        varValor = 0
        LngTamDadosRec = 0

        'MONTA COMANDO PARA SOLICITAR DADOS
        strSql = "SELECT * FROM WMP511_Config Where Offset = 5; "
        ' Only the first matching row is used; with no row, nothing is sent.
        rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rs.EOF = False Then
            sub_RxTxImg(False)
            varValor = varValor + 1
            sub_UpdatePrgBar(varValor, False)
            frmMain.sbStatusBar_Panel3.Value = varValor
            System.Windows.Forms.Application.DoEvents()

            Dim val_Offset As Integer
            Dim val_Valor As Integer

            val_Offset = rs.Fields("Offset").Value
            val_Valor = rs.Fields("Valor").Value
            rs.Close()
            ' rs is set to Nothing right after Close, so the handler at L0, which closes rs only
            ' when it is not Nothing, never closes it a second time.
            rs = Nothing
            ' Keeps the sent value for the ReadOnly decision made after a successful reply.
            vlS1 = val_Valor

            strDadosTX = vbNullString

            ' Each 16-bit field is split with \ 256 and Mod 256 into a high byte then a low byte.
            ' For example, Offset 5 and Valor 300 give the bytes gbytID, 6, 0, 5, 1, 44. The split
            ' yields two single bytes only for values 0 to 65535.
            strDadosTX = Chr(gbytID) & Chr(6) &
                         Chr(val_Offset \ 256) & Chr(val_Offset Mod 256) &
                         Chr(val_Valor \ 256) & Chr(val_Valor Mod 256)

            Dim bytTamPacote As Short
            Dim bytCntEnv As Integer
            bytTamPacote = 8
            strDado = ""
            'ROTINA PARA TENTAR ENVIO DE COMANDO POR 3 VEZES
            For i = 1 To gbytNumRetrans + 1
                ' The loop index is passed as the attempt number. A False return aborts at once
                ' without a retry. Only a reply of two characters or fewer falls through to the
                ' limit check and is tried again. With gbytNumRetrans = 2 there are attempts 1, 2
                ' and 3, and after the third one 3 > 2 ends the function with message 99.
                If MCO_FunboolEnvRecDado(CByte(i), strDadosTX, strDado, bytTamPacote, 0, 0) = False Then
                    'NECESSARIO REAPRESENTAR MENSAGEM
                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    ' VERIFICA SE A RESPOSTA É UMA MENSAGEM DE ERRO
                    If gbytTipoConexao < 2 Then
                        ' Message pumping here runs only for gbytTipoConexao values below 2.
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    MCO_Sub_GeraCRC_TCP_Com(strDado)
                    ' MCO_Sub_GeraCRC_TCP_Com is applied to the reply first. A reply of two
                    ' characters or fewer is neither CRC-checked nor accepted, and counts as a
                    ' failed attempt.
                    If Len(strDado) > 2 Then
                        ' The second byte is the function byte. 134 is the sent code 6 with its
                        ' high bit (128) set, which marks a device error; the third byte holds the
                        ' error code and is shown after message 104. A failed CRC ends the
                        ' function with message 106 instead of retrying.
                        If MCO_funbool_ComparaCRC(strDado) = True Then
                            'VERIFICA BYTE DE FUNÇÃO
                            If Asc(Mid$(strDado, 2, 1)) = 134 Then
                                'MSG DE ERRO RECEBIDA
                                Call MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid$(strDado, 3, 1))) & "", MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                            ' A valid, non-error reply leaves the loop here, which skips the
                            ' retry-limit check below.
                            Exit For
                        Else
                            Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                End If
                If i > gbytNumRetrans Then      'SE TENTAR X VEZES ENVIO E RECEBIMENTO: SAI...
                    Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Else
            ' No config row for Offset 5: the recordset is closed and the function returns False
            ' without sending or showing a message.
            rs.Close()
            Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' True is set only on this path, which is reached only through the Exit For above.
        FunBln_TrocarSP_WMP511 = True
        ' A value of 1 opens txtAterarParaSPLocal and cmdAlterarSp for editing; any other value
        ' locks them.
        If vlS1 = 1 Then
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
        Else
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False
        End If

        Application.UseWaitCursor = False
        Exit Function
L0:
        ' rs is Nothing here if the error came after the row was read, so only a recordset that is
        ' still open gets closed.
        If rs IsNot Nothing Then rs.Close()
        Call MsgBox(GetStrings(99 + gintLanguage))
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''CODIGO PARA ENVIAR SP
    Public Function FunBln_SendSPLocal_WMP511() As Boolean
        ' Does the same exchange as FunBln_TrocarSP_WMP511, but for the row with Offset 2 and with
        ' no message on any failure path, so the caller has to report a False result. Success
        ' changes no controls on this form.
        Dim blnOK As Boolean = False
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0
        Dim intTp As Integer = 0
        Dim intNumPacote As Integer = 0
        Dim bytIndex As Integer = 0
        Dim strAuxComp As String = ""
        Dim strAuxBit As String = ""
        Dim varValor As Integer = 0
        Dim intTotalReceivedBytes As Integer = 0
        Dim LngTamDadosRec As Long = 0
        Dim valor_Tam As Integer = 0
        Dim tamanho, contador As Integer
        Dim LngCodErro As Long
        Dim intJ As Integer = 0
        Dim rdo As Object
        Dim strMensagem As String
        Dim strSql As String
        Dim rs As DAO.Recordset
        Dim intTRANSM As Integer = 0
        Dim strDadosTX As String = Chr(0)
        Dim strDadosRX As String = Chr(0)
        Dim strDado As String = Chr(0)
        Dim strPacote As String = Chr(0)

        FunBln_SendSPLocal_WMP511 = False
        ' The return value is already False, so any error caught by L0 returns False.
        On Error GoTo L0
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        'INICIALIZA BARRA DE STATUS DO FORMULARIO PRINCIPAL
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        varValor = 0
        LngTamDadosRec = 0

        'MONTA COMANDO PARA SOLICITAR DADOS
        strSql = "SELECT * FROM WMP511_Config Where Offset = 2; "
        rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The value sent is whatever is stored in the Offset 2 row, so that row must hold the
        ' wanted value before this function is called.
        If rs.EOF = False Then
            sub_RxTxImg(False)
            varValor = varValor + 1
            sub_UpdatePrgBar(varValor, False)
            frmMain.sbStatusBar_Panel3.Value = varValor
            System.Windows.Forms.Application.DoEvents()

            Dim val_Offset As Integer
            Dim val_Valor As Integer

            Dim vlINPUT_Sel As Integer
            val_Offset = rs.Fields("Offset").Value
            val_Valor = rs.Fields("Valor").Value
            rs.Close()
            rs = Nothing


            strDadosTX = vbNullString

            ' Gives the bytes gbytID, 6, 0, 2, then Valor high and low; for Valor 1000 those last
            ' two are 3 and 232.
            strDadosTX = Chr(gbytID) & Chr(6) &
                         Chr(val_Offset \ 256) & Chr(val_Offset Mod 256) &
                         Chr(val_Valor \ 256) & Chr(val_Valor Mod 256)

            Dim bytTamPacote As Short
            Dim bytCntEnv As Integer
            bytTamPacote = 8
            strDado = ""
            'ROTINA PARA TENTAR ENVIO DE COMANDO POR 3 VEZES
            For i = 1 To gbytNumRetrans + 1
                ' A failed send returns False at once with no retry and no message. Short replies
                ' are retried, up to gbytNumRetrans + 1 attempts in total.
                If MCO_FunboolEnvRecDado(CByte(i), strDadosTX, strDado, bytTamPacote, 0, 0) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    ' VERIFICA SE A RESPOSTA É UMA MENSAGEM DE ERRO
                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    MCO_Sub_GeraCRC_TCP_Com(strDado)
                    If Len(strDado) > 2 Then
                        ' A CRC failure or an error reply (function byte 134) returns False
                        ' silently, and the device error code in the third byte is not reported.
                        If MCO_funbool_ComparaCRC(strDado) = True Then
                            'VERIFICA BYTE DE FUNÇÃO
                            If Asc(Mid$(strDado, 2, 1)) = 134 Then
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                            Exit For
                        Else
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                End If
                If i > gbytNumRetrans Then      'SE TENTAR X VEZES ENVIO E RECEBIMENTO: SAI...
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Else
            ' A missing Offset 2 row returns False without sending.
            rs.Close()
            Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        ' Reached only after Exit For, from a reply that passed both the CRC check and the error
        ' check.
        FunBln_SendSPLocal_WMP511 = True
        Application.UseWaitCursor = False

        Exit Function
L0:
        If rs IsNot Nothing Then rs.Close()
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    'AUTOMATIC MANUAL CHANGE
    Public Function FunBln_ChangeAutManual() As Boolean
        ' Writes the value stored for Offset 3. On success it enables gbReles and refreshes the
        ' form through AtualizaCampos. When a configuration file is open or saved, it also marks
        ' the file changed and calls Sub_UpdTableWMP511. Failures show the same messages as
        ' FunBln_TrocarSP_WMP511, except that the L0 handler shows none.
        Dim blnOK As Boolean = False
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0
        Dim intTp As Integer = 0
        Dim intNumPacote As Integer = 0
        Dim bytIndex As Integer = 0
        Dim strAuxComp As String = ""
        Dim strAuxBit As String = ""
        Dim varValor As Integer = 0
        Dim intTotalReceivedBytes As Integer = 0
        Dim LngTamDadosRec As Long = 0
        Dim valor_Tam As Integer = 0
        Dim tamanho, contador As Integer
        Dim LngCodErro As Long
        Dim intJ As Integer = 0
        Dim rdo As Object
        Dim strMensagem As String
        Dim strSql As String
        Dim rs As DAO.Recordset
        Dim intTRANSM As Integer = 0
        Dim strDadosTX As String = Chr(0)
        Dim strDadosRX As String = Chr(0)
        Dim strDado As String = Chr(0)
        Dim strPacote As String = Chr(0)

        FunBln_ChangeAutManual = False
        On Error GoTo L0
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        'INICIALIZA BARRA DE STATUS DO FORMULARIO PRINCIPAL
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        varValor = 0
        LngTamDadosRec = 0

        'MONTA COMANDO PARA SOLICITAR DADOS
        strSql = "SELECT * FROM WMP511_Config Where Offset = 3; "
        rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim write_l As Integer = 0
        If rs.EOF = False Then
            sub_RxTxImg(False)
            varValor = varValor + 1
            sub_UpdatePrgBar(varValor, False)
            frmMain.sbStatusBar_Panel3.Value = varValor


            Dim val_Offset As Integer
            Dim val_Valor As Integer

            val_Offset = rs.Fields("Offset").Value
            val_Valor = rs.Fields("Valor").Value
            rs.Close()
            rs = Nothing

            strDadosTX = vbNullString

            ' For Offset 3 the frame is gbytID, 6, 0, 3, then Valor \ 256 and Valor Mod 256; Valor
            ' 2 gives 0 and 2.
            strDadosTX = Chr(gbytID) & Chr(6) &
                         Chr(val_Offset \ 256) & Chr(val_Offset Mod 256) &
                         Chr(val_Valor \ 256) & Chr(val_Valor Mod 256)

            Dim bytTamPacote As Short
            Dim bytCntEnv As Integer
            bytTamPacote = 8
            strDado = ""
            'ROTINA PARA TENTAR ENVIO DE COMANDO POR 3 VEZES
            For i = 1 To gbytNumRetrans + 1
                ' The retry and abort rules match FunBln_TrocarSP_WMP511: only a reply of two
                ' characters or fewer is retried, and a False return ends the function with
                ' message 102.
                If MCO_FunboolEnvRecDado(CByte(i), strDadosTX, strDado, bytTamPacote, 0, 0) = False Then
                    'NECESSARIO REAPRESENTAR MENSAGEM
                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    ' VERIFICA SE A RESPOSTA É UMA MENSAGEM DE ERRO
                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    MCO_Sub_GeraCRC_TCP_Com(strDado)
                    If Len(strDado) > 2 Then
                        ' A bad CRC stops the function with message 106. A reply with function
                        ' byte 134 stops it with message 104 followed by the device's error code.
                        If MCO_funbool_ComparaCRC(strDado) = True Then
                            'VERIFICA BYTE DE FUNÇÃO
                            If Asc(Mid$(strDado, 2, 1)) = 134 Then
                                'MSG DE ERRO RECEBIDA
                                Call MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid$(strDado, 3, 1))) & "", MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                            Exit For
                        Else
                            Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                End If
                If i > gbytNumRetrans Then      'SE TENTAR X VEZES ENVIO E RECEBIMENTO: SAI...
                    Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Else
            rs.Close()
            Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_ChangeAutManual = True
        ' gbReles is enabled only after the device has accepted the write.
        gbReles.Enabled = True

        ' AtualizaCampos runs before the file check, so the form is refreshed even when no
        ' configuration file is open or saved.
        AtualizaCampos()

        ' Either flag is enough. With neither set, frmMain is not told of a change and the table
        ' update is skipped.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            'INDICA QUE CONFIGURAÇÃO FOI ALTERADA
            frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTableWMP511()
        End If

        Application.UseWaitCursor = False

        Exit Function
L0:
        ' This handler returns False silently, unlike the one in FunBln_TrocarSP_WMP511.
        If rs IsNot Nothing Then rs.Close()
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Sends the same Offset 3 request as FunBln_ChangeAutManual, with the same failure messages.
    ''' On success it only enables gbReles; it does not call AtualizaCampos, flag a change on
    ''' frmMain or update the table.
    ''' </summary>
    Public Function FunBln_WMP_Reles() As Boolean
        Dim blnOK As Boolean = False
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0
        Dim intTp As Integer = 0
        Dim intNumPacote As Integer = 0
        Dim bytIndex As Integer = 0
        Dim strAuxComp As String = ""
        Dim strAuxBit As String = ""
        Dim varValor As Integer = 0
        Dim intTotalReceivedBytes As Integer = 0
        Dim LngTamDadosRec As Long = 0
        Dim valor_Tam As Integer = 0
        Dim tamanho, contador As Integer
        Dim LngCodErro As Long
        Dim intJ As Integer = 0
        Dim rdo As Object
        Dim strMensagem As String
        Dim strSql As String
        Dim rs As DAO.Recordset
        Dim intTRANSM As Integer = 0
        Dim strDadosTX As String = Chr(0)
        Dim strDadosRX As String = Chr(0)
        Dim strDado As String = Chr(0)
        Dim strPacote As String = Chr(0)

        FunBln_WMP_Reles = False
        Application.UseWaitCursor = True
        On Error GoTo L0
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        'INICIALIZA BARRA DE STATUS DO FORMULARIO PRINCIPAL
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        varValor = 0
        LngTamDadosRec = 0

        'MONTA COMANDO PARA SOLICITAR DADOS
        strSql = "SELECT * FROM WMP511_Config Where Offset = 3; "
        ' Reads the same Offset 3 row as FunBln_ChangeAutManual, so both functions send the same
        ' value.
        rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim write_l As Integer = 0
        If rs.EOF = False Then
            sub_RxTxImg(False)
            varValor = varValor + 1
            sub_UpdatePrgBar(varValor, False)
            frmMain.sbStatusBar_Panel3.Value = varValor
            System.Windows.Forms.Application.DoEvents()

            Dim val_Offset As Integer
            Dim val_Valor As Integer

            val_Offset = rs.Fields("Offset").Value
            val_Valor = rs.Fields("Valor").Value
            rs.Close()
            rs = Nothing

            strDadosTX = vbNullString

            ' The bytes are gbytID, 6, 0, 3, then Valor split into high and low; Valor 258 gives 1
            ' and 2.
            strDadosTX = Chr(gbytID) & Chr(6) &
                         Chr(val_Offset \ 256) & Chr(val_Offset Mod 256) &
                         Chr(val_Valor \ 256) & Chr(val_Valor Mod 256)

            Dim bytTamPacote As Short
            Dim bytCntEnv As Integer
            bytTamPacote = 8
            strDado = ""
            'ROTINA PARA TENTAR ENVIO DE COMANDO POR 3 VEZES
            For i = 1 To gbytNumRetrans + 1
                ' A send failure shows message 102 with title 103 and returns False without
                ' retrying.
                If MCO_FunboolEnvRecDado(CByte(i), strDadosTX, strDado, bytTamPacote, 0, 0) = False Then
                    'NECESSARIO REAPRESENTAR MENSAGEM
                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    ' VERIFICA SE A RESPOSTA É UMA MENSAGEM DE ERRO
                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    MCO_Sub_GeraCRC_TCP_Com(strDado)
                    If Len(strDado) > 2 Then
                        If MCO_funbool_ComparaCRC(strDado) = True Then
                            'VERIFICA BYTE DE FUNÇÃO
                            If Asc(Mid$(strDado, 2, 1)) = 134 Then
                                'MSG DE ERRO RECEBIDA
                                Call MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid$(strDado, 3, 1))) & "", MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                            Exit For
                        Else
                            Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                End If
                If i > gbytNumRetrans Then      'SE TENTAR X VEZES ENVIO E RECEBIMENTO: SAI...
                    Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Else
            ' No Offset 3 row: the function returns False silently.
            rs.Close()
            Application.UseWaitCursor = False
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_WMP_Reles = True
        ' Reached only after a reply that passed the CRC check and the error check.
        gbReles.Enabled = True
        Application.UseWaitCursor = False
        Exit Function
L0:
        ' Closes the recordset only if it is still open, restores the progress UI and returns
        ' False without a message.
        If rs IsNot Nothing Then rs.Close()
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

#End Region

End Class
