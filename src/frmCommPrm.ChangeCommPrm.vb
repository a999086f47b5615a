Option Compare Text

Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

#Region " CHANGE COMMPRM - DUAS PORTAS (WUC711 / WBT306) "

    Public Function Fun_Bln_ChangeCommPrm_WUC711(ByVal pintAddress As Integer, ByVal pintID As Integer) As Boolean
        'Os parametros de comunicacao comecam no mnemonico ID (mesma leitura de Fun_BlnReadCommPrmWUC711)
        Fun_Bln_ChangeCommPrm_WUC711 = FunBln_ChangeCommPrm2Portas(pintAddress, "ID")
    End Function

    Public Function Fun_Bln_ChangeCommPrm_WBT306(ByVal pintAddress As Integer, ByVal pintID As Integer) As Boolean
        'Os parametros de comunicacao comecam no mnemonico END (mesma leitura de Fun_BlnReadCommPrmWBT306)
        Fun_Bln_ChangeCommPrm_WBT306 = FunBln_ChangeCommPrm2Portas(pintAddress, "END")
    End Function

    ''' <summary>
    ''' Writes the seven words that the read functions decode: ID, then baud index, parity index and
    ''' response delay of port 1, then the same three of port 2 (function 16).
    ''' </summary>
    Private Function FunBln_ChangeCommPrm2Portas(ByVal pintAddress As Integer, ByVal pstrMnemonico As String) As Boolean
        Dim strResp As String = String.Empty
        Dim strMsg As String = String.Empty
        Dim strInfo As String = String.Empty
        Dim blnErro As Boolean
        Dim intOffset As Integer
        Dim intNovoID As Integer
        Dim intBaud(1) As Integer
        Dim intParidade(1) As Integer
        Dim intDelay(1) As Integer
        Dim intFator(1) As Integer
        Dim intMaior As Integer
        Dim intMenor As Integer
        Dim intRevisao As Integer
        Dim intPorta As Integer
        Dim intValores() As Integer

        FunBln_ChangeCommPrm2Portas = False
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), vbInformation)
            Exit Function
        End If
        On Error GoTo ExcpErrosCP

        If gstrParidade = "EVEN" Then
            gstrConfigPorta = "E,8,1"
        ElseIf gstrParidade = "ODD" Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        lblInformacao1.Text = vbNullString
        MCO_SubChecaPortaCom(blnErro, strInfo)
        If blnErro Then
            MsgBox(strInfo, vbCritical, gcstPrgExcp)
            Exit Function
        End If
        If gbytTipoConexao < CommConnectType.Enet Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CType(Val(gstrNumPortaCom), Short))
            If gblnErrorPortNumber = True Then Exit Function
        ElseIf gbytTipoConexao = CommConnectType.Enet Then
            sub_ConnectEneth()
        End If

        'Consistencia dos parametros selecionados
        intNovoID = cmbNovoIDP1.SelectedIndex + 1
        intBaud(0) = cmbNovoBaudRateP1.SelectedIndex
        intParidade(0) = cmbNovoParidadeP1.SelectedIndex
        intBaud(1) = cmbNovoBaudRateP2.SelectedIndex
        intParidade(1) = cmbNovoParidadeP2.SelectedIndex
        If intNovoID = 0 Or intBaud(0) = -1 Or intParidade(0) = -1 Or intBaud(1) = -1 Or intParidade(1) = -1 Then
            MsgBox(GetStrings(198 + gintLanguage), vbInformation)
            Exit Function
        End If

        'O delay gravado no equipamento e o fator sobre o minimo da taxa (formato conforme o firmware)
        If FunGetFirmwareVersion(intMaior, intMenor, intRevisao) Then GoTo ExcpErrosCP
        intDelay(0) = CInt(nUDDelayRespostaP1.Value)
        intDelay(1) = CInt(nUDDelayRespostaP2.Value)
        Dim intTaxa() As Integer = {CInt(cmbNovoBaudRateP1.Text), CInt(cmbNovoBaudRateP2.Text)}
        For intPorta = 0 To 1
            If intMenor >= 1 Then
                intFator(intPorta) = FunGetFatorDelayV1(intTaxa(intPorta), intDelay(intPorta))
            Else
                intFator(intPorta) = FunGetFatorDelay(intTaxa(intPorta), intDelay(intPorta))
            End If
            If intFator(intPorta) = -1 Then GoTo ExcpErrosCP
        Next

        intOffset = MDB_FunGetOffsetFromMnemonico(pstrMnemonico, gArrayScan(1).Split("/"c)(0))
        If intOffset = -1 Then GoTo ExcpErrosCP

        Application.UseWaitCursor = True
        intValores = New Integer() {intNovoID, intBaud(0), intParidade(0), intFator(0), intBaud(1), intParidade(1), intFator(1)}
        strMsg = Chr(pintAddress) & Chr(16) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(7) & Chr(14)
        For Each intValor As Integer In intValores
            strMsg = strMsg & Chr(intValor \ 256) & Chr(intValor Mod 256)
        Next

        If MCO_FunboolEnvRecDado(1, strMsg, strResp, 8, False, 500) = False Then
            MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
            Application.UseWaitCursor = False
            Exit Function
        End If
        If gbytTipoConexao < CommConnectType.Enet Then Application.DoEvents()
        MCO_Sub_GeraCRC_TCP_Com(strResp)

        If Len(strResp) <= 2 OrElse MCO_funbool_ComparaCRC(strResp) = False Then
            MsgBox(GetStrings(201 + gintLanguage), vbInformation)
            lblInformacao1.Text = GetStrings(200 + gintLanguage)
            Application.UseWaitCursor = False
            Exit Function
        End If
        If Asc(Mid(strResp, 2, 1)) = 16 + 128 Then
            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strResp, 3, 1)) & ". " & GetStrings(200 + gintLanguage), vbInformation)
            lblInformacao1.Text = GetStrings(200 + gintLanguage)
            Application.UseWaitCursor = False
            Exit Function
        End If

        'Mostra os novos parametros como atuais
        lblInformacao1.Text = GetStrings(199 + gintLanguage)
        txtAtualIDP1.Text = intNovoID
        txtAtualIDP2.Text = intNovoID
        txtAtualBaudRateP1.Text = cmbNovoBaudRateP1.Text
        txtAtualParidadeP1.Text = cmbNovoParidadeP1.Text
        txtAtualBaudRateP2.Text = cmbNovoBaudRateP2.Text
        txtAtualParidadeP2.Text = cmbNovoParidadeP2.Text
        txtDR1Atual.Text = intDelay(0)
        txtDR2Atual.Text = intDelay(1)
        'A porta conectada passa a usar os novos parametros
        If (gtypCmdLook.intStatus And 1) = 0 Then
            gstrBaudRate = txtAtualBaudRateP1.Text
            gstrParidade = txtAtualParidadeP1.Text
        Else
            gstrBaudRate = txtAtualBaudRateP2.Text
            gstrParidade = txtAtualParidadeP2.Text
        End If
        gbytID = intNovoID

        FunBln_ChangeCommPrm2Portas = True
        Application.UseWaitCursor = False
        Exit Function

