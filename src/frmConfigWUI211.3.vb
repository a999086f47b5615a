' Copies the WUI211 configuration screen into the global arrays gStrParamCanal and gStrParamAlarm,
' saves those arrays to the "<NomeEqui>_Config" and "<NomeEqui>_Alarm" tables of gdbTrab, and
' queues device commands on gAsyncCmmdSend. Sub_AtualizaArrayDM is the single step that reads the
' controls, and each save path calls it before writing any table rows, so the database always gets
' the values currently on screen. Download and upload first refuse to act while gblnIsCommPolling
' reports polling, and they act only when bit 0 of gintOnLineStatus is set. Each appends one entry
' to gAsyncCmmdSend and clears gblnStopCyclicRead and gblnIsCyclic; nothing in these methods sends
' the bytes itself.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmConfigWUI211
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Queues the configuration command and then saves the screen to the arrays and database. It
    ''' gives up without queuing anything if polling is running, if the user answers No, or if the
    ''' firmware check fails. In the two refusal cases it also turns the download menu and toolbar
    ''' item back off.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDownload.Click
        Dim tabConfiguracao, tabAlarmes As DAO.Recordset
        Dim ubContador, ubContador1 As Object
        Dim blnWriteOK As Boolean
        Dim intIndexCanal, intIndexAlarme As Short
        Dim dtHora, dtData As Date
        Dim strData As String = ""
        Dim strHora As String = ""
        Dim strTitulo As String = ""
        Dim strBuffer As String = ""

        Dim arrstrCampos(5) As String

        Dim IDEqui As Integer
        Dim NomeEqui As String = ""

        'Official WBUS protocol
        Dim objCommand As String

        Dim ubSend As Long

        If gblnIsCommPolling.IsCommPoll Then
            'Se está ocorrendo polling, nao efetua Commando
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            ' Only bit 0 of gintOnLineStatus is tested, so a status of 3 passes and a status of 2
            ' does nothing at all, with no message.
            If (gintOnLineStatus And 1) <> 0 Then

                'Determina menu download.
                'Ajusta menu Download
                frmMain.Sub_AjustaMenuToolBar(frmMain.MnuDownload, Nothing, Nothing, True, _
                    frmMain._tbToolBar_Download, Nothing, Nothing, True)

                'Comando de ON-LINE
                'Pergunta se realmente quer fazer um comando
                Select Case MsgBox(GetStrings(375 + gintLanguage), _
                    MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    ' Yes has no body; it just leaves the Select so execution continues to the
                    ' firmware check.
                    Case MsgBoxResult.Yes

                    Case MsgBoxResult.No
                        'Se diz para nao download nem da BD, nem da Curva
               
                        'Desvalida menu download.
                        'Ajusta menu Download
                        frmMain.Sub_AjustaMenuToolBar(frmMain.MnuDownload, Nothing, Nothing, False, _
                              frmMain._tbToolBar_Download, Nothing, Nothing, False)
                        Exit Sub
                End Select
                
                Dim firmwareHigh, firmwareLow, firmwareRev As Integer
                Dim blnVersao As Boolean = FunGetFirmwareVersion(firmwareHigh, firmwareLow, firmwareRev)
                ' This blocks firmware older than 2.9 when sensorSignal is 1. For example, version
                ' 2.8 gives (2 = 2 And 8 < 9), so it is refused; 3.0 and 2.9 pass. With
                ' sensorSignal at any other value the version is not checked.
                If ((firmwareHigh < 2) Or ((firmwareHigh = 2) And (firmwareLow < 9))) And sensorSignal = 1 Then
                    MsgBox(GetStrings(633 + gintLanguage), MsgBoxStyle.Information)
                    frmMain.Sub_AjustaMenuToolBar(frmMain.MnuDownload, Nothing, Nothing, False, _
                          frmMain._tbToolBar_Download, Nothing, Nothing, False)
                    Exit Sub
                End If

                Call Sub_GetIDandNomeEqui(IDEqui, NomeEqui)

                'Grava no buffer
                ubSend = UBound(gAsyncCmmdSend) + 1
                ' Grows the shared queue by one slot while keeping the existing entries, so the
                ' new command always goes at the end. Example: an upper bound of 4 becomes 5 and
                ' the command is written to index 5.
                ReDim Preserve gAsyncCmmdSend(ubSend)

               
                'Faz um download de configuração
                objCommand = Chr(gbytID) & _
                            Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

                ' The buffer is the device ID byte followed by the bytes 3, 0, 0, 0, 1, six
                ' characters in all. cmdUpload_Click builds the same bytes, and the two requests
                ' differ only in CommandIndex.
                gAsyncCmmdSend(ubSend).Buffer = objCommand
                gAsyncCmmdSend(ubSend).TimeOut = 1000 'Um segundo de timeout
                ' CommandIndex 3 marks this entry as the configuration download, as opposed to 11
                ' used by cmdUpload_Click.
                gAsyncCmmdSend(ubSend).CommandIndex = 3 'Faz download de Configuração
                '   para que esta nao fique enviando permanetemente
                '   comando de leitura
                gblnStopCyclicRead = False
                gblnIsCyclic = False

                ' The database is saved only after the command has been queued, and only on this
                ' successful path.
                Call Sub_AtualizaArrayEDataBaseWUI211()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the arrays from the controls, then rewrites every row of both equipment tables
    ''' from those arrays. The row's own IndexCanal value (and Alarme value for alarms) selects
    ''' which array entry is copied.
    ''' </summary>
    Public Sub Sub_AtualizaArrayEDataBaseWUI211()
        Dim tbConfig, tbAlarm As DAO.Recordset
        Dim intConfig, intAlarm As Short

        intConfig = tabConfig.SelectedItem.Index
        intAlarm = tabAlarm.SelectedItem.Index

        Dim IDEqui As Integer
        Dim NomeEqui As String = ""
        ' NomeEqui supplies the table-name prefix, so for a name "X" the tables opened are
        ' "X_Config" and "X_Alarm".
        Call Sub_GetIDandNomeEqui(IDEqui, NomeEqui)

        'Chama a sub que atualiza o arrayDM com informacao nas textbox e ListBox
        '   da janela physical config
        Call Sub_AtualizaArrayDM()

        'Atualiza os campos do Data Base
        tbConfig = gdbTrab.OpenRecordset(NomeEqui & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Verifica se tem Registros
        If Not tbConfig.EOF Then
            ' An empty table skips the loop and goes straight to Close; no rows are ever added
            ' here, only existing ones are edited.
            Do Until tbConfig.EOF
                tbConfig.Edit()

                ' Each field is looked up through the row's IndexCanal, so a row whose IndexCanal
                ' is 2 receives the values of gStrParamCanal(2), whichever tab is selected.
                tbConfig.Fields("TipoSensor").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).TipoSensor
                tbConfig.Fields("Offset").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Offset
                tbConfig.Fields("PDecimal").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).PDecimal
                tbConfig.Fields("Ind_Min").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).IndicMin
                tbConfig.Fields("Ind_Max").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).IndicMax
                tbConfig.Fields("Alarme_1").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Alarme_1
                tbConfig.Fields("Alarme_2").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Alarme_2
                tbConfig.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Tipo_Retrans_PV
                tbConfig.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                tbConfig.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Tipo_Retrans_LLow
                tbConfig.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                tbConfig.Fields("Config_Modo_Reles").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Modo_Rele
                tbConfig.Fields("Tempo_Varredura").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Tempo_Varredura
                tbConfig.Fields("Canal_Inicial").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Canal_Inicial

                ' Update commits the pending Edit before MoveNext; moving without it would drop
                ' the row's changes.
                tbConfig.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                tbConfig.MoveNext()
            Loop
        End If
        tbConfig.Close()
        'Atualiza os campos do Data Base

        tbAlarm = gdbTrab.OpenRecordset(NomeEqui & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Verifica se tem Registros
        If Not tbAlarm.EOF Then
            ' Alarm rows are keyed by both IndexCanal and Alarme, so a row with 1 and 2 takes
            ' gStrParamAlarm(1, 2).
            Do Until tbAlarm.EOF
                tbAlarm.Edit()

                tbAlarm.Fields("Histerese").Value = gStrParamAlarm(tbAlarm.Fields("IndexCanal").Value, tbAlarm.Fields("Alarme").Value).Histerese
                tbAlarm.Fields("Cond_Alarme").Value = gStrParamAlarm(tbAlarm.Fields("IndexCanal").Value, tbAlarm.Fields("Alarme").Value).CondAlarme
                tbAlarm.Fields("Espera").Value = gStrParamAlarm(tbAlarm.Fields("IndexCanal").Value, tbAlarm.Fields("Alarme").Value).Espera
                tbAlarm.Fields("SetPoint").Value = gStrParamAlarm(tbAlarm.Fields("IndexCanal").Value, tbAlarm.Fields("Alarme").Value).SetPoint

                tbAlarm.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                tbAlarm.MoveNext()
            Loop
        End If
        tbAlarm.Close()
    End Sub

    ''' <summary>
    ''' Does the same array and table save as Sub_AtualizaArrayEDataBaseWUI211, then flags the main
    ''' form as changed and closes this form. It queues no device command.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, _
            ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        Dim tbConfig, tbAlarm As DAO.Recordset
        Dim intConfig, intAlarm As Short

        intConfig = tabConfig.SelectedItem.Index
        intAlarm = tabAlarm.SelectedItem.Index

        'Chama a sub que atualiza o arrayDM com informacao nas textbox e ListBox
        '   da janela physical config
        Call Sub_AtualizaArrayDM()


        'Atualiza os campos do Data Base
        Dim IDEqui As Integer
        Dim NomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(IDEqui, NomeEqui)
        tbConfig = gdbTrab.OpenRecordset(NomeEqui & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Verifica se tem Registros
        If Not tbConfig.EOF Then
            Do Until tbConfig.EOF
                tbConfig.Edit()

                tbConfig.Fields("TipoSensor").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).TipoSensor
                tbConfig.Fields("Offset").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Offset
                tbConfig.Fields("PDecimal").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).PDecimal
                tbConfig.Fields("Ind_Min").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).IndicMin
                tbConfig.Fields("Ind_Max").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).IndicMax
                tbConfig.Fields("Alarme_1").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Alarme_1
                tbConfig.Fields("Alarme_2").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Alarme_2
                tbConfig.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Tipo_Retrans_PV
                tbConfig.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                tbConfig.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Tipo_Retrans_LLow
                tbConfig.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                tbConfig.Fields("Config_Modo_Reles").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Modo_Rele
                tbConfig.Fields("Tempo_Varredura").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Tempo_Varredura
                tbConfig.Fields("Canal_Inicial").Value = gStrParamCanal(tbConfig.Fields("IndexCanal").Value).Canal_Inicial

                tbConfig.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                tbConfig.MoveNext()
            Loop
        End If
        tbConfig.Close()
        'Atualiza os campos do Data Base

        tbAlarm = gdbTrab.OpenRecordset(NomeEqui & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Verifica se tem Registros
        If Not tbAlarm.EOF Then
            Do Until tbAlarm.EOF
                tbAlarm.Edit()

                tbAlarm.Fields("Histerese").Value = gStrParamAlarm(tbAlarm.Fields("IndexCanal").Value, tbAlarm.Fields("Alarme").Value).Histerese
                tbAlarm.Fields("Cond_Alarme").Value = gStrParamAlarm(tbAlarm.Fields("IndexCanal").Value, tbAlarm.Fields("Alarme").Value).CondAlarme
                tbAlarm.Fields("Espera").Value = gStrParamAlarm(tbAlarm.Fields("IndexCanal").Value, tbAlarm.Fields("Alarme").Value).Espera
                tbAlarm.Fields("SetPoint").Value = gStrParamAlarm(tbAlarm.Fields("IndexCanal").Value, tbAlarm.Fields("Alarme").Value).SetPoint

                tbAlarm.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                tbAlarm.MoveNext()
            Loop
        End If
        tbAlarm.Close()

        ' The change indicator is set only when a file is opened or already saved; otherwise the
        ' tables are updated silently.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)

        End If

        'Atualiza array e BD
        fblnVemDoOk = True
        ' fblnVemDoOk is set to True before Close, so it already reads True while the form is
        ' closing.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues the same six-byte request as the download, but tagged with CommandIndex 11. Unlike
    ''' the download, it asks no confirmation, does no firmware check and does not touch the
    ''' database.
    ''' </summary>
    Public Sub cmdUpload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpload.Click

        Dim IDEqui As Integer
        Dim NomeEqui As String = ""

        'Official WBUS protocol
        Dim objCommand As String = ""

        Dim ubSend As Long

        'Comando que lê dados Online
        If gblnIsCommPolling.IsCommPoll Then
            'Se está ocorrendo polling, não efetua Commando
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            ' When bit 0 is clear, nothing is queued and no message is shown.
            If (gintOnLineStatus And 1) <> 0 Then
                Call Sub_GetIDandNomeEqui(IDEqui, NomeEqui)

                ubSend = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(ubSend)
                objCommand = Chr(gbytID) & _
                            Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

                gAsyncCmmdSend(ubSend).Buffer = objCommand
                'Envia o comando de leitura de setup dos aquisitores
                gAsyncCmmdSend(ubSend).TimeOut = 1000 'Um segundo de timeout
                gAsyncCmmdSend(ubSend).CommandIndex = 11

                gblnStopCyclicRead = False
                gblnIsCyclic = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads every configuration control into the arrays, filling any empty combo box with a
    ''' default and selecting that default on screen. Fields for sensor, offset, decimal point,
    ''' indication range and retransmission limits go to the selected channel. Retrans_AutoOuLocal,
    ''' Modo_Rele, Canal_Inicial and Tempo_Varredura are always stored on channel 1. The output grid
    ''' is applied to channels 1 and up, by row.
    ''' </summary>
    Public Sub Sub_AtualizaArrayDM()
        Dim intCanal, intAlarme As Integer
        Dim i As Integer

        intCanal = tabConfig.SelectedItem.Index
        intAlarme = tabAlarm.SelectedItem.Index

        ' The selected channel and alarm tab indexes are stored in form fields as well as used
        ' below.
        fintCanalCopiado = intCanal
        fintAlarmeCopiado = intAlarme


        'pega os dados da config e joga no vetor, e as 5 saidas ja e depois
        '   pegase os dados das 3 saidas de alarmes
        'Pega os dados do tipo do sensor

        If cmbTipoSensor.SelectedIndex = -1 Then
            'Se nao tem nada, põe o primeiro
            gStrParamCanal(intCanal).TipoSensor = 15
            ' An empty sensor list stores 15 and selects item 15, so the array and the screen
            ' agree.
            cmbTipoSensor.SelectedIndex = 15
        Else
            gStrParamCanal(intCanal).TipoSensor = cmbTipoSensor.SelectedIndex
        End If

        If nUpDowOffSet.Value < 0 Then 'Está negativo
            ' Negative spin values are stored as 16-bit two's complement: 65536 − (−v × −1) =
            ' 65536 + v. For example, −5 becomes 65531, while 5 stays 5. The same conversion is
            ' applied to indication min and max, the retransmission limits, the wait time, the
            ' hysteresis and the set point.
            gStrParamCanal(intCanal).Offset = 65536 - (nUpDowOffSet.Value * -1)
        Else 'Está positivo
            gStrParamCanal(intCanal).Offset = nUpDowOffSet.Value
        End If

        If cmbPontoDecimal.SelectedIndex = -1 Then
            'Se nao tem nada, põe o primeiro
            gStrParamCanal(intCanal).PDecimal = 0
            cmbPontoDecimal.SelectedIndex = 0
        Else
            gStrParamCanal(intCanal).PDecimal = cmbPontoDecimal.SelectedIndex
        End If

        If nUpDowIndMin.Value < 0 Then 'Está negativo
            gStrParamCanal(intCanal).IndicMin = 65536 - (nUpDowIndMin.Value * -1)
        Else 'Está positivo
            gStrParamCanal(intCanal).IndicMin = nUpDowIndMin.Value

        End If

        If nUpDowIndMax.Value < 0 Then 'Está negativo
            gStrParamCanal(intCanal).IndicMax = 65536 - (nUpDowIndMax.Value * -1)
        Else 'Está positivo
            gStrParamCanal(intCanal).IndicMax = nUpDowIndMax.Value

        End If

        ' The code equals range index × 2 + reference index; for example, range 1 with reference 0
        ' gives 2. If either list is empty (−1), no branch matches and the previous value stays in
        ' the array.
        If cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0 Then
            gStrParamCanal(intCanal).Tipo_Retrans_PV = 0
        ElseIf cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1 Then
            gStrParamCanal(intCanal).Tipo_Retrans_PV = 1
        ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0 Then
            gStrParamCanal(intCanal).Tipo_Retrans_PV = 2
        ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1 Then
            gStrParamCanal(intCanal).Tipo_Retrans_PV = 3
        End If

        If nUpDwnLHigh.Value < 0 Then 'Está negativo
            gStrParamCanal(intCanal).Tipo_Retrans_LHigh = 65536 - (nUpDwnLHigh.Value * -1)
        Else 'Está positivo
            gStrParamCanal(intCanal).Tipo_Retrans_LHigh = nUpDwnLHigh.Value
        End If

        If nUpDwnLLow.Value < 0 Then 'Está negativo
            gStrParamCanal(intCanal).Tipo_Retrans_LLow = 65536 - (nUpDwnLLow.Value * -1)
        Else 'Está positivo
            gStrParamCanal(intCanal).Tipo_Retrans_LLow = nUpDwnLLow.Value
        End If

        ' An empty list stores 1 and selects item 1, not item 0.
        If cmbRALAutoLocal.SelectedIndex = -1 Then
            'Se nao tem nada, põe o primeiro
            gStrParamCanal(1).Retrans_AutoOuLocal = 1
            cmbRALAutoLocal.SelectedIndex = 1
        Else
            gStrParamCanal(1).Retrans_AutoOuLocal = cmbRALAutoLocal.SelectedIndex
        End If

        If cmdModoRele1.SelectedIndex = -1 Then
            'Se nao tem nada, põe o primeiro
            gStrParamCanal(1).Modo_Rele = 0
            cmdModoRele1.SelectedIndex = 0
        Else
            ' The relay mode packs both relays as relay2 × 2 + relay1; for example, relay 2 on
            ' item 1 and relay 1 on item 0 gives 2. This same calculation is repeated in the next
            ' block.
            If (cmdModoRele2.SelectedIndex = 0) And (cmdModoRele1.SelectedIndex = 0) Then
                gStrParamCanal(1).Modo_Rele = 0
            ElseIf (cmdModoRele2.SelectedIndex = 0) And (cmdModoRele1.SelectedIndex = 1) Then
                gStrParamCanal(1).Modo_Rele = 1
            ElseIf (cmdModoRele2.SelectedIndex = 1) And (cmdModoRele1.SelectedIndex = 0) Then
                gStrParamCanal(1).Modo_Rele = 2
            ElseIf (cmdModoRele2.SelectedIndex = 1) And (cmdModoRele1.SelectedIndex = 1) Then
                gStrParamCanal(1).Modo_Rele = 3
            End If
        End If

        ' This block runs after the previous one and can overwrite its result. If relay 2 is
        ' empty, the mode becomes 0 and relay 2 is set to item 0 even when relay 1 was chosen. The
        ' result is otherwise recomputed from both lists.
        If cmdModoRele2.SelectedIndex = -1 Then
            'Se nao tem nada, põe o primeiro
            gStrParamCanal(1).Modo_Rele = 0
            cmdModoRele2.SelectedIndex = 0
        Else
            If (cmdModoRele2.SelectedIndex = 0) And (cmdModoRele1.SelectedIndex = 0) Then
                gStrParamCanal(1).Modo_Rele = 0
            ElseIf (cmdModoRele2.SelectedIndex = 0) And (cmdModoRele1.SelectedIndex = 1) Then
                gStrParamCanal(1).Modo_Rele = 1
            ElseIf (cmdModoRele2.SelectedIndex = 1) And (cmdModoRele1.SelectedIndex = 0) Then
                gStrParamCanal(1).Modo_Rele = 2
            ElseIf (cmdModoRele2.SelectedIndex = 1) And (cmdModoRele1.SelectedIndex = 1) Then
                gStrParamCanal(1).Modo_Rele = 3
            End If
        End If

        ' These values are one-based while the list index is zero-based: item 0 stores 1 and item
        ' 4 stores 5. An empty list selects item 0, which matches the stored default of 1.
        If cmbCanalInicial.SelectedIndex = -1 Then
            'Se nao tem nada, põe o primeiro
            gStrParamCanal(1).Canal_Inicial = 1
            cmbCanalInicial.SelectedIndex = 0
        Else
            gStrParamCanal(1).Canal_Inicial = cmbCanalInicial.SelectedIndex + 1
        End If

        If cmbVarredura.SelectedIndex = -1 Then
            'Se nao tem nada, põe o primeiro
            gStrParamCanal(1).Tempo_Varredura = 1
            cmbVarredura.SelectedIndex = 0
        Else
            gStrParamCanal(1).Tempo_Varredura = cmbVarredura.SelectedIndex + 1
        End If

        '  Pega os dados dos Alarmes

        If cmbAlarme.SelectedIndex = -1 Then
            'Se nao tem nada, põe o primeiro
            gStrParamAlarm(intCanal, intAlarme).CondAlarme = 3
            ' An empty alarm condition list stores 3 and selects item 3, the same way the sensor
            ' type does.
            cmbAlarme.SelectedIndex = 3
        Else
            gStrParamAlarm(intCanal, intAlarme).CondAlarme = cmbAlarme.SelectedIndex
        End If

        If nUpDowTEspera.Value < 0 Then 'Está negativo
            gStrParamAlarm(intCanal, intAlarme).Espera = 65536 - (nUpDowTEspera.Value * -1)
        Else 'Está positivo
            gStrParamAlarm(intCanal, intAlarme).Espera = nUpDowTEspera.Value

        End If

        If nUpDowHisterese.Value < 0 Then 'Está negativo
            gStrParamAlarm(intCanal, intAlarme).Histerese = 65536 - _
                                           (nUpDowHisterese.Value * -1)
        Else 'Está positivo
            gStrParamAlarm(intCanal, intAlarme).Histerese = nUpDowHisterese.Value
        End If

        If nUpDowSetPoint.Value < 0 Then 'Está negativo
            gStrParamAlarm(intCanal, intAlarme).SetPoint = 65536 - _
                                           (nUpDowSetPoint.Value * -1)
        Else
            gStrParamAlarm(intCanal, intAlarme).SetPoint = nUpDowSetPoint.Value
        End If

        Dim strCell1, strCell2 As String
        strCell1 = "" : strCell2 = ""
        ' Grid row i sets the two alarm outputs of channel i + 1. A grid with 8 rows therefore
        ' writes channels 1 to 8, whatever channel tab is selected.
        For i = 0 To dgViewSaida.Rows.Count - 1
            strCell1 = dgViewSaida.Rows(i).Cells(1).Value
            ' The cell text is compared, ignoring case, against the strings for the current
            ' language (entries 90 and 91 offset by gintLanguage), giving 1 or 2. Any other text,
            ' including an empty cell, gives 0.
            If StrComp(strCell1, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                gStrParamCanal(i + 1).Alarme_1 = 1
            ElseIf StrComp(strCell1, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                gStrParamCanal(i + 1).Alarme_1 = 2
            Else
                gStrParamCanal(i + 1).Alarme_1 = 0
            End If
            strCell2 = dgViewSaida.Rows(i).Cells(2).Value
            If StrComp(strCell2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                gStrParamCanal(i + 1).Alarme_2 = 1
            ElseIf StrComp(strCell2, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                gStrParamCanal(i + 1).Alarme_2 = 2
            Else
                gStrParamCanal(i + 1).Alarme_2 = 0
            End If
        Next

    End Sub

End Class
