''' <summary>
''' Queues commands for a WUC712 device and reads its communication parameters directly. The
''' download, upload and load paths each append one entry to the shared gAsyncCmmdSend array, and
''' only when bit 0 of gintOnLineStatus is set. Fun_BlnReadCommPrmWUC712 works differently. It sets
''' up the serial port or socket from the global connection settings, sends one read request and
''' validates the reply. It then fills the current-value boxes for ID, baud rate, parity and
''' response delay, looking up the two indexes in gdbConst tables.
''' </summary>
Public Class frmWUC712_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        'verificar se está onLine
        Dim lngIndex1 As Long = 0
        ' Bit 0 of gintOnLineStatus marks the link as online; when it is clear the click does
        ' nothing and no command is queued.
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        Dim intID As Int32 = 0
        Dim strNomeEqui As String = ""
        'acrescentar comando
        lngIndex1 = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngIndex1)
        ' The six bytes are the device ID, 3, three zeros and 1, the same as the upload frame;
        ' only CommandIndex 1401 versus 1402 tells the two requests apart.
        gAsyncCmmdSend(lngIndex1).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
        ' Mod_AtualizaDBCanalWUC712 runs after Buffer is set but before TimeOut and CommandIndex
        ' are filled, so the new entry is only partly filled while it runs.
        Mod_AtualizaDBCanalWUC712()
        gAsyncCmmdSend(lngIndex1).TimeOut = 1000
        gAsyncCmmdSend(lngIndex1).CommandIndex = 1401
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        'verificar se está onLine
        Dim lngIndex1 As Long = 0
        Dim strMsg As String = ""
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        'montar frame
        'acrescentar equipamento requerido
        Dim intID As Int32 = 0
        Dim strNomeEqui As String = ""
        Sub_GetIDandNomeEqui(intID, strNomeEqui)
        lngIndex1 = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngIndex1)
        strMsg = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
        gAsyncCmmdSend(lngIndex1).Buffer = strMsg
        gAsyncCmmdSend(lngIndex1).TimeOut = 1000
        gAsyncCmmdSend(lngIndex1).CommandIndex = 1402
        ' After queuing the upload, both cyclic-read flags are cleared.
        gblnStopCyclicRead = False
        gblnIsCyclic = False
    End Sub

    Private Sub frmWUC712_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sub_UpdateStatusCommETH()
        ' The connection fields are displayed first, then the parameter read (command 1403) is
        ' queued; the queuing step is skipped when offline.
        SubCmdAssynLerPrmComm()
    End Sub
    Public Sub Sub_UpdateStatusCommETH()
        ' Only connection type 2 shows the stored network globals; any other value shows
        ' placeholder addresses and labels the link as serial.
        If gbytTipoConexao = 2 Then
            txtIPAddress.Text = gstrIPAddress
            txtMask.Text = gstrMask
            txtMacAddress.Text = gstrMac
            txtGateway.Text = gstrGateway
            lblTipoComm.Text = "ETHERNET"
        Else
            txtIPAddress.Text = "0.0.0.0"
            txtMask.Text = "0.0.0.0"
            txtMacAddress.Text = "0.0.0.0"
            txtGateway.Text = "0.0.0.0"
            lblTipoComm.Text = "SERIAL"
        End If
    End Sub
    Public Sub SubCmdAssynLerPrmComm()
        Dim lngIndex As Long = 0
        Dim strMsg As String = ""
        'verificar se está onLine
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        lngIndex = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngIndex)
        strMsg = String.Empty
        ' The buffer is left empty, so this entry is identified only by CommandIndex 1403.
        gAsyncCmmdSend(lngIndex).Buffer = strMsg
        gAsyncCmmdSend(lngIndex).TimeOut = 1000
        gAsyncCmmdSend(lngIndex).CommandIndex = 1403
    End Sub

    Public Sub sub_UpdateLanguage_frmWUC712_Dwl_Up()
        ' Each text is fetched at a base index plus gintLanguage, so the language value selects
        ' one translation from a block per string.
        Me.Text = GetStrings(5 + gintLanguage)

        cmdDownload.Text = GetStrings(85 + gintLanguage)
        cmdUpload.Text = GetStrings(86 + gintLanguage)
        lblParP2.Text = GetStrings(322 + gintLanguage) & " :"
        lblDR2.Text = GetStrings(407 + gintLanguage)
    End Sub
    ''' <summary>
    ''' Returns True only when a reply passes every check and has been shown; every other exit,
    ''' including the error label, returns the default False.
    ''' </summary>
    Public Function Fun_BlnReadCommPrmWUC712(ByVal pstrEquip As String) As Boolean
        Dim blnErro As Boolean = False
        Dim intEnd As Int32 = 0
        Dim intparidade As Int32 = 0

        Dim intBaudRate As Int32 = 0
        Dim intDelayResposta As Int32 = 0
        Dim strResposta As String = String.Empty
        Dim strComando As String = String.Empty
        Dim strMsg As String = String.Empty
        Dim strQuery As String = String.Empty
        Dim intEndp As Int32 = 0
        Dim rs As DAO.Recordset

        On Error GoTo Erro

        'seta a configuração de comunicação
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        blnErro = False
        strMsg = Nothing
        ' The check reports through blnErro and strMsg; on failure the message is shown and the
        ' function returns before any port is set up.
        MCO_SubChecaPortaCom(blnErro, strMsg)
        If blnErro Then
            MsgBox(strMsg, MsgBoxStyle.Critical, gcstPrgExcp)
            Exit Function
        End If


        ' Connection types below 2 reconfigure the serial port, type 2 connects the socket, and
        ' higher values do neither.
        If gbytTipoConexao < 2 Then

            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            If gblnErrorPortNumber Then Exit Function
        ElseIf gbytTipoConexao = 2 Then
            'conecta o socket
            sub_ConnectEneth()
        End If

        Windows.Forms.Application.UseWaitCursor = True  'coloca o cursor como ampuletta
        ' A result of -1 means no BR1 offset exists for this equipment, which goes straight to the
        ' error handler.
        intEndp = MDB_FunGetOffsetFromMnemonico("BR1", pstrEquip)
        If intEndp = -1 Then
            GoTo Erro
        End If
        ' The request is the ID, function 3, a two-byte address whose high byte is 0 and low byte
        ' is the offset, then a two-byte count of 3. The reply is parsed below as three words:
        ' baud index, parity index and delay.
        strComando = Chr(gbytID) & Chr(3) & Chr(0)
        strComando = strComando & Chr(intEndp) & Chr(0) & Chr(3)
        ' The loop runs once with intEnd = 1; Exit For on a fully parsed reply is the only way to
        ' reach Return True.
        For intEnd = 1 To 1
            strResposta = Nothing
            If Not (MCO_FunboolEnvRecDado(CByte(intEnd), strComando, strResposta, 11, False, 100)) Then
                Windows.Forms.Application.UseWaitCursor = False  'devolve o cursor
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                Exit Function
            End If
            'tem resposta then continua
            MCO_Sub_GeraCRC_TCP_Com(strResposta)
            ' Replies of two bytes or fewer skip all validation and fall through to the message at
            ' the end of the loop.
            If Len(strResposta) > 2 Then
                If MCO_funbool_ComparaCRC(strResposta) Then
                    'Resposta OK
                    'primeiro testa se o ID é npo formato da WUC712
                    If Asc(Mid(strResposta, 1, 1)) = gbytID Then


                        ' 131 is 3 + 128, function 3 with its high bit set, which the code treats
                        ' as an error reply and reports with its third byte.
                        If Not (Asc(Mid(strResposta, 2, 1)) = 131) Then

                            'sem erro de função
                            'tratando o frame
                            intEndp = Asc(Mid(strResposta, 3, 1))
                            ' Strips the ID, function and third byte, then the last two bytes. For
                            ' example, an 11-byte reply leaves 6 data bytes, read as three
                            ' high-byte-first words.
                            strResposta = Mid(strResposta, 4)
                            strResposta = Mid(strResposta, 1, Len(strResposta) - 2)
                            Dim intCount As Short = 1
                            Dim intId As Integer = 0
                            Dim intTipoPorta As Integer = 0
                            Dim intStarBit As Integer = 0
                            ' A True result from FunGetFirmwareVersion jumps to the error handler;
                            ' intTipoPorta chooses the delay formula below.
                            If FunGetFirmwareVersion(intId, intTipoPorta, intStarBit) Then
                                GoTo Erro
                            End If
                            txtAtualIDP2.Text = gbytID
                            ' High byte times 256 plus low byte: bytes 0 and 4 give index 4,
                            ' looked up in BaudRate.Index; if no row matches, the text box is left
                            ' unchanged.
                            intBaudRate = Asc(Mid(strResposta, intCount, 1)) * 256 + Asc(Mid(strResposta, intCount + 1, 1))
                            strQuery = "SELECT * FROM BaudRate WHERE Index = " & intBaudRate & " ; "
                            rs = gdbConst.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If Not rs.EOF Then
                                txtAtualBaudRateP2.Text = rs.Fields("Taxa").Value
                            End If
                            rs.Close()
                            intCount = intCount + 2
                            intparidade = Asc(Mid(strResposta, intCount, 1)) * 256 + Asc(Mid(strResposta, intCount + 1, 1))
                            strQuery = "SELECT * FROM Paridade WHERE Index = " & intparidade & " ; "
                            rs = gdbConst.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If Not rs.EOF Then
                                txtAtualParidadeP2.Text = rs.Fields("Paridade").Value
                            End If
                            rs.Close()

                            intCount = intCount + 2
                            Dim intAtraso As Int32 = Asc(Mid(strResposta, intCount, 1)) * 256 + Asc(Mid(strResposta, intCount + 1, 1))
                            ' When port type is 1 or more, the shown delay is the raw value plus 2
                            ' to 5 depending on baud index; for example, index 2 with raw 10 gives
                            ' 13. Indexes below 0 go to the error handler.
                            If Not (intTipoPorta < 1) Then
                                If intBaudRate >= 3 Then
                                    txtDR2Atual.Text = (intAtraso + 2)
                                ElseIf intBaudRate = 2 Then
                                    txtDR2Atual.Text = (intAtraso + 3)
                                ElseIf intBaudRate = 1 Then
                                    txtDR2Atual.Text = (intAtraso + 4)
                                ElseIf intBaudRate = 0 Then
                                    txtDR2Atual.Text = (intAtraso + 5)
                                Else
                                    GoTo Erro
                                End If
                            Else
                                ' When port type is below 1, the value is scaled by 3 instead; for
                                ' example, baud index 1 with raw 10 gives (3 + 10) * 3 = 39.
                                If intBaudRate >= 3 Then
                                    txtDR2Atual.Text = ((1 + intAtraso) * 3)
                                ElseIf intBaudRate = 2 Then
                                    txtDR2Atual.Text = ((2 + intAtraso) * 3)
                                ElseIf intBaudRate = 1 Then
                                    txtDR2Atual.Text = ((3 + intAtraso) * 3)
                                ElseIf intBaudRate = 0 Then
                                    txtDR2Atual.Text = ((5 + intAtraso) * 3)
                                Else
                                    GoTo Erro
                                End If
                            End If

                            intCount = intCount + 2
                            Exit For
                        Else
                            If (Asc(Mid(strResposta, 2, 1)) = 131) Then
                                'alguma coisa falhou, então envia msg e termina tudo
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strResposta, 3, 1)), MsgBoxStyle.Information)
                                Windows.Forms.Application.UseWaitCursor = False
                                Exit Function
                            End If


                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Windows.Forms.Application.UseWaitCursor = False
                        Exit Function
                    End If
                Else
                    'carrega com o que estava antes
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Windows.Forms.Application.UseWaitCursor = False
                End If
            End If
            ' Reached only when the reply was too short or failed the CRC comparison, since
            ' success leaves the loop first; intEnd is 1, so message 99 is always shown and False
            ' returned.
            If intEnd > 0 Then
                MsgBox(GetStrings(99 + gintLanguage))
                Windows.Forms.Application.UseWaitCursor = False
                Exit Function
            End If
        Next intEnd
        Windows.Forms.Application.UseWaitCursor = False
        Return True
' Reached by GoTo or through On Error; shows a generic message and restores the cursor, so the
' function returns False.
Erro:
        MsgBox("Erro interno.", MsgBoxStyle.Critical)
        Windows.Forms.Application.UseWaitCursor = False
    End Function

    Public Sub New()
        InitializeComponent()
        ' The form is attached to frmMain as an MDI child and frmMain is shown before the language
        ' texts are applied.
        Me.MdiParent = frmMain
        frmMain.Show()
        sub_UpdateLanguage_frmWUC712_Dwl_Up()
    End Sub

End Class
