' Sets up a per-channel configuration form for the equipment recorded in the working database,
' then keeps its controls and the shared parameter arrays in step. Sub_InicializaForm reads the
' equipment row, trims the channel tabs, copies equipment tables into Trab.mdb, fills combos from
' the constant database and language strings, optionally resets defaults, and builds the alarm
' grid from gStrParamCanal. The tabAlarm events move values between the alarm controls and
' gStrParamAlarm: BeforeClick stores the controls for the current channel and alarm, and
' ClickEvent loads the newly selected pair back. Negative numbers are kept as 16-bit
' two's-complement values. The Load handler enables relay mode only for firmware 2.8.8 or later
' when online.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.ComponentModel

Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

#Region "Variables Declarations"
#End Region

    ''' <summary>
    ''' Re-applies every caption and combo text for the current gintLanguage, so it can be called
    ''' again after a language change. Each text comes from GetStrings with a base ID plus the
    ''' language offset.
    ''' </summary>
    Sub Sub_AtualizaLinguafrmConfigWUI211()

        Dim i As Short
        Dim intIndex As Integer
        Dim strNome As String

        For i = 1 To tabConfig.Tabs.Count

            ' Tab captions use consecutive IDs. For example, tab 3 reads ID 209 + gintLanguage.
            tabConfig.Tabs.Item(i).Caption = GetStrings(206 + i + gintLanguage)

        Next

        For i = 1 To tabAlarm.Tabs.Count

            tabAlarm.Tabs.Item(i).Caption = GetStrings(11 + i + gintLanguage)

        Next

        fraInput.Text = GetStrings(48 + gintLanguage)
        lblTipoSensor.Text = GetStrings(49 + gintLanguage)
        lblOffset.Text = GetStrings(50 + gintLanguage)
        lblPontoDecimal.Text = GetStrings(51 + gintLanguage)
        lblIndicMax.Text = GetStrings(52 + gintLanguage)
        lblIndicacaoMin.Text = GetStrings(53 + gintLanguage)

        lblCondAlarme.Text = GetStrings(80 + gintLanguage) & ":"
        lblHisterese.Text = GetStrings(81 + gintLanguage) & ":"
        lblTempoEspera.Text = GetStrings(82 + gintLanguage) & ":"
        lblSetPoint.Text = GetStrings(83 + gintLanguage) & ":"

        gbSaida.Text = GetStrings(84 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        cmdUpload.Text = GetStrings(86 + gintLanguage)

        cmdOk.Text = GetStrings(88 + gintLanguage)

        gbTipoRetransmissao.Text = GetStrings(14 + gintLanguage)
        gbRRemotaLocal.Text = GetStrings(15 + gintLanguage)
        gbRetransAutLoc.Text = GetStrings(16 + gintLanguage)

        lblCanalInicial.Text = GetStrings(17 + gintLanguage) & ":"
        lblVarredura.Text = GetStrings(38 + gintLanguage) & ":"

        ' The combos are cleared before refilling, so calling this again does not add duplicate
        ' entries.
        cmbTRReferencia.Items.Clear()

        cmbTRReferencia.Items.Add(GetStrings(18 + gintLanguage))
        cmbTRReferencia.Items.Add(GetStrings(19 + gintLanguage))

        cmbRALAutoLocal.Items.Clear()
        cmbRALAutoLocal.Items.Add(GetStrings(20 + gintLanguage))
        cmbRALAutoLocal.Items.Add(GetStrings(21 + gintLanguage))
        cmbRALAutoLocal.Items.Add(GetStrings(22 + gintLanguage))

        ' The relay mode texts are literals and are not taken from the language table.
        cmdModoRele1.Items.Clear()
        cmdModoRele1.Items.Add("Manual")
        cmdModoRele1.Items.Add("Automatico")

        cmdModoRele2.Items.Clear()
        cmdModoRele2.Items.Add("Manual")
        cmdModoRele2.Items.Add("Automatico")

        intIndex = 0
        strNome = ""
        sub_GetIDandNomeEqui(intIndex, strNome)
        ' With ID 1, the loop below adds nothing, because only ID 6 adds the channel entries 1 to
        ' 10. IDs 2 and 5 get 16 channel entries, and any other ID gets none.
        Select Case intIndex

            Case 1, 6 'BIP

                For i = 1 To 10

                    If intIndex = 6 Then cmbRALAutoLocal.Items.Add(GetStrings(93 + gintLanguage) & " " & CStr(i))

                Next

            Case 2, 5 'BIP_LED

                For i = 1 To 16

                    cmbRALAutoLocal.Items.Add(GetStrings(93 + gintLanguage) & " " & CStr(i))

                Next

        End Select

        dgViewSaida.Columns(0).HeaderText = GetStrings(93 + gintLanguage)
        dgViewSaida.Columns(1).HeaderText = GetStrings(94 + gintLanguage)
        dgViewSaida.Columns(2).HeaderText = GetStrings(95 + gintLanguage)

        ' The three texts sit at positions 0, 1 and 2, matching the stored alarm values 0, 1 and
        ' anything else that Sub_AtualizaGridAlarme maps to strings 89, 90 and 91.
        Alarme_1.Items(0) = GetStrings(89 + gintLanguage)
        Alarme_1.Items(1) = GetStrings(90 + gintLanguage)
        Alarme_1.Items(2) = GetStrings(91 + gintLanguage)

        Alarme_2.Items(0) = GetStrings(89 + gintLanguage)
        Alarme_2.Items(1) = GetStrings(90 + gintLanguage)
        Alarme_2.Items(2) = GetStrings(91 + gintLanguage)

        dgViewSaida.Update()

    End Sub

    ''' <summary>
    ''' Writes the form's current values back to the arrays before the language switch rebuilds the
    ''' controls, then clears the highlight on the selected channel tab.
    ''' </summary>
    Sub Sub_AtualizaArrayAntesTrocarLingua()

        Call Sub_AtualizaArrayDM()

        tabConfig.Tabs.Item(tabConfig.SelectedItem.Index).HighLighted = False

    End Sub

    ''' <summary>
    ''' Only when online is the firmware queried. When offline, gbModoRele keeps whatever Enabled
    ''' state it already had.
    ''' </summary>
    Public Sub frmConfigWUI211_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intMajor As Integer
        Dim intMinor As Integer
        Dim intRevision As Integer

        If gintOnLineStatus <> 0 Then
            FunGetFirmwareVersion(intMajor, intMinor, intRevision)

            ' Accepts versions 2.8.8 and above. For example, 2.8.8 and 3.0.0 enable the group,
            ' while 2.8.7 disables it.
            If intMajor > 2 Or (intMajor = 2 And intMinor > 8) Or (intMajor = 2 And intMinor = 8 And intRevision >= 8) Then
                gbModoRele.Enabled = True
            Else
                gbModoRele.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds the whole form from the database and the shared arrays. Language texts are applied
    ''' first, and the grid is filled last from gStrParamCanal.
    ''' </summary>
    Sub Sub_InicializaForm()

        Dim strSQL As String
        Dim varId As Short
        Dim strNome As String

        ' Tests bit 0 of gintOnLineStatus, so any odd status enables the upload and download
        ' buttons.
        If gintOnLineStatus And 1 Then
            cmdUpload.Enabled = True
            cmdDownload.Enabled = True
        Else
            cmdUpload.Enabled = False
            cmdDownload.Enabled = False
        End If

        dgViewSaida.Rows.Clear()

        Call Sub_AtualizaLinguafrmConfigWUI211()

        Dim strLanguage, strSQL_1 As String

        strLanguage = GetStrings(392 + gintLanguage)

        strSQL = "SELECT * FROM Equipamento ; "

        ' Only the first Equipamento row is read. If the table is empty, varId stays 0 and none of
        ' the equipment cases below match.
        With gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If Not (.EOF) Then

                varId = .Fields("EqId").Value
                strNome = .Fields("Nome").Value

                gstrEquip = .Fields("Nome").Value & "/V" & .Fields("Versao").Value

            End If

            .Close()

        End With

        Dim intNumMaxCana As Integer = 0

        Select Case varId

            Case 1, 6

                ' Removes tabs 16 down to 11, leaving 10 channels. Going from the highest index
                ' downward keeps the remaining indices valid during removal.
                If tabConfig.Tabs.Count > 10 Then

                    For intNumMaxCana = 16 To 11 Step -1

                        tabConfig.Tabs.Remove(intNumMaxCana)

                    Next
                End If
            Case 2

            Case 5

        End Select

        strSQL = ""

        strSQL = strNome & "_Modbus"

        ' The Modbus table is copied into Trab.mdb only when monitoring is off and the status is
        ' offline. The alarm report table below is copied every time.
        If Not (frmMain._tbToolBar_Monitoracao.Checked) And gintOnLineStatus = 0 Then

            ModSub_CopiaTabela(strSQL, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strSQL)

        End If

        strSQL_1 = ""

        strSQL = strNome & "_AlarmeReport"

        ModSub_CopiaTabela(strSQL, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strSQL)

        Me.Text = "Garravel  [" & gstrEquip & "]"
        frmMain.stBarLblEquip.Text = gstrEquip

        'definir opções de combos
        '-----------------------------------------
        cmbTipoSensor.Items.Clear()
        ' Sensor names come from the Equip_Detail rows whose Index equals the equipment ID. The
        ' column suffix from string 392 selects the language variant of NomeSensor.
        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(varId) & "  "

        Dim rsSensor As Recordset = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rsSensor.EOF Then

            Do While Not rsSensor.EOF

                cmbTipoSensor.Items.Add(rsSensor.Fields("NomeSensor" & strLanguage).Value)

                rsSensor.MoveNext()

            Loop

        End If

        rsSensor.Close()


        'add string
        '------------------------------
        cmbPontoDecimal.Items.Clear()
        strSQL = "SELECT * FROM Ponto_Decimal ; "

        ' Combo position follows the recordset order, so a stored decimal-point index depends on
        ' the order of the Ponto_Decimal rows.
        Dim rsZerosDec As Recordset = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rsZerosDec.EOF Then

            Do While Not rsZerosDec.EOF

                cmbPontoDecimal.Items.Add(rsZerosDec.Fields("Formato").Value)

                rsZerosDec.MoveNext()

            Loop

        End If

        rsZerosDec.Close()

        '-----------------------------------------
        strSQL = "SELECT * FROM CAlarme ; "
        cmbAlarme.Items.Clear()
        Dim rsCAlarme As Recordset = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rsCAlarme.EOF Then

            Do While Not rsCAlarme.EOF

                ' The alarm conditions are loaded in table order. The combo's SelectedIndex is
                ' stored directly as CondAlarme, so index 3 must exist for the default used
                ' elsewhere.
                cmbAlarme.Items.Add(rsCAlarme.Fields("CondAlarme" & strLanguage).Value)

                rsCAlarme.MoveNext()

            Loop

        End If

        rsCAlarme.Close()

        '-----------------------------------------
        'add string
        cmbTRFaixa.Items.Clear()


        cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
        cmbTRFaixa.Items.Add("4-20 mA/2-10 V")

        'add string
        cmbTRReferencia.Items.Clear()

        cmbTRReferencia.Items.Add(GetStrings(18 + gintLanguage))
        cmbTRReferencia.Items.Add(GetStrings(19 + gintLanguage))

        ' The limit spinners start disabled whenever the form is initialised.
        nUpDwnLHigh.Enabled = False
        nUpDwnLLow.Enabled = False


        'add string
        cmbRALAutoLocal.Items.Clear()
        cmbRALAutoLocal.Items.Add(GetStrings(20 + gintLanguage))
        cmbRALAutoLocal.Items.Add(GetStrings(21 + gintLanguage))

        cmdModoRele1.Items.Clear()
        cmdModoRele1.Items.Add("Manual")
        cmdModoRele1.Items.Add("Automatico")

        cmdModoRele2.Items.Clear()
        cmdModoRele2.Items.Add("Manual")
        cmdModoRele2.Items.Add("Automatico")

        ' Added after the relay combos, but it still ends up as the third fixed entry, before any
        ' channel entries, the same order the language routine builds.
        cmbRALAutoLocal.Items.Add(GetStrings(22 + gintLanguage))

        cmbCanalInicial.Items.Clear()
        ' For ID 6, each channel number 1 to 10 is also offered as an automatic or local
        ' retransmission choice. ID 1 gets only the starting-channel list.
        Select Case varId

            Case 1, 6

                For intNumMaxCana = 1 To 10

                    cmbCanalInicial.Items.Add(intNumMaxCana)

                    If varId = 6 Then cmbRALAutoLocal.Items.Add(GetStrings(93 + gintLanguage) & " " & CStr(intNumMaxCana))

                Next

            Case 2, 5

                For intNumMaxCana = 1 To 16

                    cmbCanalInicial.Items.Add(intNumMaxCana)
                    cmbRALAutoLocal.Items.Add(GetStrings(93 + gintLanguage) & " " & CStr(intNumMaxCana))

                Next

        End Select

        '-----------------------------------------
        'add string
        cmbVarredura.Items.Clear()
        For intNumMaxCana = 1 To 10

            cmbVarredura.Items.Add(intNumMaxCana)


        Next

        ' The alarm array is refreshed from the stored configuration only when there are no
        ' unsaved changes, so user edits are not overwritten.
        If gblnIsChanged = False Then

            Call Mod_Sub_AtualizarArrayConfigAlarm()

        End If

        ' Defaults are written into the arrays only when gintFlagControl is 0.
        If gintFlagControl = 0 Then

            Call Sub_InicializaPrms()

        End If

        Call Sub_AtualizaGridAlarme()

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Adds one row per channel to dgViewSaida, showing the channel label and the text for both
    ''' alarm values. IDs 1 and 6 give 10 rows and ID 5 gives 16. Any other ID leaves the count at
    ''' 0, so no rows are added.
    ''' </summary>
    Sub Sub_AtualizaGridAlarme()

        Dim varStr As String = ""
        Dim varCanal As Integer = 0
        Dim intNumMaxCana As Integer = 0
        Dim varAlarm_1 As String = ""
        Dim varAlarm_2 As String = ""

        Dim intIndex As Integer
        Dim strNome As String

        intIndex = 0
        strNome = ""
        sub_GetIDandNomeEqui(intIndex, strNome)
        Select Case intIndex

            Case 1, 6 'BIP

                intNumMaxCana = 10

            Case 5 'BIP_LED

                intNumMaxCana = 16

        End Select

        For varCanal = 1 To intNumMaxCana

            ' Lets pending window messages run between rows while the grid is filled.
            Application.DoEvents()

            If (gStrParamCanal(varCanal).Alarme_1 = 0) Then

                varAlarm_1 = GetStrings(89 + gintLanguage)

            ElseIf (gStrParamCanal(varCanal).Alarme_1 = 1) Then

                varAlarm_1 = GetStrings(90 + gintLanguage)

            Else

                varAlarm_1 = GetStrings(91 + gintLanguage)

            End If

            If (gStrParamCanal(varCanal).Alarme_2 = 0) Then

                varAlarm_2 = GetStrings(89 + gintLanguage)

            ElseIf (gStrParamCanal(varCanal).Alarme_2 = 1) Then

                varAlarm_2 = GetStrings(90 + gintLanguage)

            Else

                varAlarm_2 = GetStrings(91 + gintLanguage)

            End If

            ' The label is string 92 followed directly by the number. For example, channel 3
            ' becomes that text plus "3".
            varStr = GetStrings(92 + gintLanguage) & varCanal

            Dim rowArray() As [String] = {varStr, varAlarm_1, varAlarm_2}

            dgViewSaida.Rows.Add(rowArray)

        Next

        dgViewSaida.Columns(0).ReadOnly = True
    End Sub


    ''' <summary>
    ''' Saves the alarm controls into gStrParamAlarm for the current channel tab and alarm tab
    ''' before the alarm tab changes, so ClickEvent can load the next pair.
    ''' </summary>
    Private Sub tabAlarm_BeforeClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComctlLib.ITabStripEvents_BeforeClickEvent) Handles tabAlarm.BeforeClick

        Dim intCanal As Short
        Dim intAlarme As Short

        intCanal = tabConfig.SelectedItem.Index
        intAlarme = tabAlarm.SelectedItem.Index

        ' When no condition is selected, 3 is stored and shown, the same default that
        ' Sub_InicializaPrms writes.
        If (cmbAlarme.SelectedIndex = -1) Then

            gStrParamAlarm(intCanal, intAlarme).CondAlarme = 3
            cmbAlarme.SelectedIndex = 3
        Else

            gStrParamAlarm(intCanal, intAlarme).CondAlarme = cmbAlarme.SelectedIndex

        End If

        If (nUpDowTEspera.Value < 0) Then

            ' Negative values are stored as unsigned 16-bit two's complement. For example, -5
            ' becomes 65536 - 5 = 65531.
            gStrParamAlarm(intCanal, intAlarme).Espera = 65536 - (nUpDowTEspera.Value * -1)

        Else

            gStrParamAlarm(intCanal, intAlarme).Espera = nUpDowTEspera.Value

        End If

        If (nUpDowHisterese.Value < 0) Then

            gStrParamAlarm(intCanal, intAlarme).Histerese = (65536 - (nUpDowHisterese.Value * -1))

        Else

            gStrParamAlarm(intCanal, intAlarme).Histerese = nUpDowHisterese.Value

        End If

        If (nUpDowSetPoint.Value < 0) Then

            gStrParamAlarm(intCanal, intAlarme).SetPoint = 65536 - (nUpDowSetPoint.Value * -1)

        Else

            gStrParamAlarm(intCanal, intAlarme).SetPoint = nUpDowSetPoint.Value

        End If

    End Sub

    ''' <summary>
    ''' Loads the newly selected channel and alarm pair from gStrParamAlarm into the controls,
    ''' reversing the encoding used by BeforeClick.
    ''' </summary>
    Private Sub tabAlarm_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabAlarm.ClickEvent

        Dim intCanal As Short
        Dim intAlarme As Short

        intCanal = tabConfig.SelectedItem.Index
        intAlarme = tabAlarm.SelectedItem.Index

        cmbAlarme.SelectedIndex = gStrParamAlarm(intCanal, intAlarme).CondAlarme

        ' Bit 15 marks a negative value. For example, 65531 has it set, so the spinner shows
        ' -(65536 - 65531) = -5.
        If (gStrParamAlarm(intCanal, intAlarme).Espera And &H8000) Then

            nUpDowTEspera.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanal, intAlarme).Espera))
        Else

            nUpDowTEspera.Value = CStr(gStrParamAlarm(intCanal, intAlarme).Espera)

        End If

        If (gStrParamAlarm(intCanal, intAlarme).Histerese And &H8000) Then

            nUpDowHisterese.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanal, intAlarme).Histerese))

        Else

            nUpDowHisterese.Value = CStr(gStrParamAlarm(intCanal, intAlarme).Histerese)

        End If

        If (gStrParamAlarm(intCanal, intAlarme).SetPoint And &H8000) Then

            nUpDowSetPoint.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanal, intAlarme).SetPoint))

        Else

            nUpDowSetPoint.Value = CStr(gStrParamAlarm(intCanal, intAlarme).SetPoint)

        End If


    End Sub

    Private Sub tabConfig_BeforeClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComctlLib.ITabStripEvents_BeforeClickEvent) Handles tabConfig.BeforeClick

        Dim intCanal As Short
        Dim intAlarme As Short

        ' When the click comes from activation, nothing is saved and the previous channel is not
        ' updated. Otherwise the channel data without alarms is saved first, and the index being
        ' left is remembered.
        If Not (fblnVemDoActivate) Then

            Call AtualizaArrayDMSemAlarme()

            fintCanalAnterior = tabConfig.SelectedItem.Index

        End If

        ' The highlight is cleared on the tab being left in every case.
        tabConfig.Tabs.Item(tabConfig.SelectedItem.Index).HighLighted = False

    End Sub


    ''' <summary>
    ''' Writes factory defaults into the shared arrays for the equipment's channel count: 10 for IDs
    ''' 1 and 6, 16 for ID 5, and 0 for any other ID.
    ''' </summary>
    Private Sub Sub_InicializaPrms()

        Dim intCanal As Short
        Dim intSensor As Short
        Dim intNumMaxCana As Integer = 0

        Dim intIndex As Integer
        Dim strNome As String

        intIndex = 0
        strNome = ""
        sub_GetIDandNomeEqui(intIndex, strNome)
        Select Case intIndex

            Case 1, 6 'BIP

                intNumMaxCana = 10

            Case 5 'BIP_LED

                intNumMaxCana = 16

        End Select

        For intCanal = 1 To intNumMaxCana

            ' Every channel gets sensor type 13 and decimal setting 2.
            gStrParamCanal(intCanal).TipoSensor = 13
            gStrParamCanal(intCanal).PDecimal = 2

            ' Only channel 1 holds real retransmission, relay, scan-time and starting-channel
            ' values. The other channels get -1 in those fields.
            If intCanal = 1 Then
                gStrParamCanal(intCanal).Retrans_AutoOuLocal = 1
                gStrParamCanal(intCanal).Modo_Rele = 0
                gStrParamCanal(intCanal).Tempo_Varredura = 1
                gStrParamCanal(intCanal).Canal_Inicial = 1

            Else
                gStrParamCanal(intCanal).Retrans_AutoOuLocal = -1
                gStrParamCanal(intCanal).Modo_Rele = -1
                gStrParamCanal(intCanal).Tempo_Varredura = -1
                gStrParamCanal(intCanal).Canal_Inicial = -1


            End If

        Next intCanal

        ' Both alarms of every channel start with condition 3, which matches the fallback in
        ' tabAlarm_BeforeClick.
        For intSensor = 1 To 2

            For intCanal = 1 To intNumMaxCana

                gStrParamAlarm(intCanal, intSensor).CondAlarme = 3

            Next intCanal

        Next intSensor


    End Sub

End Class
