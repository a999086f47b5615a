Public Class frmWBT306_Dwl_Up

    Public Sub New()

        InitializeComponent()

        'define o formulário principal como pai
        MdiParent = My.Forms.frmMain
        ' MdiParent is set before frmMain is shown, and the language is applied last so it
        ' overrides the designer texts.
        My.Forms.frmMain.Show()

        'ajusta o idioma
        Call sub_UpdateLanguage_frmWBT306_Dwl_Up()

    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        'sub que irá dar o comando para salvar o arquivo de configuração no banco de dados e executar o download
        Dim lngcount As Long

        lngcount = 0

        ' Only bit 0 of gintOnLineStatus is tested. When it is clear, nothing is queued and the
        ' user gets no message.
        If (gintOnLineStatus And 1) <> 0 Then

            'salva a configuração caso a tela de configuração esteja aberta
            If MGE_CheckIsFormOpened("frmWBT306_Config") Then
                Dim blnEmEdicao As Boolean = My.Forms.frmWBT306_Config.dgViewLinXS.IsCurrentCellInEditMode
                If blnEmEdicao Then My.Forms.frmWBT306_Config.dgViewLinXS.EndEdit()
                blnEmEdicao = My.Forms.frmWBT306_Config.dgViewLinRS.IsCurrentCellInEditMode
                If blnEmEdicao Then My.Forms.frmWBT306_Config.dgViewLinRS.EndEdit()

                Dim blnSalvou As Boolean = My.Forms.frmWBT306_Config.FunBlnSalvarConfigDB_WBT306()
                ' A failed save shows a message and the download command is not queued.
                If Not blnSalvou Then
                    MsgBox(GetStrings(571 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                    Exit Sub
                End If
            End If

            'inicializa variável
            lngcount = UBound(gAsyncCmmdSend) + 1
            ' This appends one entry at UBound + 1. Preserve keeps the commands already waiting in
            ' the queue.
            ReDim Preserve gAsyncCmmdSend(lngcount)

            'indica o endereço do equipamento.
            gAsyncCmmdSend(lngcount).Buffer = Chr(gbytID) & Chr(3) & vbNullChar & vbNullChar & vbNullChar & Chr(1)
            gAsyncCmmdSend(lngcount).TimeOut = 1000
            gAsyncCmmdSend(lngcount).CommandIndex = 501

        End If 'If (gintOnLineStatus And 1) <> 0 Then


    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        'sub que irá dar o comando para executar o upload do equipamento

        Dim lngcount As Long
        Dim strstring As String

        lngcount = 0
        strstring = ""

        If (gintOnLineStatus And 1) <> 0 Then

            '================ Aqui está verificação de qual forno está em uso ====================='
            Dim bytID As Integer
            Dim strNomeEqui As String
            bytID = 0
            strNomeEqui = ""
            Call Sub_GetIDandNomeEqui(bytID, strNomeEqui)
            '======================================================================='

            'inicializa variável
            lngcount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngcount)

            'indica o endereço do equipamento.
            strstring = Chr(gbytID) & Chr(3) & vbNullChar & vbNullChar & vbNullChar & Chr(1)

            gAsyncCmmdSend(lngcount).Buffer = strstring
            gAsyncCmmdSend(lngcount).TimeOut = 1000
            gAsyncCmmdSend(lngcount).CommandIndex = 502

            'muda o comando para leitura staus + pv do processo.
            gblnStopCyclicRead = False
            gblnIsCyclic = False

        End If 'If (gintOnLineStatus And 1) <> 0 Then

    End Sub

    ''' <summary>
    ''' The status fields are filled from the current gtypCmdLook before the read of the current
    ''' parameters is queued. The answer to that read arrives later.
    ''' </summary>
    Private Sub frmWBT306_Dwl_Up_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'atualiza status comunicação
        Call Sub_UpdateStatusComm()

        'prepara o envio de leitura dos parâmetros atuais do forno
        Call SubCmdAssynLerPrmComm()

    End Sub

    ''' <summary>
    ''' intStatus bits drive the display. Bit 0 is the connected port (0 means 1, 1 means 2). Bit 1
    ''' is the port state (clear is Normal). Bit 2 is the last-written port. For example, intStatus
    ''' = 5 shows port 2, Normal and last write 2.
    ''' </summary>
    Public Sub Sub_UpdateStatusComm()

        'SUB QUE ATUALIZA AS COMUNICAÇÕES

        'atualiza a porta conectada
        Me.txtPortaConec.Text = CStr((gtypCmdLook.intStatus And 1) + 1)

        'atualiza status porta
        If (gtypCmdLook.intStatus And 2) = 0 Then
            Me.txtStatusPorta.Text = "Normal"
        Else
            Me.txtStatusPorta.Text = "Default"
        End If 'If ((gtypCmdLook.intStatus And 2) = 0) Then

        'atualiza última porta de escrita
        Me.txtUltimaEscrita.Text = CStr(((gtypCmdLook.intStatus And 4) \ 4) + 1)

    End Sub

    Public Sub SubCmdAssynLerPrmComm()
        ' Coloca na pilha um comando que lê os parâmetros de COMM.
        Dim lngcount As Long
        Dim strstring As String

        lngcount = 0
        strstring = ""

        If (gintOnLineStatus And 1) <> 0 Then

            'inicializa variável
            lngcount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngcount)

            ' Limpa o conteúdo da string e envia o comando
            strstring = String.Empty
            gAsyncCmmdSend(lngcount).Buffer = strstring
            gAsyncCmmdSend(lngcount).TimeOut = 1000
            ' This read command is queued with an empty buffer. Only CommandIndex 503 identifies
            ' it.
            gAsyncCmmdSend(lngcount).CommandIndex = 503

        End If ' If (gintOnLineStatus And 1) <> 0 Then

    End Sub

    ''' <summary>
    ''' Every text is looked up at a base index plus gintLanguage. Any exception is swallowed, so
    ''' texts set before the failure stay and the rest keep their designer values.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_Dwl_Up()
        'sub que irá ajustar o nome dos botões de comando e labels conforme a mudança de idioma

        Try

            Me.Text = GetStrings(5 + gintLanguage)

            'botões
            cmdDownload.Text = GetStrings(85 + gintLanguage)
            cmdUpload.Text = GetStrings(86 + gintLanguage)

            'Groupbox Comunicação
            Me.gbComm.Text = GetStrings(402 + gintLanguage)

            'labels
            Me.lblPortaConec.Text = GetStrings(403 + gintLanguage)
            Me.lblStatusPorta.Text = GetStrings(404 + gintLanguage)
            Me.lblPortaUltEscrita.Text = GetStrings(405 + gintLanguage)

            'Group box
            Me.gbPrmAtuaisP1.Text = GetStrings(406 + gintLanguage) + " 1"
            Me.lblParP1.Text = GetStrings(322 + gintLanguage) + " :"
            Me.lblDR1.Text = GetStrings(407 + gintLanguage)

            Me.gbPrmAtuaisP2.Text = GetStrings(406 + gintLanguage) + " 2"
            Me.lblParP2.Text = GetStrings(322 + gintLanguage) + " :"
            Me.lblDR2.Text = GetStrings(407 + gintLanguage)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This returns True only after both ports have been shown. Any runtime error jumps to
    ''' PrintError through On Error, which returns False.
    ''' </summary>
    Public Function Fun_BlnReadCommPrmWBT306(ByVal pstrEquip As String) As Boolean

        'função que irá fazer a leitura dos parâmetros de comunicação

        Dim blnBlnErro As Boolean
        Dim intCont As Integer
        Dim intPaginas As Integer
        Dim intIndiceBaudRate As Integer
        Dim intIndiceParidades As Integer
        Dim strTotal As String
        Dim strBuffer As String
        Dim strMsgBox As String
        Dim strSQL As String

        Fun_BlnReadCommPrmWBT306 = False
        blnBlnErro = False
        intCont = 0
        intPaginas = 0
        intIndiceBaudRate = 0
        intIndiceParidades = 0

        strTotal = String.Empty
        strBuffer = String.Empty
        strMsgBox = String.Empty
        strSQL = String.Empty

        On Error GoTo PrintError

        'seta a configuração default da porta serial
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            ' The comparison ignores case. Any parity other than EVEN or ODD gives none, always
            ' with 8 data bits and 1 stop bit.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If 'If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then

        'verifica se a porta de comunicação está disponível
        blnBlnErro = False
        strMsgBox = Nothing
        Call MCO_SubChecaPortaCom(blnBlnErro, strMsgBox)

        ' These early exits happen before the wait cursor is set, so there is nothing to reset.
        If blnBlnErro Then
            MsgBox(strMsgBox, MsgBoxStyle.Critical, gcstPrgExcp)
            Exit Function
        End If

        'Foi feita no momento da conexão
        If gbytTipoConexao < 2 Then
            'Ajusta porta caso esteja utilizando Com

            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

            ' Testa se o aplicativo ligou
            If gblnErrorPortNumber Then
                Exit Function
            End If 'If gblnErrorPortNumber then
        ElseIf gbytTipoConexao = 2 Then

            ' Connection types below 2 adjust the COM port and type 2 opens the network link. Any
            ' other value does neither.
            Call sub_ConnectEneth()
        End If

        'starta o ampulheta
        Application.UseWaitCursor = True

        '='''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'começa a fazer o upload dos parâmetros de comunicação.

        Dim rs As DAO.Recordset
        Dim rsParidade As DAO.Recordset

        'pega o offset para fazer a primeira cópia da configuração.
        Dim intoffset As Integer
        ' -1 means BRC1 has no offset for pstrEquip. It is sent to PrintError rather than building
        ' a request.
        intoffset = MDB_FunGetOffsetFromMnemonico("BRC1", pstrEquip)

        If intoffset = -1 Then
            'irá disparar um erro de ofsset na programação.
            GoTo PrintError
        End If 'If intoffset = -1 Then

        'atualiza a string de envio
        strBuffer = Nothing
        ' The request carries the device address and function 3. The start address is sent as a
        ' zero high byte followed by intoffset, then a count of 6.
        strBuffer = Chr(gbytID) & Chr(3) & vbNullChar & Chr(intoffset) & vbNullChar & Chr(6)

        intPaginas = 17
        intCont = 1

        ' The loop body runs only once. A valid reply leaves with Exit Do. Every other path exits
        ' the function: no reply, a reply of two characters or fewer, a CRC mismatch, a wrong
        ' address or an error reply.
        Do While intCont <= 1

            'limpa a string
            strTotal = Nothing

            'com a string pronta, vamos iniciar o processo de envio
            If Not MCO_FunboolEnvRecDado(CByte(intCont), strBuffer, strTotal, CShort(intPaginas), False, 100) Then
                MsgBox(GetStrings(102 + gintLanguage), _
                       MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                'para o ampulheta
                Application.UseWaitCursor = False
                Exit Function
            End If 'If Not MCO_FunboolEnvRecDado(...) Then

            'começa o processo de validação do CRC
            Call MCO_Sub_GeraCRC_TCP_Com(strTotal)

            ' Replies of two characters or fewer skip all validation and fall through to the
            ' no-response message.
            If Len(strTotal) > 2 Then

                'verifica se foi validado
                If (MCO_funbool_ComparaCRC(strTotal) = True) Then

                    'antes de realizar as remontagens de dados, validar se no primeiro caracter temos a
                    'repetição do endereço do equipamento.  Como garantia também vamos endereçar um filtro
                    'contra erro do VB

                    If CBool(Asc(Mid(strTotal, 1, 1)) = gbytID) Then

                        'para validar se o equipamento retornou um erro de programação, vamos analisar a porta
                        'dois do dado endereçado.

                        If CBool(Asc(Mid(strTotal, 2, 1)) = 131) Then
                            'equipamento reportou erros, vamos verificar qual o erro reportado.
                            strMsgBox = GetStrings(104 + gintLanguage) + " " + CStr(Asc(Mid(strTotal, 3, 1)))
                            ' 131 is the request's function code 3 plus 128. The third character
                            ' of the reply carries the error number appended to the message.
                            MsgBox(strMsgBox, MsgBoxStyle.Information, Nothing)
                            'para o ampulheta
                            Application.UseWaitCursor = False
                            Exit Function
                        End If 'If CBool(Asc(Mid(strTotal, 2, 1)) = 131) Then

                        'resposta válida, segue para a leitura dos parâmetros
                        Exit Do

                    Else
                        'caso o endereço esteja errado, não podemos carregar os dados deste equipamento.
                        MsgBox(GetStrings(106 + gintLanguage), _
                               MsgBoxStyle.Information, Nothing)
                        'para o ampulheta
                        Application.UseWaitCursor = False
                        Exit Function
                    End If '(If CBool(Asc(Mid(strTotal, 1, 1)) = gbytID) Then)

                Else
                    'caso dê um erro na leitura do CRC, vamos avisar
                    MsgBox(GetStrings(106 + gintLanguage), _
                           MsgBoxStyle.Information, Nothing)
                    'para o ampulheta
                    Application.UseWaitCursor = False
                End If

            End If 'If Len(strTotal) > 2 Then

            'caso dê um time out na comunicação, vamos avisar que o equipamento não responde
            If CBool(intCont > 0) Then
                ' This is reached whenever the single pass did not Exit Do. That covers a reply of
                ' two characters or fewer and also a CRC failure, so a CRC failure shows two
                ' messages before returning False.
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly, Nothing)
                'para o ampulheta
                Application.UseWaitCursor = False
                Exit Function
            End If 'If CBool(intCont > 0) Then

            intCont = intCont + 1
        Loop

        'remove o cabeçalho e o CRC da resposta
        strTotal = Mid(strTotal, 4)
        ' The first three characters were dropped just above. This removes the two CRC characters
        ' at the end and should leave 12 characters: six 2-byte values, the count requested in
        ' strBuffer.
        strTotal = Mid(strTotal, 1, Len(strTotal) - 2)

        '"Parâmetros atuais do equipamento."
        'Coloca os parâmetros na tela de entrada de dados
        '=========================================================================================================================

        'porta 1  

        'id da comunicação
        Me.txtAtualIDP1.Text = CStr(gbytID)

        'posição do dado na resposta
        Dim shrPos As Short
        ' shrPos walks six big-endian 2-byte values in this order: baud index, parity index and
        ' delay for port 1, then the same three for port 2. For example, characters 1 and 44 give
        ' 1 * 256 + 44 = 300.
        shrPos = 1

        'baudrate porta 1
        intIndiceBaudRate = Asc(Mid(strTotal, shrPos, 1)) * 256 + Asc(Mid(strTotal, shrPos + 1, 1))

        strSQL = "SELECT * FROM BaudRate WHERE Index = " & intIndiceBaudRate & " ; "

        rs = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' When no row matches the index, the text box keeps whatever it showed before.
        If Not rs.EOF Then
            Me.txtAtualBaudRateP1.Text = rs.Fields("Taxa").Value
        End If
        rs.Close()

        'vamos para o próximo indice        
        shrPos = CShort(shrPos + 2)

        'paridade porta 1
        intIndiceParidades = Asc(Mid(strTotal, shrPos, 1)) * 256 + Asc(Mid(strTotal, shrPos + 1, 1))

        strSQL = "SELECT * FROM Paridade WHERE Index = " & intIndiceParidades & " ; "

        rsParidade = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsParidade.EOF Then
            Me.txtAtualParidadeP1.Text = rsParidade.Fields("Paridade").Value
        End If
        rsParidade.Close()

        'vamos para o próximo indice        
        shrPos = CShort(shrPos + 2)

        'Em função do firmware novo, devemos validar o firmwire com maoir ou menor que o firmware 1.0, que é a data 
        'do novo firmware.
        Dim intfirmware As Integer
        Dim inttaxa As Integer
        Dim intdia As Integer

        intfirmware = 0
        inttaxa = 0
        intdia = 0

        ' A True return from FunGetFirmwareVersion means failure here, so it goes to PrintError.
        If FunGetFirmwareVersion(intfirmware, inttaxa, intdia) Then
            'retornou um erro na obtenção do firmware.
            GoTo PrintError
        End If 'If FunGetFirmwareVersion(intfirmware, inttaxa, intdia) Then

        'Abaixo de ano de 2007, pode rode o firmware normalmente. 
        'Após 2007 o firmware sofreu uma alteração de base de tempo calcualda para 300.

        Dim intvalordrpp1 As Integer

        ' The raw delay is decoded like the indexes. It is shown in ms, and the formula depends on
        ' the firmware flag and on this port's baud index.
        intvalordrpp1 = (Asc(Mid(strTotal, shrPos, 1)) * 256) + Asc(Mid(strTotal, shrPos + 1, 1))

        ' When inttaxa is 1 or more, a fixed offset is added per baud index. For a raw value of
        ' 10: index 0 gives 15, 1 gives 14, 2 gives 13, and 3 or more gives 12.
        If CBool(inttaxa >= 1) Then
            'Mesma fórmula que estava rodando em 2007

            'drpp1
            If intIndiceBaudRate >= 3 Then
                Me.txtDR1Atual.Text = CStr((intvalordrpp1 + 2))
            ElseIf intIndiceBaudRate = 2 Then
                Me.txtDR1Atual.Text = CStr((intvalordrpp1 + 3))
            ElseIf intIndiceBaudRate = 1 Then
                Me.txtDR1Atual.Text = CStr((intvalordrpp1 + 4))
            ElseIf intIndiceBaudRate = 0 Then
                Me.txtDR1Atual.Text = CStr((intvalordrpp1 + 5))
            Else
                'caso haja um problema de alguma leitura simplesmente sai da rotina e não grava o virtual.
                GoTo PrintError
            End If 'If intIndiceBaudRate >= 3 Then

        Else
            'caso seja inferior ou igual a 2007 novo firmware o tempo de ouvinte é de 3 vezes.

            'drpp1
            If intIndiceBaudRate >= 3 Then
                ' Otherwise the offset is added first and the sum tripled. For a raw value of 10:
                ' index 3 or more gives 33, 2 gives 36, 1 gives 39, and 0 gives 45.
                Me.txtDR1Atual.Text = CStr(((1 + intvalordrpp1) * 3))
            ElseIf intIndiceBaudRate = 2 Then
                Me.txtDR1Atual.Text = CStr(((2 + intvalordrpp1) * 3))
            ElseIf intIndiceBaudRate = 1 Then
                Me.txtDR1Atual.Text = CStr(((3 + intvalordrpp1) * 3))
            ElseIf intIndiceBaudRate = 0 Then
                Me.txtDR1Atual.Text = CStr(((5 + intvalordrpp1) * 3))
            Else
                'caso haja um problema de alguma leitura simplesmente sai da rotina e não grava o virtual.
                GoTo PrintError
            End If 'If intIndiceBaudRate >= 3 Then

        End If ' If inttaxa >= 1 Then

        'vamos para o próximo indice        
        shrPos = CShort(shrPos + 2)

        'porta 2

        'id da comunicação
        Me.txtAtualIDP2.Text = CStr(gbytID)

        'baudrate porta 2
        intIndiceBaudRate = Asc(Mid(strTotal, shrPos, 1)) * 256 + Asc(Mid(strTotal, shrPos + 1, 1))

        strSQL = "SELECT * FROM BaudRate WHERE Index = " & intIndiceBaudRate & " ; "

        rs = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            Me.txtAtualBaudRateP2.Text = rs.Fields("Taxa").Value
        End If
        rs.Close()

        'vamos para o próximo indice        
        shrPos = CShort(shrPos + 2)

        'paridade porta 2
        intIndiceParidades = Asc(Mid(strTotal, shrPos, 1)) * 256 + Asc(Mid(strTotal, shrPos + 1, 1))

        strSQL = "SELECT * FROM Paridade WHERE Index = " & intIndiceParidades & " ; "

        rsParidade = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsParidade.EOF Then
            Me.txtAtualParidadeP2.Text = rsParidade.Fields("Paridade").Value
        End If
        rsParidade.Close()

        'vamos para o próximo indice        
        shrPos = CShort(shrPos + 2)

        Dim intvalordrpp2 As Integer

        intvalordrpp2 = (Asc(Mid(strTotal, shrPos, 1)) * 256) + Asc(Mid(strTotal, shrPos + 1, 1))

        ' This uses port 2's baud index, read above, not port 1's.
        If CBool(inttaxa >= 1) Then
            'Mesma fórmula que estava rodando em 2007

            'drpp2
            If intIndiceBaudRate >= 3 Then
                Me.txtDR2Atual.Text = CStr((intvalordrpp2 + 2))
            ElseIf intIndiceBaudRate = 2 Then
                Me.txtDR2Atual.Text = CStr((intvalordrpp2 + 3))
            ElseIf intIndiceBaudRate = 1 Then
                Me.txtDR2Atual.Text = CStr((intvalordrpp2 + 4))
            ElseIf intIndiceBaudRate = 0 Then
                Me.txtDR2Atual.Text = CStr((intvalordrpp2 + 5))
            Else
                'caso haja um problema de alguma leitura simplesmente sai da rotina e não grava o virtual.
                GoTo PrintError
            End If 'If intIndiceBaudRate >= 3 Then

        Else
            'caso seja inferior ou igual a 2007 novo firmware o tempo de ouvinte é de 3 vezes.

            'drpp2
            If intIndiceBaudRate >= 3 Then
                Me.txtDR2Atual.Text = CStr(((1 + intvalordrpp2) * 3))
            ElseIf intIndiceBaudRate = 2 Then
                Me.txtDR2Atual.Text = CStr(((2 + intvalordrpp2) * 3))
            ElseIf intIndiceBaudRate = 1 Then
                Me.txtDR2Atual.Text = CStr(((3 + intvalordrpp2) * 3))
            ElseIf intIndiceBaudRate = 0 Then
                Me.txtDR2Atual.Text = CStr(((5 + intvalordrpp2) * 3))
            Else
                'caso haja um problema de alguma leitura simplesmente sai da rotina e não grava o virtual.
                GoTo PrintError
            End If 'If intIndiceBaudRate >= 3 Then

        End If ' If inttaxa >= 1 Then

        'vamos para o próximo indice
        shrPos = CShort(shrPos + 2)

        'para o ampulheta
        Application.UseWaitCursor = False
        Fun_BlnReadCommPrmWBT306 = True
        Exit Function

' All error exits share this message, which resets the wait cursor and returns False.
PrintError:
        MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical, Nothing)
        Application.UseWaitCursor = False
        Exit Function

    End Function

End Class