ExcpErrosCP:
        MsgBox(GetStrings(202 + gintLanguage), MsgBoxStyle.OkOnly)
        lblInformacao1.Text = GetStrings(199 + gintLanguage)
        Application.UseWaitCursor = False
    End Function

#End Region

#Region " FATOR DE DELAY DE RESPOSTA "

    ''' <summary>
    ''' Firmware before x.1: the delay shown is (k + fator) * 3, k = 1, 2, 3, 5 for 9600 and up,
    ''' 4800, 2400 and below. Returns the fator of pintDelay at baud rate pintBaudRate, or -1 when
    ''' the delay is below that rate's minimum.
    ''' </summary>
    Public Shared Function FunGetFatorDelay(ByVal pintBaudRate As Integer, ByVal pintDelay As Integer) As Integer
        Dim intK As Integer
        If pintBaudRate >= 9600 Then
            intK = 1
        ElseIf pintBaudRate >= 4800 Then
            intK = 2
        ElseIf pintBaudRate >= 2400 Then
            intK = 3
        Else
            intK = 5
        End If
        If pintDelay < intK * 3 Then Return -1
        Return pintDelay \ 3 - intK
    End Function

    ''' <summary>
    ''' Firmware x.1 and later: the delay shown is fator + m, m = 2, 3, 4, 5 for 9600 and up,
    ''' 4800, 2400 and below. Returns the fator, or -1 below the minimum.
    ''' </summary>
    Public Shared Function FunGetFatorDelayV1(ByVal pintBaudRate As Integer, ByVal pintDelay As Integer) As Integer
        Dim intM As Integer
        If pintBaudRate >= 9600 Then
            intM = 2
        ElseIf pintBaudRate >= 4800 Then
            intM = 3
        ElseIf pintBaudRate >= 2400 Then
            intM = 4
        Else
            intM = 5
        End If
        If pintDelay < intM Then Return -1
        Return pintDelay - intM
    End Function

    ''' <summary>
    ''' WMB101 family: the device keeps the delay itself in ms, pintBaudRate is the device's baud
    ''' code (0 = 9600 ... 4 = 115200). Returns the delay to write, or -1 for an unknown code or a
    ''' delay below that code's minimum (the minimums of Fun_BlnReadCommPrm).
    ''' </summary>
    Public Shared Function FunGetFatorDelayWMB101(ByVal pintBaudRate As Integer, ByVal pintDelay As Integer) As Integer
        Dim intMinimo As Integer
        Select Case pintBaudRate
            Case 0
                intMinimo = 5
            Case 1
                intMinimo = 5
            Case 2
                intMinimo = 2
            Case 3
                intMinimo = 1
            Case 4
                intMinimo = 0
            Case Else
                Return -1
        End Select
        If pintDelay < intMinimo Then Return -1
        Return pintDelay
    End Function

#End Region

End Class
