' A Windows form that edits one input channel of the current equipment and lists the two alarm
' types of each _Config row in a grid. The channel settings are its sensor type, decimal point,
' offset, minimum and maximum indication, frequency scale and two alarms. FunBlnGetBDDadosCanal
' loads a channel's _Config and _Alarm rows from gdbTrab into the controls and records the channel
' in fintCanal; closing the form writes the controls back through FunBlnSalvarBDDadosCanal.
' Negative numbers are stored as 65536 plus the value and decoded when read back. The
' decimal-point handler rescales the value boxes using fintDivisorAnterior, and grid edits save
' Alarme_1 and Alarme_2 at once.
Option Compare Text
Imports System.Data.OleDb
Imports DAO

Public Class frmWUC712AlarmeConfig
    ''' <summary>
    ''' Index 0 of these four arrays is never assigned; slots 1 and 2 hold the controls of alarm 1
    ''' and alarm 2, so loops run from 1 to 2 and match the Alarme column value.
    ''' </summary>
    Private fcmbCondAlarme(2) As ComboBox
    Private fUpDowHisterese(2) As NumericUpDown
    Private fUpDowTEspera(2) As NumericUpDown
    Private fUpDowSetPoint(2) As NumericUpDown
    ''' <summary>
    ''' Channel whose values the controls hold. FunBlnGetBDDadosCanal sets it, and the save on
    ''' close, the selection handlers' change checks and the lookups of stored values all use it.
    ''' Until then it is 0.
    ''' </summary>
    Public fintCanal As Integer = 0
    ' Divisor of the decimal point the boxes currently show.
    Private fintDivisorAnterior As Integer = 1
    ''' <summary>
    ''' Created per form instance and released on close. Sub_InicializaWUC712 uses it for the
    ''' one-time parameter setup, and the handlers use it to read the channel's stored decimal point
    ''' and indication limits.
    ''' </summary>
    Private sObjBussinesWUC712 As New cls_Bussines_WUC712
    ''' <summary>
    ''' Every close path saves the current channel, including a close after cmdOk_Click has already
    ''' saved it, which writes the same values a second time.
    ''' </summary>
    Private Sub frmWUC712AlarmeConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call FunBlnSalvarBDDadosCanal(fintCanal)
        sObjBussinesWUC712 = Nothing
    End Sub
    ''' <summary>
    ''' The channel configuration panel starts visible and the alarm panel hidden. The grid's first
    ''' column carries the channel label and is locked against editing.
    ''' </summary>
    Private Sub frmWUC712AlarmeConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.panelConfigCanal.Visible = True
        panelAlarm.Visible = False
        dgViewSaida.Columns.Item(0).ReadOnly = True
    End Sub
    ''' <summary>
    ''' The arrays must be filled before Sub_InicializaWUC712, because it adds items to
    ''' fcmbCondAlarme(1) and (2). The captions are applied last, so Me.Text ends up as the fixed
    ''' caption rather than the title built during initialization.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' frmMain is used through its default instance and shown so the form can live inside it as
        ' an MDI child.
        Me.MdiParent = frmMain
        frmMain.Show()
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2

        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2

        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2

        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2
        Call Sub_InicializaWUC712()
        Call sub_UpdateLanguage_frmWUC712AlarmeConfig()
    End Sub
    ''' <summary>
    ''' Fixed Portuguese captions that do not depend on gintLanguage. Because it runs after
    ''' Sub_InicializaWUC712, it overwrites the title set there; FunBlnGetBDDadosCanal replaces the
    ''' title again when a channel is loaded.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWUC712AlarmeConfig()
        Me.Text = "WUC712"
        fraInput.Text = "Entradas"
        lblTipoSensor.Text = "Tipo Sensor:"
        lblPontoDecimal.Text = "Ponto Decimal:"
        gbTipoFreq.Text = "Entrada de Freqüência"
        gbFreqMax.Text = "Freq Max Unidade Engenharia"
        gbAlarme1.Text = "Alarme 1"
        lblCondAlarme1.Text = "Cond Alarme:"
        lblHisterese1.Text = "Histerese:"
        lblTempoEspera1.Text = "Tempo Espera:"
        gbAlarme2.Text = "Alarme 2"
        lblCondAlarme2.Text = "Cond Alarme:"
        lblHisterese2.Text = "Histerese:"
        lblTempoEspera2.Text = "Tempo Espera:"
    End Sub
    ''' <summary>
    ''' The database steps run in this order. First the first Equipamento row is read. Then the
    ''' equipment's _Modbus and _AlarmeReport tables are copied from gdbConst into gdbTrab. Then the
    ''' sensor, decimal-point and alarm-condition lists are filled, and last the grid is rebuilt.
    ''' The position of an item in each list is what gets saved as the stored code, so the list
    ''' order is the code order.
    ''' </summary>
    Public Sub Sub_InicializaWUC712()
        Dim strSql As String = String.Empty
        Dim intIndexEquip As Short = 0
        Dim strNomeEquipIndex As String = String.Empty
        Dim strLanguage As String

        ' The grid refresh below only appends rows, so the grid is emptied first to avoid
        ' duplicates when this is called again.
        dgViewSaida.Rows.Clear()
        ' The suffix chosen by the current language is appended to column names such as NomeSensor
        ' and CondAlarme to pick the text column for that language.
        strLanguage = GetStrings(392 + gintLanguage)
        strSql = "SELECT * FROM Equipamento ; "
        ' Only the first Equipamento row is used. With an empty table the index stays 0 and the
        ' name empty, so the per-equipment table names below have no name prefix. gstrEquip
        ' becomes name, "/V" and version, for example a name X with version 3 gives "X/V3".
        With gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                intIndexEquip = CShort(.Fields("EqId").Value)
                strNomeEquipIndex = CStr(.Fields("Nome").Value)
                gstrEquip = .Fields("Nome").Value & "/V" & .Fields("Versao").Value
            End If
            .Close()
        End With
        Dim intElementos As Integer = 0

        Dim strTableModbus As String = ""
        strTableModbus = strNomeEquipIndex & "_Modbus"
        ' The Modbus table is copied over the working copy only when the monitoring toolbar button
        ' is unchecked and gintOnLineStatus is 0. Otherwise the existing working copy is kept.
        If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
            'Monitoracao esta desligada
            ModSub_CopiaTabela(strTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTableModbus)
        End If
        Dim strTableAlarmReport As String = ""
        strTableAlarmReport = strNomeEquipIndex & "_AlarmeReport"
        ' The alarm report table is copied on every initialization, whatever the monitoring state.
        ModSub_CopiaTabela(strTableAlarmReport, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTableAlarmReport)

        Me.Text = "Garravel  [" & gstrEquip & "]"
        frmMain.stBarLblEquip.Text = gstrEquip
        'Tipo do Sensor apenas tres html
        cmbTipoSensor.Items.Clear()

        ' Every Equip_Detail row for this equipment becomes one sensor item. The selected position
        ' is later stored as TipoSensor and compared with 8, 14, 15 and 16.
        strSql = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & "  "
        With gdbConst.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                Do While Not .EOF
                    cmbTipoSensor.Items.Add(.Fields("NomeSensor" & strLanguage).Value)
                    .MoveNext()
                Loop
            End If
            .Close()
        End With

        cmbPontoDecimal.Items.Clear()
        strSql = "SELECT * FROM Ponto_Decimal ; "

        With gdbConst.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                Do While Not .EOF
                    cmbPontoDecimal.Items.Add(.Fields("Formato").Value)
                    .MoveNext()
                Loop
            End If
            .Close()
        End With

        ' Both alarm-condition lists are filled from the same rows in the same order, so a
        ' Cond_Alarme index means the same condition for alarm 1 and alarm 2.
        strSql = "SELECT * FROM CAlarme ; "
        fcmbCondAlarme(1).Items.Clear()
        With gdbConst.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                Do While Not .EOF
                    fcmbCondAlarme(1).Items.Add(.Fields("CondAlarme" & strLanguage).Value)
                    fcmbCondAlarme(2).Items.Add(.Fields("CondAlarme" & strLanguage).Value)
                    .MoveNext()
                Loop
            End If
            .Close()
        End With

        ' The global gintFlagControl makes the business object's parameter setup run for the first
        ' form created while it is 0. Later instances skip it.
        If gintFlagControl = 0 Then
            Call sObjBussinesWUC712.Sub_InicializaPrms()
            gintFlagControl = 1
        End If

        ' The grid is rebuilt before the menu and toolbar are adjusted for configuration mode.
        Call Sub_AtualizaGridAlarmeWUC712()
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Reads each control, turns negative numbers into the stored unsigned 16-bit form, and writes
    ''' the channel's two _Alarm rows and then its _Config row. A missing row is skipped without
    ''' error. The result is True whenever no exception occurs, even if nothing was written. Despite
    ''' their prefix, the str variables hold numbers.
    ''' </summary>
    Public Function FunBlnSalvarBDDadosCanal(ByVal pintCanal As Short) As Boolean
        Dim blnResult As Boolean = False
        Dim intIndexEquip As Integer = 0
        Dim strNomeEquipIndex As String = ""
        Dim strSql As String = String.Empty
        ' The per-equipment table names below are built from strNomeEquipIndex after this call.
        Call Sub_GetIDandNomeEqui(intIndexEquip, strNomeEquipIndex)

        Dim strOffSet As Single = 0
        Dim intPdecimal As Integer = 0
        Dim strIndMin As Single = 0
        Dim strIndMax As Single = 0
        Dim strTipoSensor As Integer = 0
        Dim strTEspera1 As Single = 0
        Dim strHistVal1 As Single = 0
        Dim intCondAlarm1 As Integer = 0
        Dim strSetPoint1 As Single = 0
        Dim strTEspera2 As Single = 0
        Dim strHistVal2 As Single = 0
        Dim intCondAlarm2 As Integer = 0
        Dim strSetPoint2 As Single = 0
        Dim strFreqMaxUnEng As Single = 0
        Dim sngTotalVariation As Single = 0
        Dim intFixedTotalTime As Integer = 0


        '-->Tipo do Sensor
        If Me.cmbTipoSensor.SelectedIndex = -1 Then
            ' With no sensor chosen, index 16 is stored and selected. 16 is the type the frequency
            ' check below treats as frequency input. Selecting it here raises
            ' cmbTipoSensor_SelectedIndexChanged.
            strTipoSensor = 16
            Me.cmbTipoSensor.SelectedIndex = 16
        Else
            strTipoSensor = Me.cmbTipoSensor.SelectedIndex
        End If


        '-->OffSet
        If Me.nUpDowOffSet.Value < 0 Then
            ' 65536 - v * -1 equals 65536 + v, so a negative value is stored in two's-complement
            ' form; for example -50 becomes 65486 and -12.5 becomes 65523.5. FunBlnGetBDDadosCanal
            ' reverses this for stored values above 32768.
            strOffSet = CSng(65536 - Me.nUpDowOffSet.Value * -1)
        Else
            strOffSet = Me.nUpDowOffSet.Value
        End If

        '-->Ponto Decimal
        If cmbPontoDecimal.SelectedIndex = -1 Then
            ' With no decimal point chosen, index 0 is stored and selected, which raises
            ' cmbPontoDecimal_SelectedIndexChanged.
            intPdecimal = 0
            cmbPontoDecimal.SelectedIndex = 0
        Else
            intPdecimal = Me.cmbPontoDecimal.SelectedIndex
        End If

        '-->Indicação Minima da Unidade de Engenharia
        If Me.nUpDowIndMin.Value < 0 Then
            strIndMin = CSng(65536 - Me.nUpDowIndMin.Value * -1)
        Else
            strIndMin = Me.nUpDowIndMin.Value
        End If

        '-->Indicação Máxima da Unidade de Engenharia
        If Me.nUpDowIndMax.Value < 0 Then
            strIndMax = CSng(65536 - Me.nUpDowIndMax.Value * -1)
        Else
            strIndMax = Me.nUpDowIndMax.Value
        End If

        '-->FreqMaxUnidadeEng
        strFreqMaxUnEng = 0
        ' The frequency scale is kept only for sensor index 16 and only when positive; every other
        ' case stores 0.
        If Me.cmbTipoSensor.SelectedIndex = 16 Then 'FreqIn e Fator Escala
            If (Me.nUDEntradaFreq.Value) > 0 Then
                If IsNumeric(Me.nUDEntradaFreq.Value) Then
                    strFreqMaxUnEng = Me.nUDEntradaFreq.Value
                Else
                    strFreqMaxUnEng = 0
                End If
            End If
        End If


        ' One pass per alarm. The variables named with 1 are reused for both alarms and
        ' overwritten each pass.
        Dim intAxis As Short = 1
        Do Until intAxis > 2

            '-->Condição do Alarme 1
            If fcmbCondAlarme(intAxis).SelectedIndex = -1 Then
                ' With no condition chosen, index 3 is stored and shown.
                intCondAlarm1 = 3
                fcmbCondAlarme(intAxis).SelectedIndex = 3
            Else
                intCondAlarm1 = fcmbCondAlarme(intAxis).SelectedIndex
            End If

            '-->Tempo de Espera 1
            If fUpDowTEspera(intAxis).Value < 0 Then
                strTEspera1 = CSng(65536 - fUpDowTEspera(intAxis).Value * -1)
            Else
                strTEspera1 = fUpDowTEspera(intAxis).Value
            End If

            '-->Histerese 1
            If fUpDowHisterese(intAxis).Value < 0 Then
                strHistVal1 = CSng(65536 - fUpDowHisterese(intAxis).Value * -1)
            Else
                strHistVal1 = fUpDowHisterese(intAxis).Value
            End If

            '-->Set Point 1
            If fUpDowSetPoint(intAxis).Value < 0 Then
                strSetPoint1 = CSng(65536 - fUpDowSetPoint(intAxis).Value * -1)
            Else
                strSetPoint1 = fUpDowSetPoint(intAxis).Value
            End If

            ' Each channel has one _Alarm row per alarm, keyed by IndexCanal and Alarme (1 or 2).
            strSql = "SELECT * FROM " & strNomeEquipIndex & "_Alarm WHERE IndexCanal = " & pintCanal & " and Alarme = " & CStr(intAxis) & ";"
            With gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
                If Not .EOF Then
                    .Edit()
                    .Fields("Histerese").Value = strHistVal1
                    .Fields("Cond_Alarme").Value = intCondAlarm1
                    .Fields("Espera").Value = strTEspera1
                    .Fields("SetPoint").Value = strSetPoint1
                    ' DAO regular update (type 1) without Force, so the edit is written to the
                    ' current record.
                    .Update(1, False)
                End If
                .Close()
            End With

            intAxis = intAxis + 1
        Loop

        ' Only the sensor and scale fields are written here. Alarme_1 and Alarme_2 in the same row
        ' are maintained by FunBlnSaveOnlyAlarmsDB from the grid.
        strSql = "SELECT * FROM " & strNomeEquipIndex & "_Config WHERE IndexCanal = " & pintCanal & " ;"
        With gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                .Edit()
                .Fields("TipoSensor").Value = strTipoSensor
                .Fields("Offset").Value = strOffSet
                .Fields("PDecimal").Value = intPdecimal
                .Fields("Ind_Min").Value = strIndMin
                .Fields("Ind_Max").Value = strIndMax
                .Fields("FreqMaxUnEng").Value = strFreqMaxUnEng
                .Update(1, False)
            End If
            .Close()
        End With
        ' Set after both writes, so an exception from the database skips it and propagates to the
        ' caller.
        blnResult = True
        FunBlnSalvarBDDadosCanal = blnResult
    End Function

    ''' <summary>
    ''' Writes the two alarm-type codes of the grid row to the channel's _Config row and leaves the
    ''' other fields alone. No result is assigned, so it returns the default False; its caller
    ''' ignores the result.
    ''' </summary>
    Public Function FunBlnSaveOnlyAlarmsDB(ByVal pintIndex As Short, ByVal pintTipoAlarme1 As Short, ByVal pintTipoAlarme2 As Short) As Boolean
        Dim intIndexEquip As Integer = 0
        Dim strNomeEquipIndex As String = ""
        Dim strSql As String
        Call Sub_GetIDandNomeEqui(intIndexEquip, strNomeEquipIndex)
        strSql = "SELECT * FROM " & strNomeEquipIndex & "_Config WHERE IndexCanal = " & pintIndex & " ;"
        With gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                .Edit()
                .Fields("Alarme_1").Value = pintTipoAlarme1
                .Fields("Alarme_2").Value = pintTipoAlarme2
                .Update(1, False)
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' The two ByRef outputs keep the caller's values when the row is missing or a field is null,
    ''' so callers pre-set their defaults (0 in dgViewSaida_CellValueChanged). The function returns
    ''' the default False.
    ''' </summary>
    Public Function FunBlnGetOnlyAlarmsDB(ByVal pintIndex As Short, ByRef pintTipoAlarme1 As Short, ByRef pintTipoAlarme2 As Short) As Boolean
        Dim intIndexEquip As Integer = 0
        Dim strNomeEquipIndex As String = ""
        Dim strSql As String

        Call Sub_GetIDandNomeEqui(intIndexEquip, strNomeEquipIndex)

        strSql = "SELECT * FROM " & strNomeEquipIndex & "_Config WHERE IndexCanal = " & pintIndex & " ;"
        With gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                If Not IsDBNull(.Fields("Alarme_1").Value) Then pintTipoAlarme1 = CShort(.Fields("Alarme_1").Value)
                If Not IsDBNull(.Fields("Alarme_2").Value) Then pintTipoAlarme2 = CShort(.Fields("Alarme_2").Value)
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Loads a channel into the form. fintCanal is set first, because selecting the sensor and
    ''' decimal point below raises handlers that read it. The steps are: read _Config; rebuild the
    ''' sensor list for this channel; read both _Alarm rows; select the sensor and decimal point,
    ''' which reset ranges and defaults; then write the stored values into the boxes. A row that is
    ''' missing leaves the zero defaults.
    ''' </summary>
    Public Function FunBlnGetBDDadosCanal(ByVal pintCanal As Short) As Boolean

        Dim blnResult As Boolean = False
        fintCanal = pintCanal
        Dim intIndexEquip As Integer = 0
        Dim strNomeEquipIndex As String = ""

        Call Sub_GetIDandNomeEqui(intIndexEquip, strNomeEquipIndex)

        Dim strSql As String
        Dim intTempsensor As Integer = 0
        Dim sngOffset As Single = 0
        Dim intPDecimal As Integer = 0
        Dim sngIndMin As Single = 0
        Dim sngIndMax As Single = 0
        Dim intAlarme1 As Integer = 0
        Dim intAlarme2 As Integer = 0
        Dim sngFreqMaxUnEng As Single = 0
        Dim intCondAlarme() As Integer = New Integer(2) {}
        Dim sngHisterese() As Single = New Single(2) {}
        Dim sngEspera() As Single = New Single(2) {}
        Dim sngSetPoint() As Single = New Single(2) {}

        strSql = "SELECT * FROM " & strNomeEquipIndex & "_Config WHERE IndexCanal = " & pintCanal & " ;"
        With gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                ' A null TipoSensor falls back to 15, the type the trailing comment names
                ' temperature.
                If .Fields("TipoSensor").Value IsNot System.DBNull.Value Then
                    intTempsensor = .Fields("TipoSensor").Value
                Else
                    intTempsensor = 15 'Temperatura
                End If
                If .Fields("Offset").Value IsNot System.DBNull.Value Then sngOffset = .Fields("Offset").Value
                If .Fields("PDecimal").Value IsNot System.DBNull.Value Then intPDecimal = .Fields("PDecimal").Value
                If .Fields("Ind_Min").Value IsNot System.DBNull.Value Then sngIndMin = .Fields("Ind_Min").Value
                If .Fields("Ind_Max").Value IsNot System.DBNull.Value Then sngIndMax = .Fields("Ind_Max").Value
                If .Fields("Alarme_1").Value IsNot System.DBNull.Value Then intAlarme1 = .Fields("Alarme_1").Value
                If .Fields("Alarme_2").Value IsNot System.DBNull.Value Then intAlarme2 = .Fields("Alarme_2").Value
                If .Fields("FreqMaxUnEng").Value IsNot System.DBNull.Value Then sngFreqMaxUnEng = .Fields("FreqMaxUnEng").Value
            End If
            .Close()
        End With

        Dim strLanguage As String

        strLanguage = GetStrings(392 + gintLanguage)
        'Tipo do Sensor apenas tres html
        Dim strFilter As String = String.Empty
        ' Channels 1 to 4 list every sensor row. Other channels leave out rows flagged
        ' IsFrequence, so frequency input is offered only on channels 1 to 4.
        If pintCanal >= 1 And pintCanal <= 4 Then
            strFilter = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & " ; "
        Else
            strFilter = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & " AND IsFrequence = FALSE "
        End If
        cmbTipoSensor.Items.Clear()
        With gdbConst.OpenRecordset(strFilter, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then
                Do While Not .EOF
                    cmbTipoSensor.Items.Add(.Fields("NomeSensor" & strLanguage).Value)
                    .MoveNext()
                Loop
            End If
            .Close()
        End With


        Dim intAxis As Short = 1
        Do Until intAxis > 2
            strSql = "SELECT * FROM " & strNomeEquipIndex & "_Alarm WHERE IndexCanal = " & pintCanal & " and Alarme = " & intAxis & ";"
            With gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
                If Not .EOF Then
                    If .Fields("Histerese").Value IsNot System.DBNull.Value Then sngHisterese(intAxis) = .Fields("Histerese").Value
                    If .Fields("Cond_Alarme").Value IsNot System.DBNull.Value Then intCondAlarme(intAxis) = .Fields("Cond_Alarme").Value
                    If .Fields("Espera").Value IsNot System.DBNull.Value Then sngEspera(intAxis) = .Fields("Espera").Value
                    If .Fields("SetPoint").Value IsNot System.DBNull.Value Then sngSetPoint(intAxis) = .Fields("SetPoint").Value
                End If
                .Close()
            End With
            intAxis = intAxis + 1
        Loop

        ' The title becomes equipment text, "Canal" and the number, for example "X/V3: Canal 2".
        Me.Text = gstrEquip & ": " & "Canal " & pintCanal

        ' Selecting the sensor raises cmbTipoSensor_SelectedIndexChanged, which loads the type's
        ' defaults into the decimal point and limits. The stored values assigned below must come
        ' after it, or those defaults would replace them.
        cmbTipoSensor.SelectedIndex = intTempsensor

        ' A change of index raises cmbPontoDecimal_SelectedIndexChanged, which rescales the boxes
        ' and sets their ranges. The stored values are assigned after that, so they land in the
        ' new ranges. Re-selecting the same index raises nothing.
        cmbPontoDecimal.SelectedIndex = intPDecimal
        ' For sensor type 8 on equipment with an index above 1, the offset may go down to -200.
        If intTempsensor = 8 And intIndexEquip > 1 Then
            nUpDowOffSet.Minimum = -200
        End If

        ' Stored values above 32768 are decoded as negative: 65486 gives -(65536 - 65486) = -50. A
        ' value of exactly 32768 stays positive.
        If sngOffset > 32768 Then
            nUpDowOffSet.Value = CDec(-1 * (65536 - sngOffset))
        Else
            Try
                ' Setting a NumericUpDown value outside Minimum..Maximum raises an exception. It
                ' is caught here and the box shows 0 instead.
                nUpDowOffSet.Value = (sngOffset)
            Catch ex As Exception
                nUpDowOffSet.Value = 0
            End Try
        End If

        ' Same type 8 rule as for the offset, applied to the minimum indication.
        If intTempsensor = 8 And intIndexEquip > 1 Then
            nUpDowIndMin.Minimum = -200
        End If
        If sngIndMin > 32768 Then
            nUpDowIndMin.Value = CDec(-1 * (65536 - sngIndMin))
        Else
            Try
                nUpDowIndMin.Value = (sngIndMin)
            Catch ex As Exception
                nUpDowIndMin.Value = 0
            End Try
        End If


        If sngIndMax > 32768 Then
            nUpDowIndMax.Value = CDec(-1 * (65536 - sngIndMax))
        Else
            Try
                nUpDowIndMax.Value = (sngIndMax)
            Catch ex As Exception
                nUpDowIndMax.Value = 0
            End Try
        End If
        ' The frequency scale is shown and editable only for sensor 16 on channels 1 to 4. In
        ' every other case the group is disabled and its value is left as it was.
        If pintCanal >= 1 And pintCanal <= 4 Then
            If intTempsensor = 16 Then 'Entrada de frequencia
                Try
                    nUDEntradaFreq.Value = sngFreqMaxUnEng
                Catch ex As Exception
                    nUDEntradaFreq.Value = 0
                End Try
                gbFreqMax.Enabled = True
            Else
                gbFreqMax.Enabled = False
            End If
        Else
            gbFreqMax.Enabled = False
        End If

        intAxis = 1
        Do Until intAxis > 2

            ' The stored condition index is selected directly; a missing alarm row gives index 0.
            fcmbCondAlarme(intAxis).SelectedIndex = intCondAlarme(intAxis)


            ' Unlike the other fields, this test converts the wait time to a whole number and
            ' checks bit 15 (32768) instead of comparing with 32768. For example 65506 has the bit
            ' set and shows -30, 32768 itself counts as negative here, and 100 is shown as 100.
            If sngEspera(intAxis) And 32768 Then
                Try
                    ' The value passes through its text form before becoming a Decimal. A result
                    ' outside the box range falls back to the box's Minimum rather than 0.
                    fUpDowTEspera(intAxis).Value = CDec(CStr(-1 * (65536 - sngEspera(intAxis))))
                Catch ex As Exception
                    fUpDowTEspera(intAxis).Value = fUpDowTEspera(intAxis).Minimum
                End Try
            Else
                Try
                    fUpDowTEspera(intAxis).Value = CDec(CStr(sngEspera(intAxis)))
                Catch ex As Exception
                    fUpDowTEspera(intAxis).Value = fUpDowTEspera(intAxis).Minimum
                End Try
            End If


            ' Hysteresis uses the greater-than-32768 rule; an out-of-range result falls back to
            ' the box's Minimum.
            If sngHisterese(intAxis) > 32768 Then
                Try
                    fUpDowHisterese(intAxis).Value = CDec(CStr(-1 * (65536 - sngHisterese(intAxis))))
                Catch ex As Exception
                    fUpDowHisterese(intAxis).Value = fUpDowHisterese(intAxis).Minimum
                End Try
            Else
                Try
                    fUpDowHisterese(intAxis).Value = CDec(CStr(sngHisterese(intAxis)))
                Catch ex As Exception
                    fUpDowHisterese(intAxis).Value = fUpDowHisterese(intAxis).Minimum
                End Try
            End If


            ' Set points use the greater-than-32768 rule. Their range was set from the minimum and
            ' maximum indication by those boxes' ValueChanged handlers, so a set point outside
            ' them falls back to Minimum.
            If sngSetPoint(intAxis) > 32768 Then
                Try
                    fUpDowSetPoint(intAxis).Value = CDec(CStr(-1 * (65536 - sngSetPoint(intAxis))))
                Catch ex As Exception
                    fUpDowSetPoint(intAxis).Value = fUpDowSetPoint(intAxis).Minimum
                End Try
            Else
                Try
                    fUpDowSetPoint(intAxis).Value = CDec(CStr(sngSetPoint(intAxis)))
                Catch ex As Exception
                    fUpDowSetPoint(intAxis).Value = fUpDowSetPoint(intAxis).Minimum
                End Try
            End If

            intAxis = intAxis + 1
        Loop

        blnResult = True
        FunBlnGetBDDadosCanal = blnResult
    End Function
    ''' <summary>
    ''' Adds one grid row per _Config row, read through a separate OLE DB Jet connection to the
    ''' working database. Each row holds a channel label and the text for each alarm code: 0 or null
    ''' uses string 89, 1 uses 90, and any other code uses 91, each offset by gintLanguage. It does
    ''' not clear the grid itself. The running count, not IndexCanal, numbers the rows, so
    ''' dgViewSaida_CellValueChanged relies on row n matching channel n.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeWUC712()
        Dim mConnect As New OleDbConnection
        Dim mCommand As New OleDbCommand
        Dim rsAlarmeWUC712 As OleDbDataReader
        Dim strCanal As String = ""
        Dim intCont As Integer = 0
        Dim intConst As Integer = 0
        Dim strSql As String = ""
        Dim strOldValue As String = ""
        Dim strReadOnly As String = ""

        intConst = 16 'Frequencia
        ' Any runtime error after this point jumps to error_trap, which shows a message and closes
        ' the connection.
        On Error GoTo error_trap 'Runtime Error trap

        mConnect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & "Data Source = " & gstrAppPathDB & "Trab.mdb"
        Dim vel As ConnectionState

        ' Captured before Open, so it holds Closed, and the error path closes the connection
        ' whenever it is reached.
        vel = mConnect.State
        If mConnect.State = ConnectionState.Closed Then mConnect.Open()

        mCommand.Connection = mConnect
        Dim intIntex As Integer = 0
        Dim strNomeDoEquip As String = ""
        Call Sub_GetIDandNomeEqui(intIntex, strNomeDoEquip)
        strSql = "SELECT * FROM " & strNomeDoEquip & "_Config ;"
        mCommand.CommandText = strSql


        rsAlarmeWUC712 = mCommand.ExecuteReader

        Do While rsAlarmeWUC712.Read()
            ' Lets the form process pending messages between rows while the table is read.
            Application.DoEvents()
            If Not IsDBNull(rsAlarmeWUC712.Item("Alarme_1")) Then
                Select Case rsAlarmeWUC712.Item("Alarme_1")
                    Case 0
                        strReadOnly = GetStrings(89 + gintLanguage)
                    Case 1
                        strReadOnly = GetStrings(90 + gintLanguage)
                    Case Else
                        strReadOnly = GetStrings(91 + gintLanguage)
                End Select
            Else
                strReadOnly = GetStrings(89 + gintLanguage)
            End If
            If Not IsDBNull(rsAlarmeWUC712.Item("Alarme_2")) Then
                Select Case rsAlarmeWUC712.Item("Alarme_2")
                    Case 0
                        strOldValue = GetStrings(89 + gintLanguage)
                    Case 1
                        strOldValue = GetStrings(90 + gintLanguage)
                    Case Else
                        strOldValue = GetStrings(91 + gintLanguage)
                End Select
            Else
                strOldValue = GetStrings(89 + gintLanguage)
            End If

            intCont = intCont + 1

            ' The label is a localized prefix followed by the running row count, for example the
            ' prefix with 3 for the third row read.
            strCanal = GetStrings(92 + gintLanguage) & CStr(intCont)
            Dim strSaida2() As String = New String() {strCanal, strReadOnly, strOldValue}
            dgViewSaida.Rows.Add(strSaida2)
        Loop

        rsAlarmeWUC712.Close()
        mConnect.Close()
        mConnect.Dispose()
        mCommand.Dispose()
        ' Reapplied after the rows are added so the label column stays locked.
        dgViewSaida.Columns.Item(0).ReadOnly = True

        Exit Sub
error_trap:
        ' Reached only through On Error; the normal path exits above.
        MsgBox("Error unexpected.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        If vel = ConnectionState.Closed Then mConnect.Close()

    End Sub

    Private Sub dgViewSaida_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick

    End Sub

    ''' <summary>
    ''' Maps the edited row back to channel RowIndex + 1 and converts both cell texts to codes with
    ''' a case-insensitive match: string 90 gives 1, string 91 gives 2, anything else gives 0. A
    ''' stored code of 5 is shown with string 91 and is written back as 2 on the next edit of that
    ''' row. Both codes are saved on every change.
    ''' </summary>
    Private Sub dgViewSaida_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged
        Dim blnResult As Boolean = False

        ' Skips events raised before the grid's window exists or while it has no rows.
        If dgViewSaida.Created Then
            If dgViewSaida.Rows.Count > 0 Then
                Dim intAlarmeType1 As Integer = 0
                Dim intAlarmeType2 As Integer = 0
                ' Stored codes are read before saving so each alarm can be compared with its
                ' previous value.
                blnResult = FunBlnGetOnlyAlarmsDB(e.RowIndex + 1, intAlarmeType1, intAlarmeType2)

                Dim strAlarme1 As String = CStr(dgViewSaida.Rows.Item(e.RowIndex).Cells(1).Value)
                Dim intTipoAlarme1 As Integer = 0
                If StrComp(strAlarme1, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
                    intTipoAlarme1 = 1
                ElseIf StrComp(strAlarme1, GetStrings(91 + gintLanguage), vbTextCompare) = 0 Then
                    intTipoAlarme1 = 2
                Else
                    intTipoAlarme1 = 0
                End If

                ' The file is marked changed only when alarm 1's code differs from the stored one
                ' and a file is open or saved.
                If intAlarmeType1 = intTipoAlarme1 Then
                Else
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        Call frmMain.Sub_IndicarMudanca(True)
                    End If
                End If

                Dim strAlarme2 As String = CStr(dgViewSaida.Rows.Item(e.RowIndex).Cells(2).Value)
                Dim intTipoAlarme2 As Integer = 0
                If StrComp(strAlarme2, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
                    intTipoAlarme2 = 1
                ElseIf StrComp(strAlarme2, GetStrings(91 + gintLanguage), vbTextCompare) = 0 Then
                    intTipoAlarme2 = 2
                Else
                    intTipoAlarme2 = 0
                End If

                ' Same check for alarm 2. Marking twice for one edit has the same effect as once.
                If intAlarmeType2 = intTipoAlarme2 Then
                Else
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        Call frmMain.Sub_IndicarMudanca(True)
                    End If
                End If

                ' Writes both codes whether or not they changed.
                blnResult = FunBlnSaveOnlyAlarmsDB(e.RowIndex + 1, intTipoAlarme1, intTipoAlarme2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the channel only while the alarm panel is hidden. The Close call then raises
    ''' FormClosed, which saves the channel again.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.panelAlarm.Visible = True Then
        Else
            Call FunBlnSalvarBDDadosCanal(CShort(fintCanal))
        End If

        Call Me.Close()

    End Sub

    ''' <summary>
    ''' Assigning an empty string to KeyChar converts to the null character, so typed keys do not
    ''' reach the list and only list selection changes the sensor.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Applies the chosen type's defaults first, then enables the frequency group only for index
    ''' 16. Selecting a sensor programmatically, as FunBlnGetBDDadosCanal and
    ''' FunBlnSalvarBDDadosCanal do, runs the same path.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        Call Sub_HabilitaIndMinEIndMax()
        Dim intIndex As Integer = 0
        Dim objBussinesWUC712 As New cls_Bussines_WUC712
        intIndex = cmbTipoSensor.SelectedIndex
        If intIndex = 16 Then
            gbFreqMax.Enabled = True
        Else
            gbFreqMax.Enabled = False
        End If

        ' Marks the file changed when the selection differs from the channel's stored sensor type and
        ' a file is open or saved.
        If intIndex = objBussinesWUC712.GetTipoSensor(fintCanal) Then
        Else
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the Equip_Detail row for this equipment and the selected sensor index. It sets the
    ''' decimal point and gStrParamCanal(fintCanal).PDecimal: 1 for type 8, 0 otherwise, and type 14
    ''' also zeroes the stored limits. Minimum and maximum come from ValorMinimo and ValorMaximo
    ''' when present, otherwise from gStrParamCanal with the bit-15 decode. The Alterar flag decides
    ''' which boxes stay editable, and a missing row shows error string 224.
    ''' </summary>
    Private Sub Sub_StartTipoSensor()
        Dim intIndexEquip As Integer = 0
        Dim strNomeEquipIndex As String = ""
        Dim strSql As String = ""
        Dim intCanal As Integer = fintCanal

        Call Sub_GetIDandNomeEqui(intIndexEquip, strNomeEquipIndex)


        strSql = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        With gdbConst.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then

                If .Fields("TipoSensor").Value = 8 Then
                    'Ponto decimal
                    gStrParamCanal(intCanal).PDecimal = 1
                    cmbPontoDecimal.SelectedIndex = 1
                    ' The -200 floor is applied only on equipment with an index above 1.
                    If intIndexEquip > 1 Then
                        'Dificil utilizarMinimo e maximo negativos.
                        nUpDowIndMin.Minimum = -200
                        nUpDowOffSet.Minimum = -200
                    End If
                Else
                    If .Fields("TipoSensor").Value >= 0 And .Fields("TipoSensor").Value <= 7 Then
                        'Ponto decimal
                        gStrParamCanal(intCanal).PDecimal = 0
                        cmbPontoDecimal.SelectedIndex = 0
                    Else
                        If .Fields("TipoSensor").Value = 14 Then '14=Nenhum
                            'Ponto decimal
                            gStrParamCanal(intCanal).PDecimal = 0
                            cmbPontoDecimal.SelectedIndex = 0
                            gStrParamCanal(intCanal).IndicMax = 0
                            gStrParamCanal(intCanal).IndicMin = 0
                        Else
                            gStrParamCanal(intCanal).PDecimal = 0
                            cmbPontoDecimal.SelectedIndex = 0
                        End If
                    End If
                End If
                If Not IsDBNull(.Fields("ValorMinimo").Value) Then
                    nUpDowIndMin.Value = .Fields("ValorMinimo").Value
                Else
                    ' Bit 15 marks a stored negative: 65436 shows as -(65536 - 65436) = -100.
                    If (CLng(gStrParamCanal(intCanal).IndicMin) And 32768) = 32768 Then
                        nUpDowIndMin.Value = (-1 * (65536 - gStrParamCanal(intCanal).IndicMin))
                    Else
                        nUpDowIndMin.Value = gStrParamCanal(intCanal).IndicMin
                    End If
                End If
                If Not IsDBNull(.Fields("ValorMaximo").Value) Then
                    ' Only the upper bound of ValorMaximo is clipped, to the box's Maximum. The
                    ' value is not divided by the decimal divisor here.
                    If .Fields("ValorMaximo").Value > nUpDowIndMax.Maximum Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = .Fields("ValorMaximo").Value
                    End If
                Else
                    If (CLng(gStrParamCanal(intCanal).IndicMax) And 32768) = 32768 Then
                        nUpDowIndMax.Value = (-1 * (65536 - gStrParamCanal(intCanal).IndicMax))
                    Else
                        nUpDowIndMax.Value = gStrParamCanal(intCanal).IndicMax
                    End If
                End If
                If .Fields("Alterar").Value = True Then
                    nUpDowIndMin.Enabled = True
                    nUpDowIndMax.Enabled = True
                    cmbPontoDecimal.Enabled = True
                    nUpDowOffSet.Enabled = True
                Else
                    nUpDowIndMin.Enabled = False
                    nUpDowIndMax.Enabled = False
                    cmbPontoDecimal.Enabled = False
                    ' With editing locked, the offset stays editable for every type except 14.
                    If .Fields("TipoSensor").Value = 14 Then
                        nUpDowOffSet.Enabled = False
                    Else
                        nUpDowOffSet.Enabled = True
                    End If
                End If
            Else
                MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
                'Erro Tabela
            End If
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Returns the channel's stored TipoSensor, or -1 when it is null. When no row exists the
    ''' result stays at Nothing, which is 0 for Integer, and any exception returns -2. A missing row
    ''' therefore cannot be told apart from sensor 0.
    ''' </summary>
    Public Function GetTipoSensor(ByVal pintCanal As Integer) As Integer
        Dim intIndexEquip As Integer = 0
        Dim strNomeEquipIndex As String = ""
        Dim strSql As String = ""
        Dim intItem As Integer = Nothing

        Try
            Call Sub_GetIDandNomeEqui(intIndexEquip, strNomeEquipIndex)
            strSql = "SELECT * FROM " & strNomeEquipIndex & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            With gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
                If Not .EOF Then
                    If Not IsDBNull(.Fields("TipoSensor").Value) Then
                        intItem = CInt(.Fields("TipoSensor").Value)
                    Else
                        intItem = -1
                    End If
                End If
                .Close()
            End With
            Return intItem
        Catch ex As Exception
            Return -2
        End Try
    End Function

    ''' <summary>
    ''' Applies the selected sensor type's defaults from Equip_Detail. The steps are: force the
    ''' decimal point; set the minimum and maximum ranges for that decimal point; load ValorMaximo
    ''' and ValorMinimo scaled by the decimal divisor, or the business object's stored limits when
    ''' null; load the frequency scale for type 16; set which boxes are editable from Alterar; and
    ''' for type 15 disable both alarm groups. A missing row shows error string 224 and changes
    ''' nothing else.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim intIndexEquip As Integer = 0
        Dim strNomeEquipIndex As String = ""
        Dim strSql As String = ""
        Dim intCanal As Integer = fintCanal

        Call Sub_GetIDandNomeEqui(intIndexEquip, strNomeEquipIndex)


        strSql = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        With gdbConst.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
            If Not .EOF Then

                ' Changing the index here raises cmbPontoDecimal_SelectedIndexChanged before the
                ' ranges below are set. Types not listed (9 to 13, 15 and above 16) keep the
                ' current decimal point.
                If .Fields("TipoSensor").Value = 8 Then
                    'Ponto decimal
                    cmbPontoDecimal.SelectedIndex = 1
                Else
                    If .Fields("TipoSensor").Value >= 0 And .Fields("TipoSensor").Value <= 7 Then
                        'Ponto decimal
                        cmbPontoDecimal.SelectedIndex = 0
                    Else
                        If .Fields("TipoSensor").Value = 14 Then
                            'Ponto decimal
                            cmbPontoDecimal.SelectedIndex = 0
                        Else
                            If .Fields("TipoSensor").Value = 16 Then
                                cmbPontoDecimal.SelectedIndex = 0
                            End If
                        End If
                    End If
                End If

                Dim intDecimalPlaces As Integer = 0
                Dim intDividir As Integer = 0
                ' The range shrinks tenfold per decimal place, from ±30000 at index 0 to ±30 at
                ' index 3, and the divisor grows tenfold from 1 to 1000.
                Select Case cmbPontoDecimal.SelectedIndex
                    Case 0
                        nUpDowIndMax.Maximum = 30000
                        nUpDowIndMax.Minimum = -30000
                        nUpDowIndMin.Maximum = 30000
                        nUpDowIndMin.Minimum = -30000
                        intDecimalPlaces = 0
                        intDividir = 1
                    Case 1
                        nUpDowIndMax.Maximum = 3000
                        nUpDowIndMax.Minimum = -3000
                        nUpDowIndMin.Maximum = 3000
                        nUpDowIndMin.Minimum = -3000
                        intDecimalPlaces = 1
                        intDividir = 10
                    Case 2
                        nUpDowIndMax.Maximum = 300
                        nUpDowIndMax.Minimum = -300
                        nUpDowIndMin.Maximum = 300
                        nUpDowIndMin.Minimum = -300
                        intDecimalPlaces = 2
                        intDividir = 100
                    Case 3
                        nUpDowIndMax.Maximum = 30
                        nUpDowIndMax.Minimum = -30
                        nUpDowIndMin.Maximum = 30
                        nUpDowIndMin.Minimum = -30
                        intDecimalPlaces = 3
                        intDividir = 1000
                    Case Else
                        intDividir = 1
                End Select

                Dim sngValor As Single = 0

                ' Type 8 limits are taken as stored, without dividing by the decimal divisor.
                If .Fields("TipoSensor").Value = 8 Then
                    intDividir = 1
                End If
                If Not IsDBNull(.Fields("ValorMaximo").Value) Then
                    ' For example ValorMaximo 12000 with decimal index 1 gives 1200, within the
                    ' 3000 maximum. A value above Maximum is clipped to it.
                    sngValor = .Fields("ValorMaximo").Value / intDividir
                    If sngValor > nUpDowIndMax.Maximum Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = sngValor
                    End If
                Else
                    ' With no table value, the stored maximum is decoded by bit 15; 65486 becomes
                    ' -50.
                    If (sObjBussinesWUC712.GetIndMax(fintCanal) And 32768) = 32768 Then
                        nUpDowIndMax.Value = -1 * (65536 - sObjBussinesWUC712.GetIndMax(fintCanal))
                    Else
                        nUpDowIndMax.Value = sObjBussinesWUC712.GetIndMax(fintCanal)
                    End If
                End If
                ' Decimal places are set after the value, which the box rounds to the new number
                ' of places for display.
                nUpDowIndMax.DecimalPlaces = intDecimalPlaces

                If Not IsDBNull(.Fields("ValorMinimo").Value) Then
                    sngValor = .Fields("ValorMinimo").Value / intDividir
                    ' Only values below Minimum are clipped here; for example ValorMinimo -40000
                    ' at index 0 is shown as -30000.
                    If sngValor < nUpDowIndMin.Minimum Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = sngValor
                    End If
                Else
                    If (sObjBussinesWUC712.GetIndMin(fintCanal) And 32768) = 32768 Then
                        nUpDowIndMin.Value = -1 * (65536 - sObjBussinesWUC712.GetIndMin(fintCanal))
                    Else
                        nUpDowIndMin.Value = sObjBussinesWUC712.GetIndMin(fintCanal)
                    End If
                End If
                nUpDowIndMin.DecimalPlaces = intDecimalPlaces

                ' The frequency scale is loaded from the table only for type 16; other types leave
                ' the box unchanged.
                If .Fields("TipoSensor").Value = 16 Then
                    If Not IsDBNull(.Fields("FreqMaxUnEng").Value) Then
                        sngValor = .Fields("FreqMaxUnEng").Value / intDividir
                        If sngValor > nUDEntradaFreq.Maximum Then
                            nUDEntradaFreq.Value = nUDEntradaFreq.Maximum
                        Else
                            nUDEntradaFreq.Value = sngValor
                        End If
                    End If
                End If

                If .Fields("Alterar").Value = True Then
                    nUpDowIndMin.Enabled = True
                    nUpDowIndMax.Enabled = True
                    cmbPontoDecimal.Enabled = True
                    nUpDowOffSet.Enabled = True
                Else
                    nUpDowIndMin.Enabled = False
                    nUpDowIndMax.Enabled = False
                    cmbPontoDecimal.Enabled = False
                    ' With editing locked, the offset is disabled for types 14 and 15 and stays
                    ' editable otherwise.
                    If .Fields("TipoSensor").Value = 14 Or .Fields("TipoSensor").Value = 15 Then
                        nUpDowOffSet.Enabled = False
                    Else
                        nUpDowOffSet.Enabled = True
                    End If
                End If

                ' Type 15 disables both alarm groups; any other type enables them.
                If .Fields("TipoSensor").Value = 15 Then
                    gbAlarme1.Enabled = False
                    gbAlarme2.Enabled = False
                Else
                    gbAlarme1.Enabled = True
                    gbAlarme2.Enabled = True
                End If
            Else
                MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
                'Erro Tabela
            End If
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Same key blocking as the sensor list: only list selection can change the decimal point.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Reads the raw IndMax and IndMin of the current sensor type. If either is null, it leaves
    ''' every box and fintDivisorAnterior unchanged. When no row matches, both limits are 0.
    ''' Otherwise it divides the limits by 10, 100 or 1000 for indexes 1 to 3. It converts the
    ''' offset, limits, frequency scale, hysteresis and set points from the previous divisor to the
    ''' new one, then clears or moves values that fall outside the new range.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim intAxis As Integer = 0
        Dim intIndex As Integer = 0
        Dim rs As Recordset
        Dim strSql As String = ""
        Dim intIndMax As Integer = 0
        Dim intIndMin As Integer = 0
        Dim intIncremento As Single = 0
        Dim intDecimal As Integer = 0
        Dim intDividir As Integer = 0
        Dim intIndex2 As Integer

        Dim intIntex As Integer = 0
        Dim strNomeDoEquip As String = ""
        Call Sub_GetIDandNomeEqui(intIntex, strNomeDoEquip)
        intIndex2 = cmbTipoSensor.SelectedIndex
        strSql = "SELECT * FROM Equip_Detail WHERE Index = " & intIntex & " AND TipoSensor = " & intIndex2 & ";"

        rs = gdbConst.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then
            If IsDBNull(rs.Fields("IndMax").Value) Then
                rs.Close()
                Exit Sub
            End If
            ' Assigning a Double quotient back to an Integer rounds it: IndMax 1999 at index 3
            ' gives 1.999, stored as 2.
            intIndMax = rs.Fields("IndMax").Value
            If IsDBNull(rs.Fields("IndMin").Value) Then
                rs.Close()
                Exit Sub
            End If
            intIndMin = rs.Fields("IndMin").Value
        End If
        rs.Close()

        Select Case cmbPontoDecimal.SelectedIndex
            Case 0
                intDecimal = 1
                intIndMax = intIndMax / intDecimal
                intIndMin = intIndMin / intDecimal
                intIncremento = 1 / intDecimal
                intIndex = 0
            Case 1
                intDecimal = 10
                intIndMax = intIndMax / intDecimal
                intIndMin = intIndMin / intDecimal
                intIncremento = 1 / intDecimal
                intIndex = 1
            Case 2
                intDecimal = 100
                intIndMax = intIndMax / intDecimal
                intIndMin = intIndMin / intDecimal
                intIncremento = 1 / intDecimal
                intIndex = 2
            Case 3
                intDecimal = 1000
                intIndMax = intIndMax / intDecimal
                intIndMin = intIndMin / intDecimal
                intIncremento = 1 / intDecimal
                intIndex = 3
        End Select
        ' Ratio of the new divisor to the previous one. Going from one decimal (10) to two (100)
        ' gives 10, so 12.5 becomes 1.25. Going from two decimals back to none gives 0.01, so 1.25
        ' becomes 125.
        Dim decFator As Decimal = CDec(intDecimal) / fintDivisorAnterior
        ' Fewer decimal places scale the values up, so their ranges are widened first for them to fit.
        For Each nudCaixa As NumericUpDown In {nUpDowOffSet, nUpDowIndMax, nUpDowIndMin, nUDEntradaFreq, nUpDowHisterese1, nUpDowHisterese2}
            ' A NumericUpDown clamps its Value to Minimum and Maximum. Widening first, for example
            ' a maximum of 300 with factor 0.01 growing to 30000, lets the scaled values be
            ' assigned before the final ranges are set.
            nudCaixa.Maximum = Math.Max(nudCaixa.Maximum, nudCaixa.Maximum / decFator)
            nudCaixa.Minimum = Math.Min(nudCaixa.Minimum, nudCaixa.Minimum / decFator)
        Next

        ' Each value moves from the previous decimal point to the new one, then is reset to 0 if
        ' outside the new range.
        If (nUpDowOffSet.Value / decFator > intIndMax) Or (nUpDowOffSet.Value / decFator < intIndMin) Then
            nUpDowOffSet.Value = 0
        Else
            nUpDowOffSet.Value = nUpDowOffSet.Value / decFator
        End If
        nUpDowOffSet.Maximum = intIndMax
        nUpDowOffSet.Minimum = intIndMin
        nUpDowOffSet.Increment = intIncremento
        nUpDowOffSet.DecimalPlaces = intIndex

        ' Max and Min pass their new range to the set points, which are read before that.
        Dim decSetPoint() As Decimal = {0, fUpDowSetPoint(1).Value, fUpDowSetPoint(2).Value}
        nUpDowIndMax.Value = nUpDowIndMax.Value / decFator
        ' The maximum is assigned scaled and then checked; out of range it becomes 0.
        If (nUpDowIndMax.Value > intIndMax) Or (nUpDowIndMax.Value < intIndMin) Then nUpDowIndMax.Value = 0
        nUpDowIndMax.Maximum = intIndMax
        nUpDowIndMax.Minimum = intIndMin
        nUpDowIndMax.Increment = intIncremento
        nUpDowIndMax.DecimalPlaces = intIndex

        nUpDowIndMin.Value = nUpDowIndMin.Value / decFator
        If (nUpDowIndMin.Value > intIndMax) Or (nUpDowIndMin.Value < intIndMin) Then nUpDowIndMin.Value = 0
        nUpDowIndMin.Maximum = intIndMax
        nUpDowIndMin.Minimum = intIndMin
        nUpDowIndMin.Increment = intIncremento
        nUpDowIndMin.DecimalPlaces = intIndex

        ' The frequency scale is rescaled only for sensor index 16. For other types it keeps the
        ' widened range from above.
        If intIndex2 = 16 Then
            nUDEntradaFreq.Value = nUDEntradaFreq.Value / decFator
            If (nUDEntradaFreq.Value > intIndMax) Or (nUDEntradaFreq.Value < intIndMin) Then nUDEntradaFreq.Value = 0
            nUDEntradaFreq.Maximum = intIndMax
            nUDEntradaFreq.Minimum = intIndMin
            nUDEntradaFreq.Increment = intIncremento
            nUDEntradaFreq.DecimalPlaces = intIndex
        End If
        For intAxis = 1 To 2
            ' Hysteresis is scaled and ranged like the indication limits. The wait times are not
            ' rescaled.
            fUpDowHisterese(intAxis).Value = fUpDowHisterese(intAxis).Value / decFator
            If (fUpDowHisterese(intAxis).Value > intIndMax) Or (fUpDowHisterese(intAxis).Value < intIndMin) Then fUpDowHisterese(intAxis).Value = 0
            fUpDowHisterese(intAxis).Maximum = intIndMax
            fUpDowHisterese(intAxis).Minimum = intIndMin
            fUpDowHisterese(intAxis).Increment = intIncremento
            fUpDowHisterese(intAxis).DecimalPlaces = intIndex


            ' The set-point range follows the current indication values rather than the table
            ' limits.
            fUpDowSetPoint(intAxis).Maximum = nUpDowIndMax.Value
            fUpDowSetPoint(intAxis).Minimum = nUpDowIndMin.Value
            fUpDowSetPoint(intAxis).Increment = intIncremento
            fUpDowSetPoint(intAxis).DecimalPlaces = intIndex

            ' A set point whose scaled value falls outside the indication range is set to the
            ' minimum indication instead of 0.
            If (decSetPoint(intAxis) / decFator > nUpDowIndMax.Value) Or (decSetPoint(intAxis) / decFator < nUpDowIndMin.Value) Then
                fUpDowSetPoint(intAxis).Value = nUpDowIndMin.Value
            Else
                fUpDowSetPoint(intAxis).Value = decSetPoint(intAxis) / decFator
            End If
        Next intAxis
        ' Recorded last, so the next change scales from this divisor. The early exits above leave
        ' the old divisor in place.
        fintDivisorAnterior = intDecimal

        ' The file is marked changed only when the index differs from
        ' the channel's stored decimal point and a file is open or saved.
        If cmbPontoDecimal.SelectedIndex = sObjBussinesWUC712.intPontoDecimal(fintCanal) Then
            'Ponto decimal nao foi alterado
        Else
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged

    End Sub


    Private Sub nUpDowHisterese2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowHisterese2.ValueChanged

    End Sub

    ''' <summary>
    ''' Empty handlers below are bound through Handles clauses and do nothing.
    ''' </summary>
    Private Sub frmWUC712AlarmeConfig_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
    End Sub

    Private Sub frmWUC712AlarmeConfig_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
    End Sub


    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        e.KeyChar = String.Empty
    End Sub


    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        e.KeyChar = String.Empty
    End Sub


    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The set-point range always runs from the lower to the higher of the two indication values,
    ''' so an inverted pair such as minimum 10 and maximum 5 still gives 5 to 10. Changing Minimum
    ''' or Maximum can clamp the current set points.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
        Else
            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the maximum handler: whichever indication value is lower becomes the set points'
    ''' Minimum.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        If nUpDowIndMin.Value > nUpDowIndMax.Value Then
            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
        Else
            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
        End If
    End Sub

    Private Sub nUpDowHisterese1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowHisterese1.ValueChanged

    End Sub

    Private Sub nUpDowTEspera1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowTEspera1.ValueChanged

    End Sub

    Private Sub nUpDowSetPoint1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint1.ValueChanged

    End Sub

    Private Sub nUpDowTEspera2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowTEspera2.ValueChanged

    End Sub

    Private Sub nUpDowSetPoint2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint2.ValueChanged

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDEntradaFreq.ValueChanged

    End Sub


    ''' <summary>
    ''' Having a DataError handler, even an empty one, stops the grid from showing its default error
    ''' dialog when a cell value cannot be handled.
    ''' </summary>
    Private Sub dgViewSaida_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgViewSaida.DataError

    End Sub
End Class
