' Sends a new ID, baud code, parity and response delay to a single-port device as one function-16
' write, then treats the reply. The guards run in order: busy check, port check and setup,
' selection check, and delay validation through FunGetFatorDelayWMB101. On an accepted reply the
' form shows the new values as current, and gstrBaudRate, gstrParidade and gbytID switch so later
' exchanges use them. Bad replies show a message and return False. Runtime errors and a rejected
' delay end in ExcpErrosCP.
Option Compare Text

Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

#Region " 6 - SET COMMPRM WMT-305 "


    Public Function Fun_Bln_ChangeCommPrm_WMT305(ByVal pintAddress As Integer, ByVal pintID As Integer) As Boolean

        Dim strResp As String = String.Empty
        Dim strMsg As String = String.Empty
        Dim intNovoID As Integer
        Dim intNovoBaudRate As Integer
        Dim intNovoParidade As Integer
        Dim strInfo As String = String.Empty
        Dim intRetries As Integer
        Dim blnOkCRC As Boolean
        Dim strPrgErro As String = String.Empty
        Dim bytDR As Short = 0
        Dim intFatorDR As Integer

        Fun_Bln_ChangeCommPrm_WMT305 = False
        ' Refuses to start while another exchange holds gblnIsCommPolling, so two commands never
        ' share the port.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), vbInformation)
            Exit Function
        End If
        On Error GoTo ExcpErrosCP
        strPrgErro = "ChangeCommPrm"
        'Selecionar o baudrate, ID original e nova baudrate
        'Inicializa variaveis
        strMsg = vbNullString
        'Selecionar o baudrate, default, de fabrica
        If gstrParidade = "EVEN" Then gstrConfigPorta = "E,8,1" _
            Else If gstrParidade = "ODD" Then gstrConfigPorta = "O,8,1" Else gstrConfigPorta = "N,8,1"
        lblInformacao1.Text = vbNullString : blnOkCRC = False : strInfo = vbNullString
        ' blnOkCRC serves here as the port-check error flag: True means the check failed and
        ' strInfo holds the text shown.
        MCO_SubChecaPortaCom(blnOkCRC, strInfo)
        'Condição de erro encontrado ao abrir porta com
        If blnOkCRC Then
            MsgBox(strInfo, vbCritical, gcstPrgExcp)
            Application.UseWaitCursor = False
            Exit Function
        End If
        'Ajustar porta de comunicacao no baudrate e 
        'provocar delay: Keep Alive
        If gbytTipoConexao < 2 Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CType(Val(gstrNumPortaCom), Short))
            If gblnErrorPortNumber = True Then Exit Function
        ElseIf gbytTipoConexao = 2 Then
            sub_ConnectEneth()
        End If

        Application.UseWaitCursor = True
        gbytID = txtAtualIDP1.Text
        ' SelectedIndex is -1 with nothing chosen, so the ID becomes 0 and fails the check below.
        intNovoID = cmbNovoIDP1.SelectedIndex + 1
        intNovoBaudRate = cmbNovoBaudRateP1.SelectedIndex
        intNovoParidade = cmbNovoParidadeP1.SelectedIndex
        'Teste de consistencia dos parametros selecionados
        '1.Se conseguiremos mudar o ID
        If intNovoBaudRate = -1 Or intNovoID = 0 Then
            MsgBox(GetStrings(198 + gintLanguage), vbInformation)
            Exit Function
        End If
        'Gerar array com informações

        bytDR = Convert.ToInt16(nUDDelayRespostaP1.Value)


        ' The baud combo index is passed as the device baud code. For example, code 0 with a 10 ms
        ' delay returns 10, while code 2 with 1 ms returns -1 and jumps to the error handler.
        intFatorDR = FunGetFatorDelayWMB101(intNovoBaudRate, bytDR)
        If intFatorDR = -1 Then
            GoTo ExcpErrosCP
        End If
        strMsg = vbNullString

        ' intCh and intFim are both 1, so the For loop runs once and only Case 1 builds a frame.
        ' It sets intFuncao to 16, which the reply check compares against.
        Dim intx1 As Integer = 0
        Dim intFuncao As Integer = 6
        Dim intCh As Integer = 1
        Dim intFim As Integer = 1

        For intx1 = intCh To intFim
            Select Case intx1
                Case 1
                    intFuncao = 16

                    ' The frame is the address, function 16, then ID, baud code, parity and delay
                    ' as four big-endian 16-bit words. For example, ID 300 gives Chr(1) & Chr(44).
                    ' No start register or word count is sent, unlike the two-port frame.
                    strMsg = Chr(pintAddress) & Chr(intFuncao) & String.Empty & Chr(intNovoID \ 256) _
                        & Chr(intNovoID Mod 256) _
                       & Chr(intNovoBaudRate \ 256) & Chr(intNovoBaudRate Mod 256) _
                       & Chr(intNovoParidade \ 256) & Chr(intNovoParidade Mod 256) _
                       & Chr(intFatorDR \ 256) & Chr(intFatorDR Mod 256)
            End Select
            ' intRetries reaches 2 after one pass, so the Do loop sends the frame once.
            intRetries = 1
            Do
                'Processa mensagem
                strResp = vbNullString

                If MCO_FunboolEnvRecDado(CByte(intRetries), strMsg, strResp, 10, False, 500) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    Exit Function
                End If
                'Para USB, para evitar que seja apresentada mensagem de erro da impressora
                If gbytTipoConexao < 2 Then Application.DoEvents()
                ' The response passes through MCO_Sub_GeraCRC_TCP_Com before its CRC is compared,
                ' as in the two-port path.
                MCO_Sub_GeraCRC_TCP_Com(strResp)

                ' A reply longer than two characters with a good CRC is accepted unless its
                ' function byte is 16 + 128 = 144, the exception reply.
                If Len(strResp) > 2 Then
                    If MCO_funbool_ComparaCRC(strResp) = True Then

                        'Check OK Response
                        If Asc(Mid(strResp, 2, 1)) <> intFuncao + 128 Then
                            'Display info status
                            If intx1 = 1 Then
                                lblInformacao1.Text = GetStrings(199 + gintLanguage)
                                'Colocar na caixa de texto, do ID Actual, o novo, definido pelo utilizador
                                txtAtualIDP1.Text = intNovoID
                                txtAtualParidadeP1.Text = MDB_FunStrParidade(CType(intNovoParidade, Short))
                                'Colocar na caixa de texto, da baudrate actual, o novo, definido pelo utilizador
                                intNovoBaudRate = intNovoBaudRate + 3
                                txtAtualBaudRateP1.Text = MDB_FunStrBaudRate(CType(intNovoBaudRate, Short))
                                ' From here the globals carry the new parity and baud, so the next
                                ' port setup uses them.
                                gstrParidade = txtAtualParidadeP1.Text
                                gstrBaudRate = txtAtualBaudRateP1.Text
                                'Colocar o delay resposta
                                txtDR1Atual.Text = bytDR
                            End If
                            gbytID = txtAtualIDP1.Text
                        Else
                            'EXCEPTION
                            If Asc(Mid(strResp, 2, 1)) = intFuncao + 128 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strResp, 3, 1)) & ". " &
                                    GetStrings(200 + gintLanguage), vbInformation)
                                lblInformacao1.Text = GetStrings(200 + gintLanguage)

                                Application.UseWaitCursor = False
                                Exit Function
                            End If
                        End If
                    Else
                        'Display info status
                        MsgBox(GetStrings(201 + gintLanguage), vbInformation)
                        lblInformacao1.Text = GetStrings(200 + gintLanguage)

                        Application.UseWaitCursor = False
                        Exit Function
                    End If
                End If
                ' A reply of two characters or fewer is reported as a communication failure.
                If Len(strResp) <= 2 Then
                    MsgBox(GetStrings(202 + gintLanguage), MsgBoxStyle.OkOnly)
                    'Display info status
                    lblInformacao1.Text = GetStrings(202 + gintLanguage)

                    Application.UseWaitCursor = False
                    Exit Function
                End If

                intRetries = intRetries + 1
            Loop While intRetries <= 1
        Next intx1
        ' Reached only after an accepted reply, so the status shows success.
        lblInformacao1.Text = GetStrings(199 + gintLanguage)

        Fun_Bln_ChangeCommPrm_WMT305 = True
        Application.UseWaitCursor = False
        Exit Function

' Runtime errors caught by On Error land here, as does a delay rejected by FunGetFatorDelayWMB101.
' The function still returns False and the wait cursor is cleared.
ExcpErrosCP:
        MsgBox(GetStrings(202 + gintLanguage), MsgBoxStyle.OkOnly)
        'Display info status
        lblInformacao1.Text = GetStrings(199 + gintLanguage)

        Application.UseWaitCursor = False

    End Function

#End Region

End Class
