' Copies the widget values for the selected channel and alarm into the shared arrays
' gStrParamCanal and gStrParamAlarm, then writes those arrays row by row into the working database
' tables named after the equipment with "_Config" and "_Alarm" appended. The download and upload
' handlers refuse to run while comm polling is active or when bit 1 of gintOnLineStatus is clear;
' otherwise each appends one six-character command to the shared queue gAsyncCmmdSend. The two
' commands differ only in CommandIndex, 3 for download and 11 for upload, and download then also
' refreshes the arrays and tables. cmdOk_Click runs the same array-then-table save before flagging
' a change and closing the form. Sub_AtualizaArrayDM has to run before any recordset loop, because
' those loops copy only what is already in the arrays.
Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a chain of guards before it queues anything: the polling check, the online bit, a
    ''' Yes/No confirmation and a firmware check. Only after all four pass does it append a download
    ''' entry to gAsyncCmmdSend and then save the form values through
    ''' Sub_AtualizaArrayEDataBaseWUI211.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDownload.Click
        'Esta rotina permite ler a configuração de uma placa ligada ao computador
        Dim Buffer As String

        Dim TimeOut As Long
        Dim strConteudoBuffer() As String
        Dim i As Long

        Dim TimeOutTotal As Long

        TimeOutTotal = 0
        TimeOut = 0

        ReDim strConteudoBuffer(5)

        i = 0
        Buffer = ""
        ' While polling is in progress the user gets a message and nothing is queued, so this
        ' command never lands in gAsyncCmmdSend alongside an active poll.
        If gblnIsCommPolling.IsCommPoll = True Then

            ' Messages are looked up by a base number plus gintLanguage, so the same base gives
            ' the text for the current language.
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub

        End If

        'Compara para ver se está online ou não
        If gintOnLineStatus And 1 Then

            ' Called here with True, and again with False on each early exit below. That second
            ' call puts the download menu and toolbar entries back whenever the handler stops
            ' before queuing; once the command is queued, no False call is made here.
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuDownload, , , True, frmMain._tbToolBar_Download, , , True)

            ' Answering No undoes the menu/toolbar call above and leaves without queuing.
            If MsgBox(GetStrings(375 + gintLanguage), vbQuestion + vbYesNo) = vbNo Then

                frmMain.sub_AjustaMenuToolBar(frmMain.MnuDownload, , , False, frmMain._tbToolBar_Download, , , False)

                Exit Sub
            End If


            'Verifica se o sensor é o Level e se a placa é uma "WUI212" ou acima.
            'Obs.: versões anteriores retorna valor 15 inválido (Não Alterar)
            Dim MajorFirmwareVersion As Integer = 0
            Dim MinorFirmwareVersion As Integer = 0
            Dim BuildFirmwareVersion As Integer = 0

            ' The three version numbers are filled through ByRef arguments, and each starts at 0
            ' in case they come back untouched.
            FunGetFirmwareVersion(MajorFirmwareVersion, MinorFirmwareVersion, BuildFirmwareVersion)
            ' Blocks versions below 2.9 only when sensorSignal is 1. For example, 2.8 is blocked
            ' (2 = 2 and 8 < 9), 1.12 is blocked (1 < 2), and 2.9 or 3.0 pass. With any other
            ' sensorSignal, every version passes.
            If (MajorFirmwareVersion < 2 Or (MajorFirmwareVersion = 2 And MinorFirmwareVersion < 9)) And sensorSignal = 1 Then

                MsgBox(GetStrings(633 + gintLanguage), vbInformation)
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuDownload, , , False, frmMain._tbToolBar_Download, , , False)
                Exit Sub

            End If

            Dim intID As Integer

            Dim strEquipamento As String = ""

            Call Sub_GetIDandNomeEqui(intID, strEquipamento)

            ' This value goes into the queue entry's TimeOut field. The upload handler writes the
            ' same 1000 directly.
            TimeOut = 1000

            'Limpando a variável

            ReDim Preserve gAsyncCmmdSend(UBound(gAsyncCmmdSend) + 1)

            ' After the ReDim Preserve above, UBound is the newly added last slot, so the entry is
            ' appended and earlier queued commands stay in place.
            i = UBound(gAsyncCmmdSend)


            'Coloca o comando de download
            Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            ' The frame is gbytID followed by the fixed characters 3, 0, 0, 0, 1, six in all.
            ' Upload builds the identical frame, so CommandIndex is the only field that tells the
            ' two commands apart.
            gAsyncCmmdSend(i).Buffer = Buffer
            gAsyncCmmdSend(i).TimeOut = TimeOut
            gAsyncCmmdSend(i).CommandIndex = 3
            ' Both cyclic-read flags are cleared whenever a one-off command is queued;
            ' cmdUpload_Click clears them the same way.
            gblnStopCyclicRead = False
            gblnIsCyclic = False

            ' Runs after the entry is queued, and copies the current form values into the arrays
            ' and then into the equipment tables.
            Call Sub_AtualizaArrayEDataBaseWUI211()

        End If
    End Sub
    '==============================================================================
    Public Sub Sub_AtualizaArrayEDataBaseWUI211()


        Dim intIndexCanal As Integer
        Dim intIndexAlarme As Integer
        Dim rsConfig As DAO.Recordset
        Dim rsAlarm As DAO.Recordset

        ' Reading SelectedItem.Index requires both tab controls to have a selected tab.
        intIndexCanal = tabConfig.SelectedItem.Index
        intIndexAlarme = tabAlarm.SelectedItem.Index

        Dim intID As Integer

        Dim strEquipamento As String = ""

        ' strEquipamento comes back through a ByRef argument and becomes the table-name prefix. A
        ' name "ABC" opens "ABC_Config" and "ABC_Alarm".
        Call Sub_GetIDandNomeEqui(intID, strEquipamento)

        ' Must come before the recordset loops, so that the arrays they copy from hold the values
        ' now on screen.
        Call Sub_AtualizaArrayDM()

        ' A dynaset is opened because each row is edited in place. Every row in the table is
        ' rewritten, not only the selected channel's row.
        rsConfig = gdbTrab.OpenRecordset(strEquipamento & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' On an empty table the loop is skipped entirely and the recordset is still closed below.
        If Not rsConfig.EOF Then
            Do Until rsConfig.EOF

                rsConfig.Edit()
                ' Each row selects its own array element through its IndexCanal column. That value
                ' must lie within gStrParamCanal's bounds, or the indexing raises an error.
                rsConfig.Fields("TipoSensor").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).TipoSensor
                rsConfig.Fields("Offset").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Offset
                rsConfig.Fields("PDecimal").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).PDecimal
                rsConfig.Fields("Ind_Min").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).IndicMin
                rsConfig.Fields("Ind_Max").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).IndicMax
                rsConfig.Fields("Alarme_1").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Alarme_1
                rsConfig.Fields("Alarme_2").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Alarme_2
                rsConfig.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Tipo_Retrans_PV
                rsConfig.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                rsConfig.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Tipo_Retrans_LLow
                rsConfig.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                rsConfig.Fields("Config_Modo_Reles").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Modo_Rele
                rsConfig.Fields("Tempo_Varredura").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Tempo_Varredura
                rsConfig.Fields("Canal_Inicial").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Canal_Inicial
                ' Update commits the edit before MoveNext. In DAO, moving off an edited record
                ' without Update discards its changes.
                rsConfig.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                rsConfig.MoveNext()
            Loop
        End If
        rsConfig.Close()

        rsAlarm = gdbTrab.OpenRecordset(strEquipamento & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsAlarm.EOF Then
            Do Until rsAlarm.EOF
                rsAlarm.Edit()
                ' Alarm rows are keyed by the pair (IndexCanal, Alarme), which must match the two
                ' dimensions of gStrParamAlarm.
                rsAlarm.Fields("Histerese").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).Histerese
                rsAlarm.Fields("Cond_Alarme").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).CondAlarme
                rsAlarm.Fields("Espera").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).Espera
                rsAlarm.Fields("SetPoint").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).SetPoint
                rsAlarm.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                rsAlarm.MoveNext()
            Loop
        End If
        rsAlarm.Close()

    End Sub
    '==============================================================================
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim intIndexCanal As Integer
        Dim intIndexAlarme As Integer
        Dim rsConfig As DAO.Recordset
        Dim rsAlarm As DAO.Recordset

        intIndexCanal = tabConfig.SelectedItem.Index
        intIndexAlarme = tabAlarm.SelectedItem.Index

        ' Arrays are refreshed before the tables are touched, for the same reason as in
        ' Sub_AtualizaArrayEDataBaseWUI211.
        Call Sub_AtualizaArrayDM()

        Dim intID As Integer

        Dim strEquipamento As String = ""

        Call Sub_GetIDandNomeEqui(intID, strEquipamento)

        ' Copies the same columns as Sub_AtualizaArrayEDataBaseWUI211, so any change to the table
        ' columns has to be made in both places.
        rsConfig = gdbTrab.OpenRecordset(strEquipamento & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsConfig.EOF Then
            Do Until rsConfig.EOF

                rsConfig.Edit()
                rsConfig.Fields("TipoSensor").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).TipoSensor
                rsConfig.Fields("Offset").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Offset
                rsConfig.Fields("PDecimal").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).PDecimal
                rsConfig.Fields("Ind_Min").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).IndicMin
                rsConfig.Fields("Ind_Max").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).IndicMax
                rsConfig.Fields("Alarme_1").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Alarme_1
                rsConfig.Fields("Alarme_2").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Alarme_2
                rsConfig.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Tipo_Retrans_PV
                rsConfig.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                rsConfig.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Tipo_Retrans_LLow
                rsConfig.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                rsConfig.Fields("Config_Modo_Reles").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Modo_Rele
                rsConfig.Fields("Tempo_Varredura").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Tempo_Varredura
                rsConfig.Fields("Canal_Inicial").Value = gStrParamCanal(rsConfig.Fields("IndexCanal").Value).Canal_Inicial
                rsConfig.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                rsConfig.MoveNext()
            Loop
        End If
        rsConfig.Close()

        rsAlarm = gdbTrab.OpenRecordset(strEquipamento & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsAlarm.EOF Then
            Do Until rsAlarm.EOF
                rsAlarm.Edit()
                rsAlarm.Fields("Histerese").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).Histerese
                rsAlarm.Fields("Cond_Alarme").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).CondAlarme
                rsAlarm.Fields("Espera").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).Espera
                rsAlarm.Fields("SetPoint").Value = gStrParamAlarm(rsAlarm.Fields("IndexCanal").Value, rsAlarm.Fields("Alarme").Value).SetPoint
                rsAlarm.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                rsAlarm.MoveNext()
            Loop
        End If
        rsAlarm.Close()



        ' The change indicator is set only when a file is currently opened or saved.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then

            frmMain.Sub_IndicarMudanca(True)

        End If

        ' Set before Me.Close so that any code running while the form closes already sees it as
        ' True.
        fblnVemDoOk = True
        Me.Close()

    End Sub
    '==============================================================================
    Public Sub cmdUpload_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdUpload.Click

        'Esta rotina permite gravar a configuração de uma placa ligada ao computador
        Dim Buffer As String

        Dim i As Long

        i = 0
        Buffer = ""
        ' Same polling guard as the download handler: a message is shown and nothing is queued.
        If gblnIsCommPolling.IsCommPoll = True Then

            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub

        End If


        'Compara para ver se está online ou não
        If gintOnLineStatus And 1 Then


            'Limpando a variável
            Dim intID As Integer
            Dim strEquipamento As String = ""
            Call Sub_GetIDandNomeEqui(intID, strEquipamento)

            ' Grows the queue by one, and j below then points at the new last slot.
            ReDim Preserve gAsyncCmmdSend(UBound(gAsyncCmmdSend) + 1)

            Dim j As Long
            j = UBound(gAsyncCmmdSend)

            'Coloca o comando de upload
            Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            ' Same frame and timeout as download, with CommandIndex 11 instead of 3. No array or
            ' table refresh follows here.
            gAsyncCmmdSend(j).Buffer = Buffer
            gAsyncCmmdSend(j).TimeOut = 1000
            gAsyncCmmdSend(j).CommandIndex = 11
            gblnStopCyclicRead = False
            gblnIsCyclic = False

        End If

    End Sub
    '==============================================================================
    Public Sub Sub_AtualizaArrayDM()
        'Subrotina auxiliar para a rotina que permite gravar a configuração
        'de uma placa ligada ao computador
        Dim Canal As Integer
        ' Reads every widget into the arrays. Unselected combo boxes are given a default value and
        ' the matching item is selected, so the screen and the arrays agree afterwards.
        Dim Alarme As Integer
        Dim blnValorMenorQueZero As Boolean

        With Me
            ' Canal and Alarme are the 1-based tab indices, and they select the gStrParamCanal and
            ' gStrParamAlarm elements written below.
            Canal = .tabConfig.SelectedItem.Index
            Alarme = .tabAlarm.SelectedItem.Index

            'Canal A Ser Copiado Para "Copiar Canal"
            fintCanalCopiado = CShort(Canal)

            'Alarme A Ser Copiado Para "Copiar Alarme"
            fintAlarmeCopiado = CShort(Alarme)

            'Aba Configuração
            '====================================================================================================================================
            'Caixa de Combinação Tipo do Sensor do Canal
            If .cmbTipoSensor.SelectedIndex = -1 Then
                ' With no sensor type chosen, 15 is stored and item 15 is selected to match.
                gStrParamCanal(Canal).TipoSensor = 15
                .cmbTipoSensor.SelectedIndex = 15
            Else
                gStrParamCanal(Canal).TipoSensor = .cmbTipoSensor.SelectedIndex
            End If

            'Caixa De Texto Ofset do canal
            If .nUpDowOffSet.Value < 0 Then
                blnValorMenorQueZero = True
            Else
                blnValorMenorQueZero = False
            End If

            ' Negative values are stored as 16-bit two's complement by adding them to 65536. For
            ' example, -5 becomes 65536 - 5 = 65531 and 0 stays 0, so every value fits in an
            ' unsigned 16-bit range.
            If blnValorMenorQueZero = True Then
                gStrParamCanal(Canal).Offset = 65536 - (.nUpDowOffSet.Value * -1)
            Else
                gStrParamCanal(Canal).Offset = .nUpDowOffSet.Value
            End If


            'Caixa De Combinação Ponto Decimal
            If .cmbPontoDecimal.SelectedIndex = -1 Then
                ' With no decimal point chosen, 0 is stored and the first item is selected.
                gStrParamCanal(Canal).PDecimal = 0
                .cmbPontoDecimal.SelectedIndex = 0
            Else
                gStrParamCanal(Canal).PDecimal = .cmbPontoDecimal.SelectedIndex
            End If

            'Caixa de Ponto do Indic de Min do canal
            If .nUpDowIndMin.Value < 0 Then
                blnValorMenorQueZero = True
            Else
                blnValorMenorQueZero = False
            End If

            If blnValorMenorQueZero = True Then
                ' Same encoding as Offset. For example, an indicator minimum of -100 is stored as
                ' 65436.
                gStrParamCanal(Canal).IndicMin = 65536 - (.nUpDowIndMin.Value * -1)
            Else
                gStrParamCanal(Canal).IndicMin = .nUpDowIndMin.Value
            End If

            'Caixa de Texto Ind Max do canal
            If .nUpDowIndMax.Value < 0 Then
                blnValorMenorQueZero = True
            Else
                blnValorMenorQueZero = False
            End If

            If blnValorMenorQueZero = True Then
                gStrParamCanal(Canal).IndicMax = 65536 - (.nUpDowIndMax.Value * -1)
            Else
                gStrParamCanal(Canal).IndicMax = .nUpDowIndMax.Value
            End If

            'Combobox Tipo de Retransmissão
            If .cmbTRFaixa.SelectedIndex = 0 And .cmbTRReferencia.SelectedIndex = 0 Then
                ' Encodes Faixa * 2 + Referencia. For example, Faixa 1 with Referencia 0 gives 2.
                ' If either box has no selection, no branch matches and the previous value stays.
                gStrParamCanal(Canal).Tipo_Retrans_PV = 0
            ElseIf .cmbTRFaixa.SelectedIndex = 0 And .cmbTRReferencia.SelectedIndex = 1 Then
                gStrParamCanal(Canal).Tipo_Retrans_PV = 1
            ElseIf .cmbTRFaixa.SelectedIndex = 1 And .cmbTRReferencia.SelectedIndex = 0 Then
                gStrParamCanal(Canal).Tipo_Retrans_PV = 2
            ElseIf .cmbTRFaixa.SelectedIndex = 1 And .cmbTRReferencia.SelectedIndex = 1 Then
                gStrParamCanal(Canal).Tipo_Retrans_PV = 3
            End If

            'Caixa de Texto Tipo Retrans LHigh
            If .nUpDwnLHigh.Value < 0 Then
                blnValorMenorQueZero = True
            Else
                blnValorMenorQueZero = False
            End If

            If blnValorMenorQueZero = True Then
                ' Same 65536 encoding for the retransmission high limit.
                gStrParamCanal(Canal).Tipo_Retrans_LHigh = 65536 - (.nUpDwnLHigh.Value * -1)
            Else
                gStrParamCanal(Canal).Tipo_Retrans_LHigh = .nUpDwnLHigh.Value
            End If
            'Caixa de Texto Tipo Retrans LLow
            If .nUpDwnLLow.Value < 0 Then
                blnValorMenorQueZero = True
            Else
                blnValorMenorQueZero = False
            End If

            If blnValorMenorQueZero = True Then
                ' Same 65536 encoding for the retransmission low limit.
                gStrParamCanal(Canal).Tipo_Retrans_LLow = 65536 - (.nUpDwnLLow.Value * -1)
            Else
                gStrParamCanal(Canal).Tipo_Retrans_LLow = .nUpDwnLLow.Value
            End If

            'Caixa de Combinação Retrs.Autom./Local
            If .cmbRALAutoLocal.SelectedIndex = -1 Then
                ' From here through Tempo_Varredura the values are written to element 1, whatever
                ' channel is selected. With no selection, 1 is stored and item 1 is selected.
                gStrParamCanal(1).Retrans_AutoOuLocal = 1
                .cmbRALAutoLocal.SelectedIndex = 1
            Else
                gStrParamCanal(1).Retrans_AutoOuLocal = .cmbRALAutoLocal.SelectedIndex
            End If

            'Caixa de Combinação Configuração Modo Relés
            If .cmdModoRele1.SelectedIndex = -1 Then
                ' Modo_Rele encodes Rele2 * 2 + Rele1. For example, Rele2 1 with Rele1 0 gives 2.
                ' An empty cmdModoRele1 stores 0 and selects its first item.
                gStrParamCanal(1).Modo_Rele = 0
                .cmdModoRele1.SelectedIndex = 0
            ElseIf .cmdModoRele2.SelectedIndex = 0 And .cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 0
            ElseIf .cmdModoRele2.SelectedIndex = 0 And .cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 1
            ElseIf .cmdModoRele2.SelectedIndex = 1 And .cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 2
            ElseIf .cmdModoRele2.SelectedIndex = 1 And .cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 3
            End If

            ' Repeats the mapping after checking cmdModoRele2. When both boxes have a selection,
            ' both blocks give the same value. When cmdModoRele2 has none, this block stores 0 and
            ' selects its first item.
            If .cmdModoRele2.SelectedIndex = -1 Then
                gStrParamCanal(1).Modo_Rele = 0
                .cmdModoRele2.SelectedIndex = 0
            ElseIf .cmdModoRele2.SelectedIndex = 0 And .cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 0
            ElseIf .cmdModoRele2.SelectedIndex = 0 And .cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 1
            ElseIf .cmdModoRele2.SelectedIndex = 1 And .cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 2
            ElseIf .cmdModoRele2.SelectedIndex = 1 And .cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 3
            End If

            'Caixa de Combinação Canal Inicial
            If .cmbCanalInicial.SelectedIndex = -1 Then
                ' Stored 1-based, so list item 0 becomes 1 and item 3 becomes 4. With no
                ' selection, 1 is stored and item 0 is selected.
                gStrParamCanal(1).Canal_Inicial = 1
                .cmbCanalInicial.SelectedIndex = 0
            Else
                gStrParamCanal(1).Canal_Inicial = .cmbCanalInicial.SelectedIndex + 1
            End If

            'Caixa de Combinação Tempo de Varredura
            If .cmbVarredura.SelectedIndex = -1 Then
                ' Same 1-based rule as Canal_Inicial: item 0 is stored as 1.
                gStrParamCanal(1).Tempo_Varredura = 1
                .cmbVarredura.SelectedIndex = 0
            Else
                gStrParamCanal(1).Tempo_Varredura = .cmbVarredura.SelectedIndex + 1
            End If

            'Aba Alarme
            '====================================================================================================================================
            'Caixa de Combinação Condição do Alarme
            If .cmbAlarme.SelectedIndex = -1 Then
                ' With no alarm condition chosen, 3 is stored and item 3 is selected.
                gStrParamAlarm(Canal, Alarme).CondAlarme = 3
                .cmbAlarme.SelectedIndex = 3
            Else
                gStrParamAlarm(Canal, Alarme).CondAlarme = .cmbAlarme.SelectedIndex
            End If

            'CaixadeTextoEspera
            If .nUpDowTEspera.Value < 0 Then
                blnValorMenorQueZero = True
            Else
                blnValorMenorQueZero = False
            End If

            If blnValorMenorQueZero = True Then
                ' Same 65536 encoding, narrowed with CInt. For example, -1 becomes 65535.
                gStrParamAlarm(Canal, Alarme).Espera = CInt(65536 - (.nUpDowTEspera.Value * -1))
            Else
                gStrParamAlarm(Canal, Alarme).Espera = CInt(.nUpDowTEspera.Value)
            End If

            'Caixa de Texto Histerese
            If .nUpDowHisterese.Value < 0 Then
                blnValorMenorQueZero = True
            Else
                blnValorMenorQueZero = False
            End If

            If blnValorMenorQueZero = True Then
                ' Same 65536 encoding for hysteresis.
                gStrParamAlarm(Canal, Alarme).Histerese = 65536 - (.nUpDowHisterese.Value * -1)
            Else
                gStrParamAlarm(Canal, Alarme).Histerese = .nUpDowHisterese.Value
            End If

            'Caixa de Texto SetPoint
            If .nUpDowSetPoint.Value < 0 Then
                blnValorMenorQueZero = True
            Else
                blnValorMenorQueZero = False
            End If

            If blnValorMenorQueZero = True Then
                ' Same 65536 encoding for the set point.
                gStrParamAlarm(Canal, Alarme).SetPoint = 65536 - (.nUpDowSetPoint.Value * -1)
            Else
                gStrParamAlarm(Canal, Alarme).SetPoint = .nUpDowSetPoint.Value
            End If

            Dim strValor1 As String = ""
            Dim strValor2 As String = ""

            'Aba RL
            Dim intAux01 As Integer

            ' Writes every channel, not just the selected one: grid row r maps to channel r + 1,
            ' so row 0 becomes channel 1. The number of grid rows must not exceed gStrParamCanal's
            ' upper bound.
            For intAux01 = 0 To .dgViewSaida.Rows.Count - 1 'Para Linhas ( Verifica )
                strValor1 = CStr(.dgViewSaida.Rows(intAux01).Cells(1).Value)
                ' The cell text is compared case-insensitively with localized strings 90 and 91,
                ' giving 1 or 2. Any other text, including an empty cell (CStr of Nothing gives
                ' ""), gives 0.
                If StrComp(strValor1, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                    gStrParamCanal(intAux01 + 1).Alarme_1 = 1
                ElseIf StrComp(strValor1, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                    gStrParamCanal(intAux01 + 1).Alarme_1 = 2
                Else
                    gStrParamCanal(intAux01 + 1).Alarme_1 = 0
                End If
                strValor2 = CStr(.dgViewSaida.Rows(intAux01).Cells(2).Value)
                ' Column 2 is decoded by the same rule into Alarme_2.
                If StrComp(strValor2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                    gStrParamCanal(intAux01 + 1).Alarme_2 = 1
                ElseIf StrComp(strValor2, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                    gStrParamCanal(intAux01 + 1).Alarme_2 = 2
                Else
                    gStrParamCanal(intAux01 + 1).Alarme_2 = 0
                End If
            Next

        End With


    End Sub

End Class
