' Reads the communication settings of two controller ports and shows them on the form.
' Fun_BlnReadCommPrmWUC711 first prepares the connection from global settings. It then builds a
' seven-word read request starting at the offset found for the "ID" mnemonic of the given
' equipment, sends it once, and checks the reply's CRC, address and function byte. The 14 data
' bytes are split into seven big-endian words: a shared ID, then baud rate index, parity index and
' response delay for port 1, and baud rate index, parity index and delay for port 2, with the
' indexes resolved through the BaudRate and Paridade tables in gdbConst. Once the wait cursor is
' on, each failure shows a message, clears the cursor and returns False.
Option Explicit On
Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------
    ' form		: frmCommPrm (Communication Parameters)
    ' purpose	: permite as mudanças na porta serial para acessar
    '			: o controlle, assim como baud rate, Paridade...
    '---------------------------------------------------------------
    '*********
    '* Local *
    '*********


    '**************************
    '* Funções e Subrotinas   *
    '**************************

    '******************************
    '* Fun_BlnReadCommPrmWUC711 *
    '******************************
    Public Function Fun_BlnReadCommPrmWUC711(ByVal pintAddress As Integer, ByVal pintID As Integer, ByVal pstrEquip As String) As Boolean

        Dim lblnDisableCheck As Boolean      ' Auxiliar para verificar os erros.

        ' Loop counter for the single send attempt; it is still 1 when the address-mismatch check
        ' at the end of the loop body runs.
        Dim lintFlagTentativas As Integer    ' Controles de erro.
        Dim lintReadPointer As Integer     ' Variaveis relativas ahlist.

        Dim lintBaudRateAux As Integer        ' Variaveis de armazenamento para o form.
        Dim lintEndLenAux As Integer

        Dim lintIndexBaudRateAux As Integer
        Dim lintIndexParidadeAux As Integer

        Dim lstrResposta As String
        Dim prefixo1 As String
        Dim lsql As String
        ' One recordset variable serves all four table lookups; each query's recordset is closed
        ' before the next one is opened.
        Dim ADOVARS As DAO.Recordset

        ' Any runtime error from here on jumps to Erro_Interno, such as an overflow or a combo
        ' index or NumericUpDown value outside its range, and the function then returns its
        ' default False.
        On Error GoTo Erro_Interno

        '----------------
        ' Envia comando.
        '----------------

        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then           '--> Testa a Paridade
            ' The settings string is parity, data bits, stop bits; the comparison ignores case, so
            ' "even" also gives E.
            gstrConfigPorta = "E,8,1"

        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"

        Else
            ' Any other parity text, including an empty one, falls back to no parity.
            gstrConfigPorta = "N,8,1"
        End If


        '****************************************************************************************
        '* Faz as verificações nas condições, o tipo de porta, os ports e os Timeouts exceptions*
        '****************************************************************************************
        lblnDisableCheck = False
        lstrResposta = vbNullString
        ' MCO_SubChecaPortaCom reports back through its arguments: a True lblnDisableCheck stops
        ' the read, and lstrResposta then holds the text shown to the user.
        MCO_SubChecaPortaCom(lblnDisableCheck, lstrResposta)
        If lblnDisableCheck Then
            MsgBox(lstrResposta, MsgBoxStyle.Critical, gcstPrgExcp)
            Fun_BlnReadCommPrmWUC711 = False
            Exit Function
        End If

        ' Connection types below 2 configure the port from the global baud rate, the settings
        ' string built above and the port number; type 2 calls sub_ConnectEneth; higher values do
        ' neither.
        If gbytTipoConexao < 2 Then

            '*********************************************************
            '*  (Verifica a seleçao dos device-new name conectados   *
            '*********************************************************
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

            '*********************************************************
            ' Saida da função devida erro
            '*********************************************************
            If gblnErrorPortNumber Then
                ' This exit shows no message and comes before the wait cursor is set, so nothing
                ' needs resetting.
                Fun_BlnReadCommPrmWUC711 = False
                Exit Function
            End If

        Else
            If gbytTipoConexao = 2 Then
                sub_ConnectEneth()
            End If

        End If
        ' From here on, every exit path turns the wait cursor off again.
        Application.UseWaitCursor = True

        ' The offset found for the "ID" parameter of this equipment becomes the first word of the
        ' read; -1 is treated as an internal error.
        lintReadPointer = MDB_FunGetOffsetFromMnemonico("ID", pstrEquip)
        '*********************************************************
        '* Saida da função devida erro
        '*********************************************************
        If lintReadPointer = -1 Then
            GoTo Erro_Interno
        End If

        '------------------------------------------------------------------
        ' Monta comando para ler endereços e ID's de comunicação.
        '------------------------------------------------------------------
        prefixo1 = vbNullString
        ' Request layout: address, function byte 3, start offset as high byte 0 and low byte
        ' lintReadPointer, then count high byte 0 and low byte 7. Only one byte of the offset is
        ' sent, so it must fit in 0 to 255.
        prefixo1 = Chr(pintAddress) & Chr(&H3) & Chr(0) & Chr(lintReadPointer) & Chr(0) & Chr(&H7)

        '-----------------------------------------------------------------------------
        ' Tenta ler parâmetros de comunicação do controlador
        ' Número máximo de tentativas: 1
        '-----------------------------------------------------------------------------
        '* 711 ZC - Tamanho +128 -class 3 funcion 7 -payload
        lintEndLenAux = &H11 ' Tamnho de 17


        ' The loop runs exactly once; success leaves it by Exit For, and every other outcome
        ' leaves the function from inside it.
        For lintFlagTentativas = 1 To 1

            lstrResposta = vbNullString
            ' The expected reply length of 17 is 3 header bytes (address, function, byte count),
            ' plus 14 bytes for seven 2-byte words, plus a 2-byte CRC.
            If Not MCO_FunboolEnvRecDado(CByte(lintFlagTentativas), prefixo1, lstrResposta, CShort(lintEndLenAux), False, 100) Then

                ' Message 102 is used as both the text and the caption.
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                lblInformacao1.Text = GetStrings(203 + gintLanguage)
                System.Windows.Forms.Application.UseWaitCursor = False
                Fun_BlnReadCommPrmWUC711 = False
                Exit Function

            Else

                If gbytTipoConexao < 2 Then

                    ' Only the lower connection types pump pending window messages at this point.
                    System.Windows.Forms.Application.DoEvents()

                End If

                MCO_Sub_GeraCRC_TCP_Com(lstrResposta)

                ' At least three bytes must arrive before CRC, address and function byte are
                ' examined; shorter replies get the read-error message in the Else at the bottom
                ' of this If.
                If Len(lstrResposta) > 2 Then
                    If MCO_funbool_ComparaCRC(lstrResposta) Then
                        ' The first byte must echo the polled address; a mismatch has no Else and
                        ' falls through to the message after this If chain.
                        If Asc(Mid$(lstrResposta, 1, 1)) = pintAddress Then
                            ' &H83 is the request's function 3 with its high bit set, which the
                            ' Else branch treats as an error reply carrying a code in the third
                            ' byte.
                            If Asc(Mid$(lstrResposta, 2, 1)) <> &H83 Then


                                '----------------------------
                                ' Recebe variáveis da copia
                                '----------------------------

                                lintIndexBaudRateAux = Asc(Mid$(lstrResposta, 3, 1))
                                ' This drops the address, function and byte count, and the next
                                ' line drops the 2-byte CRC, so a 17-byte reply leaves 14 data
                                ' bytes at positions 1 to 14.
                                lstrResposta = Mid$(lstrResposta, 4)
                                lstrResposta = Mid$(lstrResposta, 1, Len(lstrResposta) - 2)
                                ' The flag stays True while controls are filled and is set back to
                                ' False on each later exit, including Erro_Interno.
                                fblnFlagDoNothing = True
                                '--------------------------
                                ' Distribui dados no form
                                '--------------------------
                                lintReadPointer = 1
                                ' Each field is a big-endian word, high byte times 256 plus low
                                ' byte; for example, bytes 0 and 5 give 5. Word 1 is the ID, and
                                ' CShort makes an ID above 32767 overflow into Erro_Interno.
                                lintBaudRateAux = CShort(Asc(Mid$(lstrResposta, lintReadPointer, 1)) * &H100 + Asc(Mid$(lstrResposta, lintReadPointer + 1, 1)))
                                txtAtualIDP1.Text = lintBaudRateAux
                                ' The ID combos start at 1, so ID n selects index n-1; ID 0 gives
                                ' -1, which clears the selection.
                                cmbNovoIDP1.SelectedIndex = lintBaudRateAux - 1
                                cmbNovoIDP2.SelectedIndex = lintBaudRateAux - 1

                                lintReadPointer = lintReadPointer + 2
                                ' Word 2 (bytes 3-4) is port 1's baud rate index.
                                lintIndexBaudRateAux = CInt(Asc(Mid$(lstrResposta, lintReadPointer, 1)) * &H100 + Asc(Mid$(lstrResposta, lintReadPointer + 1, 1)))
                                lsql = "SELECT * FROM BaudRate WHERE Index = " & lintIndexBaudRateAux & " ; "
                                ' The lookup only fills the text when a row exists; the combo
                                ' index below is set either way.
                                ADOVARS = gdbConst.OpenRecordset(lsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not ADOVARS.EOF Then
                                    txtAtualBaudRateP1.Text = ADOVARS.Fields("Taxa").Value

                                End If
                                ADOVARS.Close()
                                cmbNovoBaudRateP1.SelectedIndex = lintIndexBaudRateAux


                                lintReadPointer = lintReadPointer + 2
                                ' Word 3 (bytes 5-6) is port 1's parity index, resolved in the
                                ' same way through the Paridade table.
                                lintIndexParidadeAux = CInt(Asc(Mid$(lstrResposta, lintReadPointer, 1)) * &H100 + Asc(Mid$(lstrResposta, lintReadPointer + 1, 1)))
                                lsql = "SELECT * FROM Paridade WHERE Index = " & lintIndexParidadeAux & " ; "
                                ADOVARS = gdbConst.OpenRecordset(lsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not ADOVARS.EOF Then
                                    txtAtualParidadeP1.Text = ADOVARS.Fields("Paridade").Value

                                End If
                                ADOVARS.Close()
                                cmbNovoParidadeP1.SelectedIndex = lintIndexParidadeAux

                                'Faz leitura linhas seguintes se versão >=1.01
                                '  Aux6>=1
                                Dim firmwareMaior As Integer = 0
                                Dim firmwareMenor As Integer = 0
                                Dim firmwareBuild As Integer = 0
                                ' A True result here goes to the error exit; the minor number
                                ' returned decides how both delay words are converted.
                                If FunGetFirmwareVersion(firmwareMaior, firmwareMenor, firmwareBuild) Then
                                    GoTo Erro_Interno
                                End If
                                '  aux9 handle respess
                                lintReadPointer = lintReadPointer + 2
                                ' Word 4 (bytes 7-8) is port 1's raw response delay.
                                Dim linDelayRep As Integer = CInt(Asc(Mid$(lstrResposta, lintReadPointer, 1)) * &H100 + Asc(Mid$(lstrResposta, lintReadPointer + 1, 1)))

                                ' With minor version 1 or above, the delay is the raw value plus
                                ' an offset of 2, 3, 4 or 5 for indexes 3, 2, 1 and 0; for
                                ' example, index 2 with raw 10 gives 13. Indexes above 3 use the
                                ' index-3 case. Minimum is set first and equals what raw 0
                                ' produces, so Value never falls below it.
                                If firmwareMenor >= 1 Then
                                    If lintIndexBaudRateAux >= 3 Then ' 9600
                                        nUDDelayRespostaP1.Minimum = 2
                                        nUDDelayRespostaP1.Value = linDelayRep + 2
                                    ElseIf lintIndexBaudRateAux = 2 Then '4800
                                        nUDDelayRespostaP1.Minimum = 3
                                        nUDDelayRespostaP1.Value = linDelayRep + 3
                                    ElseIf lintIndexBaudRateAux = 1 Then '2400
                                        nUDDelayRespostaP1.Minimum = 4
                                        nUDDelayRespostaP1.Value = linDelayRep + 4
                                    ElseIf lintIndexBaudRateAux = 0 Then '1200
                                        nUDDelayRespostaP1.Minimum = 5
                                        nUDDelayRespostaP1.Value = linDelayRep + 5
                                    Else
                                        GoTo Erro_Interno

                                    End If
                                    txtDR1Atual.Text = nUDDelayRespostaP1.Value
                                Else
                                    ' Older firmware scales by 3 instead: (offset + raw) * 3 with
                                    ' offsets 1, 2, 3 and 5, so index 2 with raw 10 gives (2 + 10)
                                    ' * 3 = 36. Each Minimum again equals the raw-0 result: 3, 6,
                                    ' 9 or 15.
                                    If lintIndexBaudRateAux >= 3 Then ' 9600
                                        nUDDelayRespostaP1.Minimum = 3
                                        nUDDelayRespostaP1.Value = (1 + linDelayRep) * 3
                                    ElseIf lintIndexBaudRateAux = 2 Then '4800
                                        nUDDelayRespostaP1.Minimum = 6
                                        nUDDelayRespostaP1.Value = (2 + linDelayRep) * 3
                                    ElseIf lintIndexBaudRateAux = 1 Then '2400
                                        nUDDelayRespostaP1.Minimum = 9
                                        nUDDelayRespostaP1.Value = (3 + linDelayRep) * 3
                                    ElseIf lintIndexBaudRateAux = 0 Then '1200
                                        nUDDelayRespostaP1.Minimum = 15
                                        nUDDelayRespostaP1.Value = (5 + linDelayRep) * 3
                                    Else
                                        GoTo Erro_Interno
                                    End If
                                    txtDR1Atual.Text = nUDDelayRespostaP1.Value
                                End If

                                ' The pointer moves to word 5 (bytes 9-10), port 2's baud index;
                                ' port 2 shows the same ID as port 1.
                                lintReadPointer = lintReadPointer + 2

                                txtAtualIDP2.Text = lintBaudRateAux

                                lintIndexBaudRateAux = CInt(Asc(Mid$(lstrResposta, lintReadPointer, 1)) * &H100 + Asc(Mid$(lstrResposta, lintReadPointer + 1, 1)))
                                lsql = "SELECT * FROM BaudRate WHERE Index = " & lintIndexBaudRateAux & " ; "
                                ADOVARS = gdbConst.OpenRecordset(lsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not ADOVARS.EOF Then
                                    txtAtualBaudRateP2.Text = ADOVARS.Fields("Taxa").Value

                                End If
                                ADOVARS.Close()
                                ' From here, lintIndexBaudRateAux holds port 2's baud index, and
                                ' port 2's delay conversion is keyed on it.
                                cmbNovoBaudRateP2.SelectedIndex = lintIndexBaudRateAux

                                lintReadPointer = lintReadPointer + 2
                                ' Word 6 (bytes 11-12) is port 2's parity index.
                                lintIndexParidadeAux = CInt(Asc(Mid$(lstrResposta, lintReadPointer, 1)) * &H100 + Asc(Mid$(lstrResposta, lintReadPointer + 1, 1)))
                                lsql = "SELECT * FROM Paridade WHERE Index = " & lintIndexParidadeAux & " ; "
                                ADOVARS = gdbConst.OpenRecordset(lsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not ADOVARS.EOF Then
                                    txtAtualParidadeP2.Text = ADOVARS.Fields("Paridade").Value

                                End If
                                ADOVARS.Close()
                                cmbNovoParidadeP2.SelectedIndex = lintIndexParidadeAux

                                'Faz leitura linhas seguintes se versão >=1.01
                                '  Aux6>=1
                                lintReadPointer = lintReadPointer + 2
                                ' Word 7 (bytes 13-14), the last data word, is port 2's raw delay;
                                ' it is read before the firmware branch because both branches use
                                ' it.
                                Dim lndelayRep2 As Integer = CInt(Asc(Mid$(lstrResposta, lintReadPointer, 1)) * &H100 + Asc(Mid$(lstrResposta, lintReadPointer + 1, 1)))
                                ' Port 2 follows the same rules as port 1, but with its own baud
                                ' index, so the two ports can end up with different minimums.
                                If firmwareMenor >= 1 Then
                                    '  aux9 handle respess

                                    If lintIndexBaudRateAux >= 3 Then ' 9600
                                        nUDDelayRespostaP2.Minimum = 2
                                        nUDDelayRespostaP2.Value = lndelayRep2 + 2
                                    ElseIf lintIndexBaudRateAux = 2 Then '4800
                                        nUDDelayRespostaP2.Minimum = 3
                                        nUDDelayRespostaP2.Value = lndelayRep2 + 3
                                    ElseIf lintIndexBaudRateAux = 1 Then '2400
                                        nUDDelayRespostaP2.Minimum = 4
                                        nUDDelayRespostaP2.Value = lndelayRep2 + 4
                                    ElseIf lintIndexBaudRateAux = 0 Then '1200
                                        nUDDelayRespostaP2.Minimum = 5
                                        nUDDelayRespostaP2.Value = lndelayRep2 + 5
                                    Else
                                        GoTo Erro_Interno
                                    End If
                                    txtDR2Atual.Text = nUDDelayRespostaP2.Value
                                Else
                                    If lintIndexBaudRateAux >= 3 Then ' 9600
                                        nUDDelayRespostaP2.Minimum = 3
                                        nUDDelayRespostaP2.Value = (1 + lndelayRep2) * 3
                                    ElseIf lintIndexBaudRateAux = 2 Then '4800
                                        nUDDelayRespostaP2.Minimum = 6
                                        nUDDelayRespostaP2.Value = (2 + lndelayRep2) * 3
                                    ElseIf lintIndexBaudRateAux = 1 Then '2400
                                        nUDDelayRespostaP2.Minimum = 9
                                        nUDDelayRespostaP2.Value = (3 + lndelayRep2) * 3
                                    ElseIf lintIndexBaudRateAux = 0 Then '1200
                                        nUDDelayRespostaP2.Minimum = 15
                                        nUDDelayRespostaP2.Value = (5 + lndelayRep2) * 3
                                    Else
                                        GoTo Erro_Interno
                                    End If
                                    txtDR2Atual.Text = nUDDelayRespostaP2.Value
                                    lintReadPointer = lintReadPointer + 2 'ajustado com novo firmw esta linha esta no lugar do if acima, para versao obsoleta voltar ele para dentro do if
                                End If

                                ' Leaving the loop here skips the address-mismatch message and
                                ' reaches the success path.
                                Exit For


                            Else 'tratament de condição de erro <---- aqui está restuda a condição de erro
                                ' In an error reply, the third byte is appended to message 104 as
                                ' the code the controller sent back.
                                If Asc(Mid$(lstrResposta, 2, 1)) = &H83 Then
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(lstrResposta, 3, 1)), MsgBoxStyle.Information, Nothing)
                                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                                    System.Windows.Forms.Application.UseWaitCursor = False
                                    fblnFlagDoNothing = False
                                    Fun_BlnReadCommPrmWUC711 = False
                                    Exit Function

                                End If
                            End If

                        Else
                            ' CRC mismatch: message 106 is shown and the function returns False.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)
                            lblInformacao1.Text = GetStrings(203 + gintLanguage)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            fblnFlagDoNothing = False
                            Fun_BlnReadCommPrmWUC711 = False
                            Exit Function
                        End If

                    Else

                        '-----------------------------------
                        ' Envia mensagens de erro e sai sem
                        ' carregar as variáveis da copia
                        ' devido ocorrer erro na leitura
                        '-----------------------------------

                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)
                        lblInformacao1.Text = GetStrings(203 + gintLanguage)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        ' Returning here leaves the function result at its default False.
                        Exit Function
                    End If

                End If

            End If

            ' Reached only when the first reply byte did not match pintAddress; the counter is 1
            ' at this point, so message 99 is always shown.
            If lintFlagTentativas > 0 Then
                MsgBox(GetStrings(99 + gintLanguage))
                lblInformacao1.Text = GetStrings(203 + gintLanguage)
                System.Windows.Forms.Application.UseWaitCursor = False
                fblnFlagDoNothing = False
                Fun_BlnReadCommPrmWUC711 = False
                Exit Function
            End If

        Next lintFlagTentativas

        ' Message 204 reports success after both ports have been loaded.
        lblInformacao1.Text = GetStrings(204 + gintLanguage)
        System.Windows.Forms.Application.UseWaitCursor = False
        Fun_BlnReadCommPrmWUC711 = True

        fblnFlagDoNothing = False
        Exit Function

' Both On Error and the explicit GoTo jumps land here; the result is never assigned on this path,
' so the function returns False.
Erro_Interno:
        fblnFlagDoNothing = False
        MsgBox("Erro interno.", MsgBoxStyle.Critical, Nothing)
        System.Windows.Forms.Application.UseWaitCursor = False
    End Function
End Class
