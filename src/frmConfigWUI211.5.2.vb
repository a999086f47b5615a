' Sets up and runs the configuration form of a multi-channel device: it fills tabs, lists and the
' alarm grid from language strings and DAO recordsets, and moves values between the controls and
' the shared arrays gStrParamCanal and gStrParamAlarm. Sub_InicializaForm drives setup: it reads
' the equipment row, trims tabs, copies tables, refills lists, loads or defaults the parameters,
' and then builds the grid. The BeforeClick handlers store the values shown for the channel or
' alarm tab being left, and tabAlarm's ClickEvent loads the values of the newly chosen alarm. The
' equipment id sets how many channels each list, loop and grid covers. Load enables the relay mode
' group by firmware version.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form
#Region "Código gerado pelo Windows Form Designer "
#End Region

    ''' <summary>
    ''' Reapplies every caption and list text for the current language; each text is GetStrings(base
    ''' + gintLanguage), so gintLanguage shifts every base index into one language's block.
    ''' Sub_InicializaForm calls this first and then refills cmbTRReferencia and cmbRALAutoLocal
    ''' itself, so those two lists end up with its later contents.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmConfigWUI211()


        Dim tmpGI As Short
        'UPGRADE_WARNING: TabStrip propriedade tabConfig.Tabs.Count tem um novo comportamento. Clique aqui p/ obter mais infor.: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        For tmpGI = 1 To tabConfig.Tabs.Count
            ' Tabs are 1-based, so tab n reads string 199 + n: with gintLanguage 0 the first tab
            ' shows string 200 and the tenth string 209.
            tabConfig.Tabs.Item(tmpGI).Caption = GetStrings(199 + tmpGI + gintLanguage)
        Next
        'UPGRADE_WARNING: TabStrip propriedade tabAlarm.Tabs.Count tem um novo comportamento. Clique aqui p/ obter mais infor.: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        For tmpGI = 1 To tabAlarm.Tabs.Count
            ' Alarm tab n reads string 11 + n, so two alarm tabs show strings 12 and 13.
            tabAlarm.Tabs.Item(tmpGI).Caption = GetStrings(11 + tmpGI + gintLanguage)
        Next

        'Aba Config
        fraInput.Text = GetStrings(41 + gintLanguage)
        lblTipoSensor.Text = GetStrings(42 + gintLanguage)
        lblOffset.Text = GetStrings(43 + gintLanguage)
        lblPontoDecimal.Text = GetStrings(44 + gintLanguage)
        lblIndicMax.Text = GetStrings(45 + gintLanguage)
        lblIndicacaoMin.Text = GetStrings(46 + gintLanguage)
        lblCondAlarme.Text = GetStrings(48 + gintLanguage) & ":"
        lblHisterese.Text = GetStrings(49 + gintLanguage) & ":"
        lblTempoEspera.Text = GetStrings(50 + gintLanguage) & ":"
        lblSetPoint.Text = GetStrings(51 + gintLanguage) & ":"
        gbSaida.Text = GetStrings(52 + gintLanguage)
        cmdDownload.Text = GetStrings(53 + gintLanguage)
        cmdUpload.Text = GetStrings(54 + gintLanguage)
        cmdOk.Text = GetStrings(56 + gintLanguage)

        gbTipoRetransmissao.Text = GetStrings(14 + gintLanguage)
        gbRRemotaLocal.Text = GetStrings(15 + gintLanguage)
        gbRetransAutLoc.Text = GetStrings(16 + gintLanguage)
        lblCanalInicial.Text = GetStrings(17 + gintLanguage) & ":"
        lblVarredura.Text = GetStrings(18 + gintLanguage) & ":"
        cmbTRReferencia.Items.Clear()
        cmbTRReferencia.Items.Add(GetStrings(19 + gintLanguage))
        cmbTRReferencia.Items.Add(GetStrings(20 + gintLanguage))
        cmbRALAutoLocal.Items.Clear()
        cmbRALAutoLocal.Items.Add(GetStrings(21 + gintLanguage))
        cmbRALAutoLocal.Items.Add(GetStrings(22 + gintLanguage))
        cmbRALAutoLocal.Items.Add(GetStrings(23 + gintLanguage))
        'BUG 205
        'Update 16/06/2005
        cmdModoRele1.Items.Clear()
        ' The relay mode texts are fixed and do not follow the language; the order gives Manual
        ' index 0 and Automatico index 1.
        cmdModoRele1.Items.Add("Manual")
        cmdModoRele1.Items.Add("Automatico")

        cmdModoRele2.Items.Clear()
        cmdModoRele2.Items.Add("Manual")
        cmdModoRele2.Items.Add("Automatico")
        ' Fim do Update 16/06/2005

        Dim intIdEquip As Integer
        Dim strIdEquip As String
        intIdEquip = 0
        strIdEquip = ""
        Call Sub_GetIDandNomeEqui(intIdEquip, strIdEquip)

        ' For id 1 the loop runs but adds nothing, because only id 6 passes the inner test; id 6
        ' gets ten channel entries, ids 2 and 5 sixteen, and any other id none.
        Select Case intIdEquip
            Case 1, 6
                For tmpGI = 1 To 10
                    'bug afc 31
                    If intIdEquip = 6 Then
                        cmbRALAutoLocal.Items.Add(GetStrings(94 + gintLanguage) & " " & CStr(tmpGI))
                    End If
                Next
            Case 2, 5
                For tmpGI = 1 To 16
                    cmbRALAutoLocal.Items.Add(GetStrings(94 + gintLanguage) & " " & CStr(tmpGI))
                Next
        End Select

        'Aba output
        dgViewSaida.Columns(0).HeaderText = GetStrings(94 + gintLanguage)
        dgViewSaida.Columns(1).HeaderText = GetStrings(95 + gintLanguage)
        dgViewSaida.Columns(2).HeaderText = GetStrings(96 + gintLanguage)
        ' Items 0 to 2 of both alarm columns are overwritten in place rather than added, so each
        ' column must already hold three items; the order matches the 0, 1, other mapping in
        ' Sub_AtualizaGridAlarme.
        Alarme_1.Items.Item(0) = GetStrings(89 + gintLanguage)
        Alarme_1.Items.Item(1) = GetStrings(90 + gintLanguage)
        Alarme_1.Items.Item(2) = GetStrings(91 + gintLanguage)

        Alarme_2.Items.Item(0) = GetStrings(89 + gintLanguage)
        Alarme_2.Items.Item(1) = GetStrings(90 + gintLanguage)
        Alarme_2.Items.Item(2) = GetStrings(91 + gintLanguage)

        dgViewSaida.Update()

    End Sub
    ''' <summary>
    ''' Stores the current values through Sub_AtualizaArrayDM before the language changes, then
    ''' clears the highlight of the selected config tab; a config tab must be selected, since
    ''' SelectedItem is read.
    ''' </summary>
    Public Sub Sub_AtualizaArrayAntesTrocarLingua()
        Call Sub_AtualizaArrayDM()

        tabConfig.Tabs.Item(tabConfig.SelectedItem.Index).HighLighted = False
    End Sub

    ''' <summary>
    ''' Offline (status 0) it exits before querying the device, leaving gbModoRele as the designer
    ''' set it. Otherwise relay mode is enabled from firmware 2.8.8 on: 3.0.0 passes the first test,
    ''' 2.9.0 the second, 2.8.8 the third, while 2.8.7 or 2.7.9 disables the group.
    ''' </summary>
    Public Sub frmConfigWUI211_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim lintMajor As Integer
        Dim lintMinor As Integer
        Dim lintRevision As Integer
        'BUG 179
        lintMajor = 0
        lintMinor = 0
        lintRevision = 0
        'Update 16/06/2005
        If gintOnLineStatus = 0 Then Exit Sub
        FunGetFirmwareVersion(lintMajor, lintMinor, lintRevision)
        If lintMajor > 2 Or _
            (lintMajor = 2 And lintMinor > 8) Or _
            (lintMajor = 2 And lintMinor = 8 And lintRevision >= 8) Then
            'BUG 179
            gbModoRele.Enabled = True
        Else
            gbModoRele.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Order matters here: texts are set first, then the equipment is read, tables are copied,
    ''' lists filled and parameters loaded or defaulted, and only then is the grid built, because
    ''' the grid reads gStrParamCanal.
    ''' </summary>
    Public Sub Sub_InicializaForm()
        Dim strSQL As String
        Dim rsTrab As DAO.Recordset
        Dim rs1 As DAO.Recordset
        Dim rs2 As DAO.Recordset
        Dim intIDEquipamento As Short
        Dim strNomeEquipamento As String
        Dim strIdioma As String
        Dim intCont As Integer

        strSQL = vbNullString
        intIDEquipamento = 0
        strNomeEquipamento = vbNullString
        ' Only bit 0 is tested, so status 1 or 3 enables upload and download while 0 or 2 disables
        ' them.
        If gintOnLineStatus And &H1 Then
            cmdUpload.Enabled = True
            cmdDownload.Enabled = True
        Else
            cmdUpload.Enabled = False
            cmdDownload.Enabled = False
        End If
        ' The grid must be emptied here because Sub_AtualizaGridAlarme only appends rows.
        dgViewSaida.Rows.Clear()

        Call Sub_AtualizaLinguafrmConfigWUI211()
        ' strIdioma is appended to NomeSensor and CondAlarme below to choose the language column
        ' of each table.
        strIdioma = GetStrings(392 + gintLanguage)


        strSQL = "SELECT * FROM Equipamento ; "

        rsTrab = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Only the first Equipamento row is read; an empty table leaves id 0 and an empty name, so
        ' the id-based loops below add nothing. A row with Nome X and Versao 2 gives gstrEquip
        ' "X/V2".
        If rsTrab.EOF = False Then
            intIDEquipamento = rsTrab.Fields("EqId").Value
            strNomeEquipamento = rsTrab.Fields("Nome").Value
            gstrEquip = rsTrab.Fields("Nome").Value & "/V" & rsTrab.Fields("Versao").Value
        End If
        rsTrab.Close()

        Select Case intIDEquipamento
            Case 1, 6
                ' For ten-channel ids, tabs 16 down to 11 are removed from the end backwards, so
                ' each removal leaves the lower indices in place; the Count > 10 test keeps a
                ' second call from removing more tabs.
                If tabConfig.Tabs.Count > 10 Then
                    For intCont = 16 To 11 Step -1
                        tabConfig.Tabs.Remove(intCont)
                    Next
                End If
        End Select

        'Modbus
        strSQL = vbNullString
        strSQL = strNomeEquipamento & "_Modbus"
        ' The Modbus table is copied from gdbConst into the work database only while the
        ' monitoring button is unchecked and the device is offline; the alarm report table below
        ' is copied on every call. Each table name is the equipment name plus a suffix, passed as
        ' both source and target name.
        If frmMain._tbToolBar_Monitoracao.Checked = False And _
            gintOnLineStatus = 0 Then
            Call ModSub_CopiaTabela(strSQL, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strSQL)
        End If

        'Alarms List 
        strSQL = strNomeEquipamento & "_AlarmeReport"
        Call ModSub_CopiaTabela(strSQL, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strSQL)

        'inclui o nome do equipamento no form
        Me.Text = "Garravel" + "  " + "[" + gstrEquip + "]"
        'stBarLblEquip
        frmMain.stBarLblEquip.Text = gstrEquip

        cmbTipoSensor.Items.Clear()

        ' The id is joined into the SQL text, and sensor names are listed in recordset order.
        strSQL = "SELECT * FROM [Equip_Detail] " & "WHERE Index = " & intIDEquipamento & "  "

        rs2 = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs2.EOF = False Then
            Do While rs2.EOF = False
                cmbTipoSensor.Items.Add(rs2.Fields("NomeSensor" & strIdioma).Value)
                rs2.MoveNext()
            Loop
        End If
        rs2.Close()


        cmbPontoDecimal.Items.Clear()

        strSQL = "SELECT * FROM Ponto_Decimal ; "

        rs1 = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs1.EOF = False Then
            Do While rs1.EOF = False
                Me.cmbPontoDecimal.Items.Add(rs1.Fields("Formato").Value)
                rs1.MoveNext()
            Loop
        End If
        rs1.Close()

        ' CAlarme rows fill cmbAlarme in order, and tabAlarm_BeforeClick stores the selected index
        ' as CondAlarme, so the default 3 means the fourth row.
        strSQL = "SELECT * FROM CAlarme ; "

        cmbAlarme.Items.Clear()
        rsTrab = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsTrab.EOF = False Then
            Do While rsTrab.EOF = False
                cmbAlarme.Items.Add(rsTrab.Fields("CondAlarme" & strIdioma).Value)
                rsTrab.MoveNext()
            Loop
        End If
        rsTrab.Close()

        'aba retransmissao

        cmbTRFaixa.Items.Clear()
        cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
        cmbTRFaixa.Items.Add("4-20 mA/2-10 V")

        cmbTRReferencia.Items.Clear()
        ' These entries replace the ones set by the language routine, using strings 18 and 19.
        cmbTRReferencia.Items.Add(GetStrings(18 + gintLanguage))
        cmbTRReferencia.Items.Add(GetStrings(19 + gintLanguage))
        'Ctrl 07
        nUpDwnLHigh.Enabled = False
        nUpDwnLLow.Enabled = False

        'aba Remota Local Auto
        cmbRALAutoLocal.Items.Clear()
        cmbRALAutoLocal.Items.Add(GetStrings(20 + gintLanguage))
        cmbRALAutoLocal.Items.Add(GetStrings(21 + gintLanguage))
        'Update 16/06/2005
        cmdModoRele1.Items.Clear()
        cmdModoRele1.Items.Add("Manual")
        cmdModoRele1.Items.Add("Automatico")

        cmdModoRele2.Items.Clear()
        cmdModoRele2.Items.Add("Manual")
        cmdModoRele2.Items.Add("Automatico")
        ' Fim do Update 16/06/2005

        cmbRALAutoLocal.Items.Add(GetStrings(22 + gintLanguage))

        'Update 16/06/2005
        'A partir do firmware 2.8 pode-se configurar
        'qual canal está controlando os relés
        cmbCanalInicial.Items.Clear()

        ' cmbCanalInicial gets 1 to 10 for ids 1 and 6 and 1 to 16 for ids 2 and 5; string 93
        ' channel entries go into cmbRALAutoLocal only for ids 6, 2 and 5.
        Select Case intIDEquipamento
            Case 1, 6
                For intCont = 1 To 10
                    cmbCanalInicial.Items.Add(intCont)
                    If intIDEquipamento = 6 Then
                        cmbRALAutoLocal.Items.Add(GetStrings(93 + gintLanguage) & " " & CStr(intCont))
                    End If
                Next
            Case 2, 5
                For intCont = 1 To 16
                    cmbCanalInicial.Items.Add(intCont)
                    cmbRALAutoLocal.Items.Add(GetStrings(93 + gintLanguage) & " " & CStr(intCont))
                Next
        End Select

        cmbVarredura.Items.Clear()
        For intCont = 1 To 10
            cmbVarredura.Items.Add(intCont)
        Next
        'FIm do Update 16/06/2005

        If gblnIsChanged = False Then
            ' Skipped while gblnIsChanged is True, so the arrays keep their current values.
            Call Mod_Sub_AtualizarArrayConfigAlarm()
        End If


        'Inicializar Parametros
        If gintFlagControl = 0 Then
            ' Defaults are written only when gintFlagControl is 0; otherwise the existing arrays
            ' stay.
            Call Sub_InicializaPrms()
        End If

        Call Sub_AtualizaGridAlarme()

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)


    End Sub

    ''' <summary>
    ''' Appends one row per channel with its label and the texts of its two alarm states; it never
    ''' clears the grid, so a caller must clear it first or rows repeat.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarme()

        Dim strItens As String
        Dim CanalAux As Integer
        Dim fint_contFor As Integer
        Dim strEstadoAl1 As String
        Dim strEstadoAl2 As String
        strItens = ""
        fint_contFor = 0
        CanalAux = 0
        strEstadoAl1 = ""
        strEstadoAl2 = ""
        Dim intIdEquip As Integer
        Dim strIdEquip As String
        intIdEquip = 0
        strIdEquip = ""
        Call Sub_GetIDandNomeEqui(intIdEquip, strIdEquip)

        ' Id 5 gives 16 channels and ids 1 and 6 give 10; any other id, including 0 from an empty
        ' table, leaves 0 and adds no rows.
        Select Case intIdEquip
            Case 1, 6
                CanalAux = 10
            Case 5
                CanalAux = 16
        End Select


        For fint_contFor = 1 To CanalAux

            ' DoEvents on every row lets paint and input events run during the fill, so those
            ' handlers can run before the grid is complete.
            System.Windows.Forms.Application.DoEvents()

            ' State 0 maps to string 89, 1 to string 90, and any other value to string 91.
            If gStrParamCanal(fint_contFor).Alarme_1 = 0 Then
                strEstadoAl1 = GetStrings(89 + gintLanguage)
            ElseIf gStrParamCanal(fint_contFor).Alarme_1 = 1 Then
                strEstadoAl1 = GetStrings(90 + gintLanguage)
            Else
                strEstadoAl1 = GetStrings(91 + gintLanguage)
            End If

            If gStrParamCanal(fint_contFor).Alarme_2 = 0 Then
                strEstadoAl2 = GetStrings(89 + gintLanguage)
            ElseIf gStrParamCanal(fint_contFor).Alarme_2 = 1 Then
                strEstadoAl2 = GetStrings(90 + gintLanguage)
            Else
                strEstadoAl2 = GetStrings(91 + gintLanguage)
            End If

            ' No separator is added, so channel 3 gives the label text followed directly by 3.
            strItens = GetStrings(92 + gintLanguage) & CStr(fint_contFor)

            Dim arr(2) As String

            ' Set the array of elements to use as items.

            arr(0) = strItens
            arr(1) = strEstadoAl1
            arr(2) = strEstadoAl2

            ' Add the items by creating the array.
            Me.dgViewSaida.Rows.Add(arr)

        Next

        'Update 06.2005
        Me.dgViewSaida.Columns(0).ReadOnly = True
        'Fim do Update 06.2005


    End Sub

    ''' <summary>
    ''' Saves the controls into gStrParamAlarm(channel, alarm) for the alarm tab being left; both
    ''' indices are the 1-based positions of the selected tabConfig and tabAlarm tabs.
    ''' </summary>
    Private Sub tabAlarm_BeforeClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComctlLib.ITabStripEvents_BeforeClickEvent) Handles tabAlarm.BeforeClick
        Dim intCanal As Short
        Dim intAlarm As Short

        intCanal = tabConfig.SelectedItem.Index
        intAlarm = tabAlarm.SelectedItem.Index

        ' With nothing selected it stores 3 and selects item 3, the same default
        ' Sub_InicializaPrms writes.
        If cmbAlarme.SelectedIndex = -1 Then
            gStrParamAlarm(intCanal, intAlarm).CondAlarme = 3
            cmbAlarme.SelectedIndex = 3
        Else
            gStrParamAlarm(intCanal, intAlarm).CondAlarme = cmbAlarme.SelectedIndex
        End If

        If (nUpDowTEspera.Value < 0) Then
            ' Negative values are stored as 16-bit two's complement: -5 becomes 65536 - 5 = 65531,
            ' and values of 0 or more are stored unchanged.
            gStrParamAlarm(intCanal, intAlarm).Espera = 65536 - (nUpDowTEspera.Value * -1)
        Else
            gStrParamAlarm(intCanal, intAlarm).Espera = nUpDowTEspera.Value
        End If

        If (nUpDowHisterese.Value < 0) Then
            gStrParamAlarm(intCanal, intAlarm).Histerese = (65536 - (nUpDowHisterese.Value * -1))
        Else
            gStrParamAlarm(intCanal, intAlarm).Histerese = nUpDowHisterese.Value
        End If

        If (nUpDowSetPoint.Value < 0) Then
            gStrParamAlarm(intCanal, intAlarm).SetPoint = (65536 - (nUpDowSetPoint.Value * -1))
        Else
            gStrParamAlarm(intCanal, intAlarm).SetPoint = nUpDowSetPoint.Value
        End If

    End Sub


    ''' <summary>
    ''' Reverses BeforeClick for the newly chosen alarm: bit &amp;H8000 marks a negative, so 65531
    ''' shows as -(65536 - 65531) = -5. The round trip holds for -32768 to 32767, and a stored value
    ''' of 32768 or more always comes back negative.
    ''' </summary>
    Private Sub tabAlarm_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabAlarm.ClickEvent
        Dim intCanal As Short
        Dim intAlarm As Short

        intCanal = tabConfig.SelectedItem.Index
        intAlarm = tabAlarm.SelectedItem.Index

        cmbAlarme.SelectedIndex = gStrParamAlarm(intCanal, intAlarm).CondAlarme

        If gStrParamAlarm(intCanal, intAlarm).Espera And &H8000 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object nUpDowTEspera.Value. Clique aqui p/ obter mais infor.: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            nUpDowTEspera.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanal, intAlarm).Espera))
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object nUpDowTEspera.Value. Clique aqui p/ obter mais infor.: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            nUpDowTEspera.Value = CStr(gStrParamAlarm(intCanal, intAlarm).Espera)
        End If

        If CLng(gStrParamAlarm(intCanal, intAlarm).Histerese) And &H8000 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object nUpDowHisterese.Value. Clique aqui p/ obter mais infor.: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            nUpDowHisterese.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanal, intAlarm).Histerese))
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object nUpDowHisterese.Value. Clique aqui p/ obter mais infor.: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            nUpDowHisterese.Value = CStr(gStrParamAlarm(intCanal, intAlarm).Histerese)
        End If

        If CLng(gStrParamAlarm(intCanal, intAlarm).SetPoint) And &H8000 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object nUpDowSetPoint.Value. Clique aqui p/ obter mais infor.: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            nUpDowSetPoint.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanal, intAlarm).SetPoint))
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object nUpDowSetPoint.Value. Clique aqui p/ obter mais infor.: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            nUpDowSetPoint.Value = CStr(gStrParamAlarm(intCanal, intAlarm).SetPoint)
        End If


    End Sub


    ''' <summary>
    ''' Unless fblnVemDoActivate is set, saves the channel being left through
    ''' AtualizaArrayDMSemAlarme and keeps its index in fintCanalAnterior; the highlight is cleared
    ''' in both cases.
    ''' </summary>
    Private Sub tabConfig_BeforeClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComctlLib.ITabStripEvents_BeforeClickEvent) Handles tabConfig.BeforeClick

        If fblnVemDoActivate = False Then
            Call AtualizaArrayDMSemAlarme()
            fintCanalAnterior = tabConfig.SelectedItem.Index
        End If
        tabConfig.Tabs.Item(tabConfig.SelectedItem.Index).HighLighted = False

    End Sub

    ''' <summary>
    ''' Writes default parameters: every channel gets sensor type 13 and decimal point 2, only
    ''' channel 1 gets the active retransmission, relay, scan and start channel values, and both
    ''' alarms get condition 3. Ids 1 and 6 cover 10 channels, id 5 covers 16, and any other id
    ''' leaves the count at 0, so both loops are skipped.
    ''' </summary>
    Private Sub Sub_InicializaPrms()
        Dim i As Short
        Dim j As Short
        Dim intIdEquip As Integer
        Dim StrIdEquip As String
        Dim intCanais As Integer
        intIdEquip = 0
        StrIdEquip = ""
        Call Sub_GetIDandNomeEqui(intIdEquip, StrIdEquip)

        Select Case intIdEquip
            Case 1, 6
                intCanais = 10
            Case 5
                intCanais = 16
        End Select
        '------inicializa variaveis dm-------
        'novos valores default 10/04/2006
        For i = 1 To intCanais
            gStrParamCanal(i).TipoSensor = 13
            gStrParamCanal(i).PDecimal = 2


            If i = 1 Then
                gStrParamCanal(i).Retrans_AutoOuLocal = 1 'Automatico
                gStrParamCanal(i).Modo_Rele = 0
                gStrParamCanal(i).Tempo_Varredura = 1
                gStrParamCanal(i).Canal_Inicial = 1
            Else
                ' -1 marks these fields as not defined for every channel but the first.
                gStrParamCanal(i).Retrans_AutoOuLocal = -1 'Nao Definido
                gStrParamCanal(i).Modo_Rele = -1
                gStrParamCanal(i).Tempo_Varredura = -1
                gStrParamCanal(i).Canal_Inicial = -1
            End If


        Next

        '------inicializa variaveis de alarme------
        For j = 1 To 2 'parametros de alarme

            For i = 1 To intCanais


                gStrParamAlarm(i, j).CondAlarme = 3

            Next
        Next

    End Sub

End Class
