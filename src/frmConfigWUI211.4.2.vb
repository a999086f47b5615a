' Reads the device's Modbus register block into the working database's per-equipment Modbus table,
' and keeps that equipment's config and alarm tables in step with the in-memory channel and alarm
' arrays. The upload chooses port settings and opens a serial or Ethernet link, then counts the
' table rows to size its requests. For each packet of up to 100 registers it sends a Modbus
' read-holding-registers frame (function 3), retries it up to gbytNumRetrans more times, and
' writes each returned 16-bit value into the row with the matching Offset. gintFlagControl is
' shared: the activation handler copies the arrays into the tables only while it is 0, and both
' the upload and that handler set it to 1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    Public Function FunBlnUploadConfigWUI211() As Boolean

        ' Never assigned, so the port-error MsgBox below gets Nothing as its title.
        Dim dummy As Object
        Dim blnCommStarted As Boolean
        Dim intContTentRetrans As Integer
        Dim intTotalNumReg As Integer
        Dim intTotalNumPak As Integer
        Dim intNumPak As Integer
        Dim intOffsetHi As Integer
        Dim intOffsetLo As Integer
        Dim intOffsetIni As Integer
        Dim intOffsetFim As Integer
        Dim intQtd As Integer
        Dim intNumRegRestante As Integer
        Dim intOffsetIniRecBuff As Integer
        Dim intNumBytes As Integer
        Dim strBuffer As String
        Dim strBufferOut As String
        Dim strSQL As String
        Dim strMsgError As String
        Dim rs As DAO.Recordset
        Dim intContPB As Integer
        Dim fRet As Boolean
        Dim intPosRecBuff As Integer


        ' Every early Exit Function below therefore reports failure; only the path that reaches
        ' the end of the method sets True.
        FunBlnUploadConfigWUI211 = False

        'EN Updating the array's values to be sended to the equipment's memory
        'PT Atualiza o array com os valores a serem gravados na memória do equipamento.
        Sub_AtualizaArrayDM()

        gblnUpload = True

        ' CompareMethod.Text makes the match case-insensitive, so "even" also selects even parity.
        ' Any value other than EVEN or ODD falls through to no parity, always with 8 data bits and
        ' 1 stop bit.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnCommStarted = False
        strMsgError = Nothing
        'EN Checking the COM port
        'PT Verificação da porta de comunicação
        MCO_SubChecaPortaCom(blnCommStarted, strMsgError)

        ' A True flag from the port check means the port could not be used. The method leaves
        ' before the progress form is shown, so only the wait cursor and polling flag need
        ' undoing.
        If blnCommStarted Then

            MsgBox(strMsgError, MsgBoxStyle.Critical, dummy)

            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        'EN Connecting to the device
        'PT Conecta com o equipamento
        If gbytTipoConexao < 2 Then
            'EN Serial connection
            'PT Conexão serial
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            'EN Checks if the COM port number selected is available.
            'PT Verifica se o número da porta COM selecionada está disponível
            If gblnErrorPortNumber Then
                ' No wait cursor or progress form has been set up yet at this point, so clearing
                ' the polling flag is the only cleanup.
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then
            'EN'Ethernet connection
            'PT Conexão ethernet
            sub_ConnectEneth()
        End If

        ' The progress form takes over while this form is hidden; every exit path after this
        ' closes frmPrgBar and shows this form again.
        System.Windows.Forms.Application.UseWaitCursor = True
        frmPrgBar.Show()
        Me.Hide()
        sub_EnableImg(True)
        frmPrgBar.Show()
        frmPrgBar.imgRXOff.BringToFront()
        'PT Para trazer para frente
        frmMain.sbStatusBar_Panel3.Visible = True
        'EN PB UPLOAD:
        'PT PB DOWNLOAD:

        Dim idEqpto As New Integer
        Dim nomeEqpto As String = ""
        ' nomeEqpto, as filled here, names every table this method opens, e.g. "<name>_Modbus".
        Sub_GetIDandNomeEqui(idEqpto, nomeEqpto)

        strSQL = "SELECT * FROM [" & nomeEqpto & "_Modbus] ; "
        rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        intTotalNumReg = 0
        If (rs.EOF = False) Then
            ' A DAO dynaset's RecordCount is only exact after MoveLast, so the cursor is sent to
            ' the end before the count is read.
            rs.MoveFirst()
            rs.MoveLast(0)
            intTotalNumReg = rs.RecordCount
            rs.MoveFirst()
        End If
        rs.Close()

        strBufferOut = Nothing

        'EN Calculating the number of packages to be sended to the equipment
        'PT Calcula o número de pacotes a serem enviados ao equipamento
        intTotalNumPak = (intTotalNumReg \ 100) + 1
        ' Example: 250 rows give 3 packets with 50 left over, so packets 1 and 2 read 100
        ' registers each and packet 3 reads 50.
        intNumRegRestante = intTotalNumReg Mod 100

        sub_SettingPartProg(2, intTotalNumPak)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        ' The bar's maximum is set from the count before the exact-multiple adjustment below.
        frmMain.sbStatusBar_Panel3.Maximum = intTotalNumPak
        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' With an exact multiple, such as 200 rows, the formula gives 3 packets and a remainder of
        ' 0. This step turns that into 2 full packets of 100. With 0 rows the count stays at 1 and
        ' the single request asks for 0 registers.
        If intNumRegRestante = 0 And intTotalNumPak <> 1 Then
            intTotalNumPak = intTotalNumPak - 1
            intNumRegRestante = 100
        End If

        'EN UPLOAD's cicle:
        'PT Ciclo de Envio:
        For intNumPak = 1 To intTotalNumPak
            If intNumPak <= (intTotalNumPak - 1) Then
                ' The start register is (packet-1)*100, split into high and low bytes. Packet 4
                ' starts at 300, which gives high byte 1 and low byte 44.
                intOffsetHi = ((intNumPak - 1) * 100) \ 256
                intOffsetLo = ((intNumPak - 1) * 100) Mod 256
                intOffsetIni = 0
                intQtd = 100
                ' The frame is slave ID, function 3, start address high/low, then quantity
                ' high/low, with the quantity high byte always 0. It holds no CRC here.
                strBufferOut = Chr(gbytID) & Chr(3) & Chr(intOffsetHi) & Chr(intOffsetLo) & Chr(intOffsetIni) & Chr(intQtd)
            Else
                If intTotalNumPak = 1 And intNumRegRestante <> 0 Then
                    intOffsetHi = ((intNumPak - 1) * 100) \ 256
                    intOffsetLo = ((intNumPak - 1) * 100) Mod 256
                Else
                    intOffsetHi = ((intNumPak - 1) * 100) \ 256
                    intOffsetLo = ((intNumPak - 1) * 100) Mod 256
                End If
                intOffsetIni = 0
                intQtd = intNumRegRestante
                strBufferOut = Chr(gbytID) & Chr(3) & Chr(intOffsetHi) & Chr(intOffsetLo) & Chr(intOffsetIni) & Chr(intQtd)
            End If
            ' The expected reply length is the slave ID, function code, byte count and two CRC
            ' bytes (5 bytes) plus 2 bytes per register. A 100-register request expects 205 bytes.
            intNumBytes = intOffsetIni * 256 + intQtd
            intNumBytes = (intNumBytes * 2) + 5 'would have to add 5 bytes

            ' The counter advances once per packet, before any retries, so the bar tracks packets
            ' started rather than attempts.
            intContPB = intContPB + 1
            sub_UpdatePrgBar(intContPB, False)
            frmMain.sbStatusBar_Panel3.Value = intContPB

            'EN Protocol of transmission and reception
            'PT Protocolo de transmissão e recepção
            For intContTentRetrans = 1 To (gbytNumRetrans + 1)
                'EN 'Transmits the message
                'PT Transmite a mensagem
                strBuffer = Nothing
                sub_RxTxImg(False)
                ' The attempt number and the expected reply length go to the send/receive routine.
                ' A send failure aborts the whole upload at once, without using the remaining
                ' retries.
                If MCO_FunboolEnvRecDado(CByte(intContTentRetrans), strBufferOut, strBuffer, CShort(intNumBytes)) = False Then
                    'EN Transmission not made
                    'PT Transmissão não ocorreu
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    'EN Habilit Menu 
                    'PT Habilita Menu
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Me.Visible = False
                    Me.Show()
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing)
                    Exit Function
                End If

                ' The raw reply passes through this routine before its length and CRC are checked.
                MCO_Sub_GeraCRC_TCP_Com(strBuffer)

                ' Replies of 2 bytes or fewer skip straight to the retry-limit check below, so a
                ' short reply uses up one attempt.
                If Len(strBuffer) > 2 Then 'buffer greater then 2 bytes
                    'EN If frame CRC is ok
                    'PT Se mensagem está OK.
                    If MCO_funbool_ComparaCRC(strBuffer) Then

                        ' In Modbus, an exception reply to function 3 carries 0x83 (the function
                        ' code with its high bit set) in the second byte. Any other value is
                        ' treated as data.
                        If Asc(Mid(strBuffer, 2, 1)) <> &H83 Then

                            intPosRecBuff = (intNumPak - 1) * 100
                            ' The third byte is the data byte count, and the register bytes start
                            ' at position 4.
                            intNumBytes = Asc(Mid(strBuffer, 3, 1))
                            strBuffer = Mid(strBuffer, 4, intNumBytes)

                            ' The last offset is the start plus registers minus one. A byte count
                            ' of 200 from packet 2 covers offsets 100 through 199. The division is
                            ' floating-point and is converted back to Integer.
                            intOffsetFim = intPosRecBuff + ((intNumBytes / 2) - 1)

                            ' Rows are sorted by Offset so the n-th row in the range takes the
                            ' n-th register pair from the reply.
                            strSQL = "SELECT * FROM [" & nomeEqpto & "_Modbus] WHERE Offset >= " & intPosRecBuff & " AND Offset <= " & intOffsetFim & " ORDER BY Offset ASC ;"

                            rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If rs.EOF = False Then

                                intOffsetIniRecBuff = 1

                                While rs.EOF = False

                                    rs.Edit()
                                    ' Each register is big-endian: a high byte of 1 and a low byte
                                    ' of 44 store 300 in Valor.
                                    rs.Fields("Valor").Value = Asc(Mid(strBuffer, intOffsetIniRecBuff, 1)) * 256 + Asc(Mid(strBuffer, intOffsetIniRecBuff + 1, 1))
                                    intOffsetIniRecBuff = intOffsetIniRecBuff + 2
                                    rs.Update(1)
                                    rs.MoveNext()
                                End While
                            End If
                            rs.Close()

                            ' A stored packet ends the retry loop, which also skips the
                            ' retry-limit check, and moves on to the next packet.
                            Exit For
                        ElseIf Asc(Mid(strBuffer, 2, 1)) = &H83 Then
                            ' The exception code from the third byte is shown in the message. The
                            ' frames sent and received are logged before the method returns False.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBuffer, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical, Nothing)
                            frmPrgBar.Close()
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Me.Show()
                            'EN Habilit Menu
                            'PT Habilita Menu
                            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing)
                            frmMain.sbStatusBar_Panel3.Visible = False
                            gblnIsCommPolling.IsCommPoll = False
                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBuffer))
                            Exit Function
                        End If
                    Else
                        'EN CRC not ok
                        'PT CRC não está OK.
                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Me.Show()
                        'EN Habilit Menu
                        'PT Habilita Menu
                        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing)
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gblnIsCommPolling.IsCommPoll = False
                        Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                        Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBuffer))
                        Exit Function
                    End If
                End If

                ' This is reached only after an attempt that stored nothing. Once the attempt
                ' number passes gbytNumRetrans, all gbytNumRetrans+1 attempts are spent and the
                ' upload is abandoned.
                If intContTentRetrans > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical, Nothing)
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    Me.Show()
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing)
                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBuffer))
                    Exit Function
                End If
            Next
        Next intNumPak

        ' A False result here only shows a message; the method still goes on and returns True.
        fRet = Mod_Funbool_UpdateUpload()
        If Not fRet Then
            'EN Update not OK.
            'PT Atualização não OK.
            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical, Nothing)
            frmMain.sbStatusBar_Panel3.Visible = False
        End If

        ' Setting the flag keeps the next activation of this form from copying the in-memory
        ' arrays over the tables just read.
        gintFlagControl = 1
        Mod_Sub_AtualizarArrayConfigAlarm()
        frmMain.stBarLblOnOff.Text = "Offline"
        frmPrgBar.Close()
        System.Windows.Forms.Application.UseWaitCursor = False

        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False
        Me.Show()
        FunBlnUploadConfigWUI211 = True
        'EN Enable Menu
        'PT Habilita Menu
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing)

    End Function

    ''' <summary>
    ''' Runs on every activation, but the table rewrite inside is guarded by gintFlagControl. In
    ''' practice it happens on the first activation after the flag is reset to 0.
    ''' </summary>
    Private Sub frmConfigWUI211_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        ' fblnVemDoActivate is True only while these two first tabs are selected, so tab handlers
        ' that read it can tell this selection apart from a user click.
        fblnVemDoActivate = True
        tabConfig.Tabs(1).Selected = True
        tabAlarm.Tabs(1).Selected = True
        fblnVemDoActivate = False

        Dim idEqpto As New Integer
        Dim nomeEqpto As String = ""
        Sub_GetIDandNomeEqui(idEqpto, nomeEqpto)
        If gintFlagControl = 0 Then
            Dim rsParam As DAO.Recordset

            rsParam = gdbTrab.OpenRecordset(nomeEqpto & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsParam.EOF = False Then
                While rsParam.EOF = False
                    rsParam.Edit()

                    ' IndexCanal in each row picks the element of gStrParamCanal whose fields
                    ' overwrite that row. Rows whose index is out of the array's range would fail
                    ' here.
                    rsParam.Fields("TipoSensor").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).TipoSensor
                    rsParam.Fields("Offset").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Offset
                    rsParam.Fields("PDecimal").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).PDecimal
                    rsParam.Fields("Ind_Min").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).IndicMin
                    rsParam.Fields("Ind_Max").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).IndicMax
                    rsParam.Fields("Alarme_1").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Alarme_1
                    rsParam.Fields("Alarme_2").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Alarme_2
                    rsParam.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Tipo_Retrans_PV
                    rsParam.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                    rsParam.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Tipo_Retrans_LLow
                    rsParam.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                    rsParam.Fields("Config_Modo_Reles").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Modo_Rele
                    rsParam.Fields("Tempo_Varredura").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Tempo_Varredura
                    rsParam.Fields("Canal_Inicial").Value = gStrParamCanal(rsParam.Fields("IndexCanal").Value).Canal_Inicial

                    rsParam.Update(1)
                    rsParam.MoveNext()
                End While
            End If
            rsParam.Close()


            Dim rsAlarm As DAO.Recordset

            rsAlarm = gdbTrab.OpenRecordset(nomeEqpto & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsAlarm.EOF = False Then
                While rsAlarm.EOF = False

                    rsAlarm.Edit()

                    ' Alarm rows are addressed by the pair IndexCanal and Alarme in the
                    ' two-dimensional gStrParamAlarm.
                    rsAlarm.Fields("Histerese").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).Histerese
                    rsAlarm.Fields("Cond_Alarme").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).CondAlarme
                    rsAlarm.Fields("Espera").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).Espera
                    rsAlarm.Fields("SetPoint").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).SetPoint

                    rsAlarm.Update(1)
                    rsAlarm.MoveNext()
                End While
            End If
            rsAlarm.Close()
        End If
        ' The flag is set whether or not the copy ran, so later activations leave the tables
        ' untouched.
        gintFlagControl = 1

        Dim lngA As Integer
        Dim lngB As Integer
        Dim lngC As Integer
        ' The firmware is queried only while online; offline, gbModoRele keeps whatever enabled
        ' state it already had.
        If gintOnLineStatus Then
            Call FunGetFirmwareVersion(lngA, lngB, lngC)
            'EN Updated firmware (greater than 2.8.8)
            If lngA > 2 Or (lngA = 2 And lngB > 8) Or (lngA = 2 And lngB = 8 And lngC >= 8) Then
                gbModoRele.Enabled = True
            Else
                gbModoRele.Enabled = False
            End If
        End If

    End Sub

    Private Sub frmConfigWUI211_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The database config is updated first, and then the configuration menu and toolbar are
        ' adjusted for the closed form.
        Call Mod_Sub_AtualizaDataBaseConfig()

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

End Class
