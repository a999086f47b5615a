' Edits one channel's input settings and its two alarms for the equipment found in the working
' database, and shows a grid of per-channel alarm output types. Construction wires the alarm
' control arrays, fills the combo lists from the constant database and loads the grid.
' FunBlnGetBDDadosCanal then loads one channel into the boxes and records it in fintCanal, and
' closing the form writes the boxes back to that channel. Signed values are stored as unsigned
' 16-bit numbers, with a negative value saved as 65536 minus its magnitude. Changing the sensor
' type or decimal point reruns range and scaling logic that rewrites the boxes, and edits raise
' the main window's changed mark.
Option Compare Text

Public Class frmWUC711AlarmeConfig

    ' arrays para agilizar os controles de entrada de dados
    Dim fcmbCondAlarme(2) As ComboBox
    ''' <summary>
    ''' These arrays, together with fcmbCondAlarme above, are indexed 1 for alarm 1 and 2 for alarm
    ''' 2. Slot 0 is never filled, so every loop over them runs 1 To 2. The constructor fills them
    ''' before Sub_InicializaWUC711, which adds the condition items through fcmbCondAlarme.
    ''' </summary>
    Dim fUpDowHisterese(2) As NumericUpDown
    Dim fUpDowTEspera(2) As NumericUpDown
    Dim fUpDowSetPoint(2) As NumericUpDown

    'Variáveis de valores
    Public fintCanal As Integer = 0
    ' Divisor of the decimal point the boxes currently show.
    Dim fintDivisorAnterior As Integer = 1

    'Variáveis de objetos
    Dim sObjBussinesWUC711 As cls_Bussines_WUC711 = New cls_Bussines_WUC711
    ''' <summary>
    ''' The boxes are saved to channel fintCanal on every close, whichever way the form is closed.
    ''' FunBlnGetBDDadosCanal should therefore have loaded a channel first; otherwise the field
    ''' keeps its initial 0 and the save targets the rows with IndexCanal = 0. The business object
    ''' is released only after the save, because the save does not use it.
    ''' </summary>
    Private Sub frmWUC711AlarmeConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        FunBlnSalvarBDDadosCanal(fintCanal)
        sObjBussinesWUC711 = Nothing

    End Sub

    ''' <summary>
    ''' The form opens on the channel panel with the alarm panel hidden. Column 0 holds the channel
    ''' label, so it is made read-only and only the two alarm columns can be edited.
    ''' </summary>
    Private Sub frmWUC711AlarmeConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        panelConfigCanal.Visible = True
        panelAlarm.Visible = False
        dgViewSaida.Columns(0).ReadOnly = True

    End Sub

    ''' <summary>
    ''' Order matters here. The arrays are filled before Sub_InicializaWUC711, which adds items
    ''' through fcmbCondAlarme(1) and (2) and would otherwise find empty slots. The form becomes an
    ''' MDI child of frmMain's default instance, which is also shown.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain
        frmMain.Show()

        '----------------------------------------------------------
        'INICIALIZANDO ARRAYS PARA VALORES DE ENTRADA
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2
        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2
        '----------------------------------------------------------

        Sub_InicializaWUC711()
        ' This runs after the initialisation, so the fixed title set below replaces the title that
        ' Sub_InicializaWUC711 wrote.
        sub_UpdateLanguage_frmWUC711AlarmeConfig()

    End Sub

#Region "Modulo Tratamento de Idioma"
    ''' <summary>
    ''' The captions set here are fixed text. The combo lists and grid labels, by contrast, are
    ''' chosen through GetStrings offset by gintLanguage, so only they change with that setting.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWUC711AlarmeConfig()

        Me.Text = "WUC711"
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
#End Region

    ''' <summary>
    ''' Prepares the form for the current equipment. It reads the first Equipamento row and copies
    ''' that equipment's tables from the constant database into the working one. It then fills the
    ''' sensor, decimal point and alarm condition lists, initialises the business object once, fills
    ''' the alarm grid and adjusts the main menu. The grid is cleared first because
    ''' Sub_AtualizaGridAlarmeWUC711 only appends rows.
    ''' </summary>
    Public Sub Sub_InicializaWUC711()

        Dim mvarStrSQL As String = String.Empty
        Dim mvarRecordSet As DAO.Recordset
        Dim mvarIDEquip As Int16 = 0
        Dim mvarNomeEquip As String = String.Empty

        With dgViewSaida

            .Rows.Clear()

        End With

        ' The suffix from GetStrings, offset by gintLanguage, completes the column names
        ' NomeSensor and CondAlarme. The lists below are therefore filled from whichever column
        ' that suffix selects.
        Dim mvarIDNomeSensor As String = GetStrings(392 + gintLanguage)

        mvarStrSQL = "SELECT * FROM Equipamento ; "

        mvarRecordSet = gdbTrab.OpenRecordset(mvarStrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Only the first Equipamento row is used. With no rows, the ID stays 0 and the name stays
        ' empty, so later table names reduce to bare suffixes such as _Modbus, and the
        ' Equip_Detail query matches Index = 0. In that case gstrEquip keeps its previous value.
        If mvarRecordSet.EOF = False Then
            mvarIDEquip = mvarRecordSet.Fields("EqId").Value
            mvarNomeEquip = mvarRecordSet.Fields("Nome").Value
            gstrEquip = mvarRecordSet.Fields("Nome").Value & "/V" & mvarRecordSet.Fields("Versao").Value
        End If
        mvarRecordSet.Close()

        'Copia tabela alarme do BD Const para o BD Trab
        'alterado o codigo para toda configuração onde for usado a tabela Modbus
        'a tabela sera buscada no BD Trab, a mesma sera criada caso ainda não exista
        Dim intOpenDB As Integer = 0

        Dim strNameDBTab As String = ""

        strNameDBTab = mvarNomeEquip & "_Modbus"
        ' The Modbus table is copied only while the monitoring toolbar button is unchecked and
        ' gintOnLineStatus is 0. The AlarmeReport table below is copied every time.
        If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
            ModSub_CopiaTabela(strNameDBTab, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameDBTab)
        End If

        Dim strAlrmeNameReport As String = ""
        strNameDBTab = mvarNomeEquip & "_AlarmeReport"
        ModSub_CopiaTabela(strNameDBTab, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameDBTab)

        Me.Text = "Garravel  [" & gstrEquip & "]"
        frmMain.stBarLblEquip.Text = gstrEquip

        'Carga do tipo do sensor de entrada
        cmbTipoSensor.Items.Clear()

        ' Rows are added in recordset order, and the list position is later saved and queried as
        ' the TipoSensor number (see FunBlnSalvarBDDadosCanal and Sub_HabilitaIndMinEIndMax).
        ' Position n must therefore be the row whose TipoSensor is n.
        mvarStrSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(mvarIDEquip) & "  "

        mvarRecordSet = gdbConst.OpenRecordset(mvarStrSQL)

        If mvarRecordSet.EOF = False Then
            While mvarRecordSet.EOF = False
                cmbTipoSensor.Items.Add(mvarRecordSet.Fields("NomeSensor" & mvarIDNomeSensor).Value)
                mvarRecordSet.MoveNext()
            End While
        End If
        mvarRecordSet.Close()

        cmbPontoDecimal.Items.Clear()

        ' List positions 0 to 3 are read by the range and scaling code as 0 to 3 decimal places,
        ' with divisors 1, 10, 100 and 1000. The position, not the Formato text, is what gets
        ' saved as PDecimal.
        mvarStrSQL = "SELECT * FROM Ponto_Decimal ; "

        mvarRecordSet = gdbConst.OpenRecordset(mvarStrSQL)

        'carga de ponto decimal
        If mvarRecordSet.EOF = False Then
            While mvarRecordSet.EOF = False
                cmbPontoDecimal.Items.Add(mvarRecordSet.Fields("Formato").Value)
                mvarRecordSet.MoveNext()
            End While
        End If
        mvarRecordSet.Close()

        mvarStrSQL = "SELECT * FROM CAlarme ; "
        fcmbCondAlarme(1).Items.Clear()
        mvarRecordSet = gdbConst.OpenRecordset(mvarStrSQL)

        'carga da condicao de Alarme
        If mvarRecordSet.EOF = False Then
            ' Both alarm combos receive the same items. The selected position is what
            ' FunBlnSalvarBDDadosCanal stores in Cond_Alarme.
            While mvarRecordSet.EOF = False
                fcmbCondAlarme(1).Items.Add(mvarRecordSet.Fields("CondAlarme" & mvarIDNomeSensor).Value)
                fcmbCondAlarme(2).Items.Add(mvarRecordSet.Fields("CondAlarme" & mvarIDNomeSensor).Value)
                mvarRecordSet.MoveNext()
            End While
        End If
        mvarRecordSet.Close()

        ' gintFlagControl is shared with the rest of the program. Once it is 1, later openings of
        ' this form skip Sub_InicializaPrms unless the flag is set back to 0.
        If gintFlagControl = 0 Then

            sObjBussinesWUC711.Sub_InicializaPrms()

            gintFlagControl = 1
        End If

        Sub_AtualizaGridAlarmeWUC711()

        ' The two calls adjust the main window's configuration and alarm monitoring menu and
        ' toolbar entries. The meaning of each flag argument lies in sub_AjustaMenuToolBar.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, _
                False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, _
                True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Writes the boxes back for channel pintCanal. Sensor, offset, decimal point, indication
    ''' limits and maximum frequency go to the _Config row. Each alarm's condition, hysteresis, wait
    ''' time and set point go to the _Alarm row for alarm 1 or 2. For sensor type 8, the burn-out
    ''' value goes to every Config row. Missing rows are skipped without error, and the result is
    ''' True once the end is reached.
    ''' </summary>
    Public Function FunBlnSalvarBDDadosCanal(ByVal pintCanal As Int16) As Boolean

        Dim blnRetorno As Boolean = False
        Dim mvarIDEquip As Integer = 0
        Dim mvarNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(mvarIDEquip, mvarNomeEquip)

        Dim mvarStrSQL As String = String.Empty
        Dim mRcs_TrabParam As DAO.Recordset

        'VERIFICA SE VALOR ESTA OK

        Dim mvarintTipoSensorCanal As Integer = 0
        ' With nothing selected, index 16 is saved and also selected. Assigning SelectedIndex
        ' raises cmbTipoSensor_SelectedIndexChanged, which can rewrite the decimal point and the
        ' indication boxes before they are read below.
        If cmbTipoSensor.SelectedIndex = -1 Then
            mvarintTipoSensorCanal = 16
            cmbTipoSensor.SelectedIndex = 16
        Else
            mvarintTipoSensorCanal = cmbTipoSensor.SelectedIndex
        End If

        Dim mvarOffSetCanal As Single = 0
        ' Negative values are stored in 16-bit two's complement form, as 65536 minus the
        ' magnitude. For example, an offset of -10 is saved as 65526, while zero and positive
        ' values are stored unchanged. FunBlnGetBDDadosCanal reverses this for stored values above
        ' 32768. The same rule is applied to every signed box below.
        If nUpDowOffSet.Value < 0 Then
            mvarOffSetCanal = 65536 - (nUpDowOffSet.Value * (-1))
        Else
            mvarOffSetCanal = nUpDowOffSet.Value
        End If

        Dim mvarPontoDecimalCanal As Integer = 0
        ' With no decimal point selected, 0 is saved and selected. That assignment raises
        ' cmbPontoDecimal_SelectedIndexChanged, which rescales the boxes before the limits are
        ' read on the next lines.
        If cmbPontoDecimal.SelectedIndex = -1 Then
            mvarPontoDecimalCanal = 0
            cmbPontoDecimal.SelectedIndex = 0
        Else
            mvarPontoDecimalCanal = cmbPontoDecimal.SelectedIndex
        End If

        Dim mvarIndMinCanal As Single = 0
        If nUpDowIndMin.Value < 0 Then
            mvarIndMinCanal = 65536 - (nUpDowIndMin.Value * (-1))
        Else
            mvarIndMinCanal = nUpDowIndMin.Value
        End If

        Dim mvarIndMaxCanal As Single = 0
        If nUpDowIndMax.Value < 0 Then
            mvarIndMaxCanal = 65536 - (nUpDowIndMax.Value * (-1))
        Else
            mvarIndMaxCanal = nUpDowIndMax.Value
        End If

        Dim mvarBurnOutCanal As Single = 0
        If nBurnOutUnico.Value < 0 Then
            mvarBurnOutCanal = 65536 - (nBurnOutUnico.Value * (-1))
        Else
            mvarBurnOutCanal = nBurnOutUnico.Value
        End If

        Dim mvarFreqMaxCanal As Single = 0
        ' The frequency is saved only for sensor index 16 with a positive box value. In every
        ' other case 0 is written to FreqMaxUnEng.
        If cmbTipoSensor.SelectedIndex = 16 Then
            If nUDEntradaFreq.Value > 0 Then
                If IsNumeric(nUDEntradaFreq.Value) Then
                    mvarFreqMaxCanal = nUDEntradaFreq.Value
                End If
            End If
        End If

        Dim mintIndexAlarme As Int16 = 0
        ' Each alarm number selects both its control slot and the _Alarm row whose Alarme column
        ' equals it. A missing condition selection saves position 3 and also selects it.
        For mintIndexAlarme = 1 To 2

            Dim mvarCondAlarmeCanal As Integer = 0
            If fcmbCondAlarme(mintIndexAlarme).SelectedIndex = -1 Then
                mvarCondAlarmeCanal = 3
                fcmbCondAlarme(mintIndexAlarme).SelectedIndex = 3
            Else
                mvarCondAlarmeCanal = fcmbCondAlarme(mintIndexAlarme).SelectedIndex
            End If

            Dim mvarTimeEsperaCanal As Single = 0
            If fUpDowTEspera(mintIndexAlarme).Value < 0 Then
                mvarTimeEsperaCanal = 65536 - (fUpDowTEspera(mintIndexAlarme).Value * (-1))
            Else
                mvarTimeEsperaCanal = fUpDowTEspera(mintIndexAlarme).Value
            End If

            Dim mvarHisteresCanal As Single = 0
            If fUpDowHisterese(mintIndexAlarme).Value < 0 Then
                mvarHisteresCanal = 65536 - (fUpDowHisterese(mintIndexAlarme).Value * (-1))
            Else
                mvarHisteresCanal = fUpDowHisterese(mintIndexAlarme).Value
            End If

            Dim mvarSetpointCanal As Single = 0
            If fUpDowSetPoint(mintIndexAlarme).Value < 0 Then
                mvarSetpointCanal = 65536 - (fUpDowSetPoint(mintIndexAlarme).Value * (-1))
            Else
                mvarSetpointCanal = fUpDowSetPoint(mintIndexAlarme).Value
            End If

            ' Table names are built from the equipment name, so each equipment keeps its own
            ' _Alarm, _Config, _Modbus and _AlarmeReport tables.
            mvarStrSQL = "SELECT * FROM " & mvarNomeEquip & "_Alarm WHERE IndexCanal = " & CStr(pintCanal) & " and Alarme = " & CStr(mintIndexAlarme) & ";"

            'Abre recordset das tabelas a serem atualizadas dentro da transaction            
            mRcs_TrabParam = gdbTrab.OpenRecordset(mvarStrSQL)

            'Edita todos os itens do DataBase que precisam ser alterados 

            If mRcs_TrabParam.EOF = False Then
                ' Edit and Update change the row in place. When no row matches the channel and
                ' alarm, nothing is written for that alarm.
                mRcs_TrabParam.Edit()


                'OS demais itens de cada canal sao gravados em WUC711_Alarm

                mRcs_TrabParam.Fields("Histerese").Value = mvarHisteresCanal
                mRcs_TrabParam.Fields("Cond_Alarme").Value = mvarCondAlarmeCanal
                mRcs_TrabParam.Fields("Espera").Value = mvarTimeEsperaCanal
                mRcs_TrabParam.Fields("SetPoint").Value = mvarSetpointCanal
                mRcs_TrabParam.Update(, False)
            End If
            mRcs_TrabParam.Close()
        Next mintIndexAlarme

        ' The Config row holds the channel's input settings. Its Alarme_1 and Alarme_2 columns are
        ' not written here; FunBlnSaveOnlyAlarmsDB writes them from the grid.
        mvarStrSQL = "SELECT * FROM " & mvarNomeEquip & "_Config WHERE IndexCanal = " & CStr(pintCanal) & " ;"
        mRcs_TrabParam = gdbTrab.OpenRecordset(mvarStrSQL)

        If mRcs_TrabParam.EOF = False Then
            mRcs_TrabParam.Edit()

            'alterar dados do equipamento         
            mRcs_TrabParam.Fields("TipoSensor").Value = mvarintTipoSensorCanal
            mRcs_TrabParam.Fields("Offset").Value = mvarOffSetCanal
            mRcs_TrabParam.Fields("PDecimal").Value = mvarPontoDecimalCanal
            mRcs_TrabParam.Fields("Ind_Min").Value = mvarIndMinCanal
            mRcs_TrabParam.Fields("Ind_Max").Value = mvarIndMaxCanal
            mRcs_TrabParam.Fields("FreqMaxUnEng").Value = mvarFreqMaxCanal
            mRcs_TrabParam.Update(, False)
        End If
        mRcs_TrabParam.Close()

        'Se for o wuc811, salvar o BurnOut unico em todos os canais
        If cmbTipoSensor.SelectedIndex = 8 Then
            ' For any sensor type other than 8, BurnOut is not written, so every row keeps its
            ' earlier value. The check reads the combo again, so a default of 16 selected above
            ' counts as not 8.
            mvarStrSQL = "SELECT * FROM " & mvarNomeEquip & "_Config ;"
            mRcs_TrabParam = gdbTrab.OpenRecordset(mvarStrSQL)
            If mRcs_TrabParam.EOF = False Then
                While mRcs_TrabParam.EOF = False
                    mRcs_TrabParam.Edit()
                    mRcs_TrabParam.Fields("BurnOut").Value = mvarBurnOutCanal
                    mRcs_TrabParam.Update(, False)
                    mRcs_TrabParam.MoveNext()
                End While
            End If
            mRcs_TrabParam.Close()
        End If

        blnRetorno = True

        Return blnRetorno

    End Function
    
    ''' <summary>
    ''' Stores the two output alarm codes, 0, 1 or 2 as decoded from the grid, in Alarme_1 and
    ''' Alarme_2 of the channel's Config row. When no row exists for pintIndex, nothing is written.
    ''' </summary>
    Public Function FunBlnSaveOnlyAlarmsDB(ByVal pintIndex As Int16, ByVal pintTipoAlarme1 As Int16, ByVal pintTipoAlarme2 As Int16) As Boolean

        Dim mRcs_TrabParam As DAO.Recordset
        Dim mvarIDEquip As Integer = 0
        Dim mvarNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(mvarIDEquip, mvarNomeEquip)
        Dim mvarStrSQL As String = "SELECT * FROM " & mvarNomeEquip & "_Config WHERE IndexCanal = " & CStr(pintIndex) & " ;"
        mRcs_TrabParam = gdbTrab.OpenRecordset(mvarStrSQL)

        If mRcs_TrabParam.EOF = False Then

            mRcs_TrabParam.Edit()


            mRcs_TrabParam.Fields("Alarme_1").Value = pintTipoAlarme1
            mRcs_TrabParam.Fields("Alarme_2").Value = pintTipoAlarme2
            mRcs_TrabParam.Update(, False)
        End If

        mRcs_TrabParam.Close()

    End Function

    ''' <summary>
    ''' Reads the two alarm codes of one channel into the ByRef arguments. When the row is missing
    ''' or a field is null, the argument keeps the value the caller passed in, which
    ''' dgViewSaida_CellValueChanged sets to 0.
    ''' </summary>
    Public Function FunBlnGetOnlyAlarmsDB(ByVal pintIndex As Int16, ByRef pintTipoAlarme1 As Int16, ByRef pintTipoAlarme2 As Int16) As Boolean

        Dim mRcs_TrabParam As DAO.Recordset
        Dim mvarIDEquip As Integer = 0
        Dim mvarNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(mvarIDEquip, mvarNomeEquip)

        'ESTE PRÓXIMO COMANDO DE BUSCAS NA MODBUS DA QUE TABELA RETIRAR A TABELA DE ALARME

        Dim mvarStrSQL As String = "SELECT * FROM " & mvarNomeEquip & "_Config WHERE IndexCanal = " & CStr(pintIndex) & " ;"

        mRcs_TrabParam = gdbTrab.OpenRecordset(mvarStrSQL)

        If mRcs_TrabParam.EOF = False Then
            If IsDBNull(mRcs_TrabParam.Fields("Alarme_1").Value) = False Then
                pintTipoAlarme1 = mRcs_TrabParam.Fields("Alarme_1").Value
            End If

            If IsDBNull(mRcs_TrabParam.Fields("Alarme_2").Value) = False Then
                pintTipoAlarme2 = mRcs_TrabParam.Fields("Alarme_2").Value
            End If
        End If

        mRcs_TrabParam.Close()

    End Function
    
    ''' <summary>
    ''' Loads channel pintCanal into the form. Config fields and both _Alarm rows are read into
    ''' locals first, and the sensor list is rebuilt for the channel. Only then are the combos and
    ''' boxes set, because each combo assignment raises handlers that reset ranges and values; the
    ''' stored values written afterwards overwrite those. fintCanal is set at once, so the save on
    ''' close targets this channel.
    ''' </summary>
    Public Function FunBlnGetBDDadosCanal(ByVal pintCanal As Int16) As Boolean

        Dim mblnCarregaDadosCanal As Boolean = False

        fintCanal = pintCanal

        Dim mvarIDEquip As Integer = 0
        Dim mvarNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(mvarIDEquip, mvarNomeEquip)

        Dim mvarTipoSensorCanal As Integer = 0
        Dim mvarOffSetCanal As Single = 0
        Dim mvarPontoDecimalCanal As Integer = 0
        Dim mvarIndMinCanal As Single = 0
        Dim mvarIndMaxCanal As Single = 0
        Dim mvarAlarme1Canal As Integer = 0
        Dim mvarAlarme2Canal As Integer = 0
        Dim mvarFreqMaxEngCanal As Single = 0
        Dim mvarBurnOutCanal As Single = 0
        Dim mvarIndexAlarme As Byte = 0

        Dim mvarCondAlarmeCanal(2) As Integer
        Dim mvarHisteresCanal(2) As Single
        Dim mvarTimeEsperaCanal(2) As Single
        Dim mvarSetpointCanal(2) As Single

        Dim mvarStrSQL As String = String.Empty
        Dim mRcs_TrabParam As DAO.Recordset

        mvarStrSQL = "SELECT * FROM " & mvarNomeEquip & "_Config WHERE IndexCanal = " & CStr(pintCanal) & " ;"

        'Abre recordset das tabelas a serem atualizadas dentro da transaction            
        mRcs_TrabParam = gdbTrab.OpenRecordset(mvarStrSQL)

        'Edita todos os itens do DataBase que precisam ser alterados 

        If mRcs_TrabParam.EOF = False Then

            'Obtendo tipo de sensor
            If mRcs_TrabParam.Fields("TipoSensor").Value IsNot System.DBNull.Value Then
                mvarTipoSensorCanal = mRcs_TrabParam.Fields("TipoSensor").Value
            Else
                ' A null sensor type is shown as index 15, and Sub_HabilitaIndMinEIndMax disables
                ' both alarm groups for that type.
                mvarTipoSensorCanal = 15
            End If
            'Obtendo Offset
            If mRcs_TrabParam.Fields("Offset").Value IsNot System.DBNull.Value Then
                mvarOffSetCanal = mRcs_TrabParam.Fields("Offset").Value
            End If
            'Obtendo ponto decimal
            If mRcs_TrabParam.Fields("PDecimal").Value IsNot System.DBNull.Value Then
                mvarPontoDecimalCanal = mRcs_TrabParam.Fields("PDecimal").Value
            End If
            'Obtendo indicacao minima
            If mRcs_TrabParam.Fields("Ind_Min").Value IsNot System.DBNull.Value Then
                mvarIndMinCanal = mRcs_TrabParam.Fields("Ind_Min").Value
            End If
            'Obtendo indicacao maxima
            If mRcs_TrabParam.Fields("Ind_Max").Value IsNot System.DBNull.Value Then
                mvarIndMaxCanal = mRcs_TrabParam.Fields("Ind_Max").Value
            End If
            'Obtendo indicações de alarmes 1
            If mRcs_TrabParam.Fields("Alarme_1").Value IsNot System.DBNull.Value Then
                mvarAlarme1Canal = mRcs_TrabParam.Fields("Alarme_1").Value
            End If
            'Obtendo indicações de alarmes 2
            If mRcs_TrabParam.Fields("Alarme_2").Value IsNot System.DBNull.Value Then
                mvarAlarme2Canal = mRcs_TrabParam.Fields("Alarme_2").Value
            End If
            'Obtendo valor de frequencia em unidades de engenharia
            If mRcs_TrabParam.Fields("FreqMaxUnEng").Value IsNot System.DBNull.Value Then
                mvarFreqMaxEngCanal = mRcs_TrabParam.Fields("FreqMaxUnEng").Value
            End If
            'BurnOut
            If mRcs_TrabParam.Fields("BurnOut").Value IsNot System.DBNull.Value Then
                mvarBurnOutCanal = mRcs_TrabParam.Fields("BurnOut").Value
            End If

        End If
        mRcs_TrabParam.Close()

        'OS demais itens de cada canal sao gravados em WUC711_Alarm

        'Alteração em função da solicitação de tempos lidos como números negativos
        'vindos como unintenger menores que 65563
        Dim mvarIDNomeSensor As String = GetStrings(392 + gintLanguage)
        Dim mvarStrSQL2 As String = String.Empty
        ' Channels 1 to 4 list every sensor row of the equipment, while other channels leave out
        ' rows with IsFrequence set. Because the list position doubles as the sensor number, the
        ' stored TipoSensor must fall within the shorter list on those channels.
        If pintCanal >= 1 And pintCanal <= 4 Then
            mvarStrSQL2 = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(mvarIDEquip) & " ; "
        Else 'apenas canais analógicos
            mvarStrSQL2 = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(mvarIDEquip) & " AND IsFrequence = FALSE "
        End If

        cmbTipoSensor.Items.Clear()
        Dim mRcs_TrabParam2 As DAO.Recordset = gdbConst.OpenRecordset(mvarStrSQL2)
        If mRcs_TrabParam2.EOF = False Then
            While mRcs_TrabParam2.EOF = False
                cmbTipoSensor.Items.Add(mRcs_TrabParam2.Fields("NomeSensor" & mvarIDNomeSensor).Value)
                mRcs_TrabParam2.MoveNext()
            End While
        End If
        mRcs_TrabParam2.Close()

        For mvarIndexAlarme = 1 To 2
            ' Alarm number 1 or 2 picks both the _Alarm row and the slot in the local arrays,
            ' whose element 0 stays unused. A missing row leaves every field of that alarm at 0.
            mvarStrSQL = "SELECT * FROM " & mvarNomeEquip & "_Alarm WHERE IndexCanal = " & CStr(pintCanal) & " and Alarme = " & mvarIndexAlarme & ";"

            'Abre recordset das tabelas a serem atualizadas dentro da transaction            
            mRcs_TrabParam = gdbTrab.OpenRecordset(mvarStrSQL)

            If mRcs_TrabParam.EOF = False Then

                'Obtendo valor de histerese
                If mRcs_TrabParam.Fields("Histerese").Value IsNot System.DBNull.Value Then
                    mvarHisteresCanal(mvarIndexAlarme) = mRcs_TrabParam.Fields("Histerese").Value
                End If
                'Obtendo condição de alarmes
                If mRcs_TrabParam.Fields("Cond_Alarme").Value IsNot System.DBNull.Value Then
                    mvarCondAlarmeCanal(mvarIndexAlarme) = mRcs_TrabParam.Fields("Cond_Alarme").Value
                End If
                'Obtendo tempos de espera
                If mRcs_TrabParam.Fields("Espera").Value IsNot System.DBNull.Value Then
                    mvarTimeEsperaCanal(mvarIndexAlarme) = mRcs_TrabParam.Fields("Espera").Value
                End If
                'Obtendo setpoint
                If mRcs_TrabParam.Fields("SetPoint").Value IsNot System.DBNull.Value Then
                    mvarSetpointCanal(mvarIndexAlarme) = mRcs_TrabParam.Fields("SetPoint").Value
                End If

            End If

            mRcs_TrabParam.Close()

        Next mvarIndexAlarme
        Me.Text = gstrEquip & ": Canal " & pintCanal

        ' The sensor type is assigned first, which runs cmbTipoSensor_SelectedIndexChanged to set
        ' the type's decimal point and limits. The stored decimal point is then selected, which
        ' rescales the boxes. The stored values written after this overwrite those defaults.
        cmbTipoSensor.SelectedIndex = mvarTipoSensorCanal '(Até aqui só altera o selected do cmbTipoSensor)
        cmbPontoDecimal.SelectedIndex = mvarPontoDecimalCanal
        ' For sensor type 8 on equipment IDs above 1, the offset may go down to -200. The limit is
        ' lowered before the value is set, because the decoding branch below assigns without a
        ' fallback.
        If mvarTipoSensorCanal = 8 And mvarIDEquip > 1 Then 'Permitindo Offsets negativos em Wuc811
            nUpDowOffSet.Minimum = -200
        End If
        ' Stored values above 32768 are decoded as negative; for example, 65526 becomes -10. In
        ' the other branch, a value the box cannot hold falls back to 0.
        If mvarOffSetCanal > 32768 Then
            nUpDowOffSet.Value = -1 * (65536 - mvarOffSetCanal)
        Else
            Try
                nUpDowOffSet.Value = mvarOffSetCanal
            Catch ex As Exception
                nUpDowOffSet.Value = 0
            End Try
        End If
        If mvarTipoSensorCanal = 8 And mvarIDEquip > 1 Then 'Permitindo Ind. mínima negativa em Wuc811
            nUpDowIndMin.Minimum = -200
        End If
        If mvarIndMinCanal > 32768 Then
            nUpDowIndMin.Value = -1 * (65536 - mvarIndMinCanal)
        Else
            Try
                nUpDowIndMin.Value = mvarIndMinCanal
            Catch ex As Exception
                nUpDowIndMin.Value = 0
            End Try
        End If
        If mvarIndMaxCanal > 32768 Then
            nUpDowIndMax.Value = -1 * (65536 - mvarIndMaxCanal)
        Else
            Try
                nUpDowIndMax.Value = mvarIndMaxCanal
            Catch ex As Exception
                nUpDowIndMax.Value = 0
            End Try
        End If

        'Gerenciar frequência
        If pintCanal >= 1 And pintCanal <= 4 Then
            ' The maximum frequency is loaded and editable only on channels 1 to 4 with sensor
            ' type 16. Everywhere else the group is disabled and the box keeps its current value.
            If mvarTipoSensorCanal = 16 Then
                Try
                    nUDEntradaFreq.Value = mvarFreqMaxEngCanal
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

        For mvarIndexAlarme = 1 To 2

            fcmbCondAlarme(mvarIndexAlarme).SelectedIndex = mvarCondAlarmeCanal(mvarIndexAlarme)
            'CORRECAO DE TEMPOS LIDOS COMO NEGATIVOS
            If mvarTimeEsperaCanal(mvarIndexAlarme) And 32768 Then
                Try
                    fUpDowTEspera(mvarIndexAlarme).Value = CStr(-1 * (65536 - mvarTimeEsperaCanal(mvarIndexAlarme)))
                Catch ex As Exception
                    fUpDowTEspera(mvarIndexAlarme).Value = fUpDowTEspera(mvarIndexAlarme).Minimum
                End Try
            Else
                Try
                    fUpDowTEspera(mvarIndexAlarme).Value = CStr(mvarTimeEsperaCanal(mvarIndexAlarme))
                Catch ex As Exception
                    fUpDowTEspera(mvarIndexAlarme).Value = fUpDowTEspera(mvarIndexAlarme).Minimum
                End Try
            End If

            ' Hysteresis and set point use the above-32768 rule. For example, a stored 65535
            ' becomes -1, while 32768 stays positive and usually falls back to the box Minimum.
            If mvarHisteresCanal(mvarIndexAlarme) > 32768 Then
                Try
                    fUpDowHisterese(mvarIndexAlarme).Value = CStr(-1 * (65536 - mvarHisteresCanal(mvarIndexAlarme)))
                Catch ex As Exception
                    fUpDowHisterese(mvarIndexAlarme).Value = fUpDowHisterese(mvarIndexAlarme).Minimum
                End Try
            Else
                Try
                    fUpDowHisterese(mvarIndexAlarme).Value = CStr(mvarHisteresCanal(mvarIndexAlarme))
                Catch ex As Exception
                    fUpDowHisterese(mvarIndexAlarme).Value = fUpDowHisterese(mvarIndexAlarme).Minimum
                End Try
            End If

            If mvarSetpointCanal(mvarIndexAlarme) > 32768 Then
                Try
                    fUpDowSetPoint(mvarIndexAlarme).Value = CStr(-1 * (65536 - mvarSetpointCanal(mvarIndexAlarme)))
                Catch ex As Exception
                    fUpDowSetPoint(mvarIndexAlarme).Value = fUpDowSetPoint(mvarIndexAlarme).Minimum
                End Try
            Else
                Try
                    fUpDowSetPoint(mvarIndexAlarme).Value = CStr(mvarSetpointCanal(mvarIndexAlarme))
                Catch ex As Exception
                    fUpDowSetPoint(mvarIndexAlarme).Value = fUpDowSetPoint(mvarIndexAlarme).Minimum
                End Try
            End If

        Next mvarIndexAlarme
        ' Burn-out follows the same decoding. The box is filled for every sensor type, even though
        ' only type 8 enables its group.
        If mvarBurnOutCanal > 32768 Then
            nBurnOutUnico.Value = -1 * (65536 - mvarBurnOutCanal)
        Else
            Try
                nBurnOutUnico.Value = mvarBurnOutCanal
            Catch ex As Exception
                nBurnOutUnico.Value = 0
            End Try
        End If

        mblnCarregaDadosCanal = True

        Return mblnCarregaDadosCanal

    End Function

    ''' <summary>
    ''' Appends one grid row per Config row, reading through a separate Jet OLE DB connection to
    ''' Trab.mdb. Column 0 is a label plus a running counter starting at 1, and columns 1 and 2 show
    ''' Alarme_1 and Alarme_2 as text. The counter, not IndexCanal, numbers the rows, and the cell
    ''' handler maps row r to channel r + 1, so channels must come back in order 1, 2, 3. Callers
    ''' clear the grid first.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeWUC711() 'Carregar_grdWUC711_alarme

        Dim mIntCanal As String = ""
        Dim mintCont As Integer = 0
        Dim mintFUN As Integer
        Dim mvarCondAlarmMax, mvarCondAlarmMin As String

        mintFUN = 16

        ' Any error jumps to the handler at the end, which shows a message and closes the
        ' connection. Rows already added stay in the grid.
        On Error GoTo Erro_Carregar_grdWUC711_alarme

        Dim mvarAdoConn As New OleDb.OleDbConnection
        Dim mvarAdoCmd As New OleDb.OleDbCommand
        Dim mvarAdoRs As OleDb.OleDbDataReader
        Dim mstSQL As String

        '/* Get connection string */

        mvarAdoConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

        ' The state is captured before Open. For this newly created connection it is Closed, so
        ' the error path closes the connection.
        Dim mConnStateOpenClose As ConnectionState = mvarAdoConn.State
        If mvarAdoConn.State = ConnectionState.Closed Then

            mvarAdoConn.Open()

        End If

        '/* Atach connection */
        mvarAdoCmd.Connection = mvarAdoConn
        
        '/* ## I - Fetch entries from Config table - START  */
        Dim mintIDequip As Integer = 0
        Dim mstrNomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(mintIDequip, mstrNomeEquip)

        mstSQL = "SELECT * FROM " & mstrNomeEquip & "_Config" & " ;"

        '/* Fetch all canals */

        mvarAdoCmd.CommandText = mstSQL
        mvarAdoRs = mvarAdoCmd.ExecuteReader

        Do While mvarAdoRs.Read()

            ' DoEvents lets the window process its messages while each row is read.
            Application.DoEvents()

            ' Codes map to labels as follows: null or 0 gives string 89, 1 gives string 90, and
            ' any other value gives string 91, each offset by gintLanguage. The cell handler
            ' reverses this by comparing text, so the three strings must differ from each other.
            If Not IsDBNull(mvarAdoRs("Alarme_1")) Then

                If mvarAdoRs("Alarme_1") = 0 Then
                    mvarCondAlarmMin = GetStrings(89 + gintLanguage)
                Else
                    If mvarAdoRs("Alarme_1") = 1 Then
                        mvarCondAlarmMin = GetStrings(90 + gintLanguage)
                    Else
                        mvarCondAlarmMin = GetStrings(91 + gintLanguage)
                    End If
                End If

            Else

                mvarCondAlarmMin = GetStrings(89 + gintLanguage)

            End If

            If Not IsDBNull(mvarAdoRs("Alarme_2")) Then
                If mvarAdoRs("Alarme_2") = 0 Then
                    mvarCondAlarmMax = GetStrings(89 + gintLanguage)
                Else
                    If mvarAdoRs("Alarme_2") = 1 Then
                        mvarCondAlarmMax = GetStrings(90 + gintLanguage)
                    Else
                        mvarCondAlarmMax = GetStrings(91 + gintLanguage)
                    End If
                End If
            Else
                mvarCondAlarmMax = GetStrings(89 + gintLanguage)
            End If

            mintCont = mintCont + 1

            '/* add canal to DataGrid */
            mIntCanal = GetStrings(92 + gintLanguage) & CStr(mintCont)

            Dim row As String() = New String() {mIntCanal, mvarCondAlarmMin, mvarCondAlarmMax}

            dgViewSaida.Rows.Add(row)

        Loop

        mvarAdoRs.Close()
        mvarAdoConn.Close()
        mvarAdoConn.Dispose()
        mvarAdoCmd.Dispose()
        dgViewSaida.Columns(0).ReadOnly = True

        Exit Sub
Erro_Carregar_grdWUC711_alarme:

        MsgBox("Error unexpected.", MsgBoxStyle.Critical)

        If mConnStateOpenClose = ConnectionState.Closed Then
            mvarAdoConn.Close()
        End If

    End Sub
       
    Private Sub dgViewSaida_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick

    End Sub

    Private Sub dgViewSaida_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellEndEdit

    End Sub

    Private Sub dgViewSaida_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged

        Dim bln_OK As Boolean = False 'error control variable
        Dim intAlarmeType1 As Integer = 0 'Alarme Min atual
        Dim intAlarmeType2 As Integer = 0 'Alarme Max atual

        If Me.dgViewSaida.Created Then
            If Me.dgViewSaida.Rows.Count > 0 Then
                ' Row 0 is channel 1, row 1 is channel 2, and so on, matching the counter used
                ' when the grid was filled.
                Dim pintIndex As Int16 = e.RowIndex + 1
                bln_OK = FunBlnGetOnlyAlarmsDB(pintIndex, intAlarmeType1, intAlarmeType2)

                Dim mstrSaidaAlarmMin, mstrSaidaAlarmMax As String

                '1. check the incoming data
                mstrSaidaAlarmMin = CStr(dgViewSaida.Rows(e.RowIndex).Cells(1).Value)

                Dim mintSaidaAlarmMin = 0

                ' Text equal to string 90 gives code 1, and string 91 gives code 2. Anything else,
                ' including an empty cell or the string 89 label, gives 0. StrComp with Text
                ' ignores case.
                If StrComp(mstrSaidaAlarmMin, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                    mintSaidaAlarmMin = 1
                Else
                    If StrComp(mstrSaidaAlarmMin, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                        mintSaidaAlarmMin = 2
                    Else
                        mintSaidaAlarmMin = 0
                    End If
                End If

                '2. change saida value (stored into array)
                If intAlarmeType1 <> mintSaidaAlarmMin Then
                    ' The change mark is raised only while a file is open or has been saved;
                    ' otherwise only the database is updated below.
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If


                mstrSaidaAlarmMax = CStr(dgViewSaida.Rows(e.RowIndex).Cells(2).Value)

                Dim mintSaidaAlarmMax = 0

                If StrComp(mstrSaidaAlarmMax, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                    mintSaidaAlarmMax = 1
                Else
                    If StrComp(mstrSaidaAlarmMax, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                        mintSaidaAlarmMax = 2
                    Else
                        mintSaidaAlarmMax = 0
                    End If
                End If

                '2. change saida value (stored into array)
                If intAlarmeType2 <> mintSaidaAlarmMax Then
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If

                'Grava as alterações no BD        
                bln_OK = FunBlnSaveOnlyAlarmsDB(e.RowIndex + 1, mintSaidaAlarmMin, mintSaidaAlarmMax)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With the alarm panel visible, nothing is saved here. Otherwise the channel is saved, and
    ''' Me.Close then raises FormClosed, which saves the same channel once more.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If panelAlarm.Visible = True Then

        Else

            'Salvar a seleção anterior, antes de mudar de sensor
            FunBlnSalvarBDDadosCanal(fintCanal)
            
        End If
        Me.Close()
    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress

        e.KeyChar = ""

    End Sub

    ''' <summary>
    ''' Rebuilds ranges and defaults for the new type through Sub_HabilitaIndMinEIndMax. It enables
    ''' the burn-out group only for type 8 and the frequency group only for type 16. The change mark
    ''' is raised when the selection differs from intTipoSensor(fintCanal) of a freshly created
    ''' business object and a file is open or saved.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged

        'CARREGA VALORES INICIAIS DE ACORDO COM O TIPO DE SENSOR DEFINIDO PARA O CANAL
        Sub_HabilitaIndMinEIndMax()
        Dim objBussinessBuffer As New cls_Bussines_WUC711

        Select Case cmbTipoSensor.SelectedIndex
            Case 8
                gbBurnOutUnico.Enabled = True
            Case Else
                gbBurnOutUnico.Enabled = False
        End Select
        Select Case (cmbTipoSensor.SelectedIndex)
            Case 16
                gbFreqMax.Enabled = True
            Case Else
                gbFreqMax.Enabled = False
        End Select
        If cmbTipoSensor.SelectedIndex = objBussinessBuffer.intTipoSensor(fintCanal) Then
            'nada muda
        Else
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
        objBussinessBuffer = Nothing
    End Sub
    ''' <summary>
    ''' Applies the defaults of the selected sensor type for channel fintCanal from its Equip_Detail
    ''' row. It sets the decimal point in both gStrParamCanal and the combo, and fills the limits
    ''' from ValorMinimo and ValorMaximo. When those are null, it uses gStrParamCanal decoded from
    ''' 16-bit form. Editing is enabled from Alterar. With no matching row, it shows string 224 and
    ''' changes nothing.
    ''' </summary>
    Private Sub Sub_StartTipoSensor()

        Dim mstrSQL As String
        Dim mRcs_Equipa As DAO.Recordset
        Dim mIntIndexCanal As Integer = fintCanal 'Índice do canal atual
        Dim mIntIndexEquip As Integer = 0
        Dim mstrNameEquip As String = ""

        Sub_GetIDandNomeEqui(mIntIndexEquip, mstrNameEquip)

        mstrSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(mIntIndexEquip) & " AND TipoSensor = " & CStr(cmbTipoSensor.SelectedIndex) & ""
        mRcs_Equipa = gdbConst.OpenRecordset(mstrSQL)

        If mRcs_Equipa.EOF = False Then
            'Carrega o ponto decimal default para o tipo de sensor
            If mRcs_Equipa.Fields("TipoSensor").Value = 8 Then
                ' Type 8 gets one decimal place. On equipment IDs above 1, the minimum indication
                ' and the offset may also go down to -200.
                gStrParamCanal(mIntIndexCanal).PDecimal = 1
                cmbPontoDecimal.SelectedIndex = 1
                'Ajustar limites de indicação para Wuc811 (prédio) com offsets negativos
                If mIntIndexEquip > 1 Then
                    nUpDowIndMin.Minimum = -200
                    nUpDowOffSet.Minimum = -200
                End If
            ElseIf (mRcs_Equipa.Fields("TipoSensor").Value >= 0) And (mRcs_Equipa.Fields("TipoSensor").Value <= 7) Then
                gStrParamCanal(mIntIndexCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf mRcs_Equipa.Fields("TipoSensor").Value = 14 Then 'BANDA ESTREITA SEMPRE INTEIRA
                gStrParamCanal(mIntIndexCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                ' Zeroing IndicMax and IndicMin means the null-limit fallback below shows 0 for
                ' this type.
                gStrParamCanal(mIntIndexCanal).IndicMax = 0
                gStrParamCanal(mIntIndexCanal).IndicMin = 0
            Else
                gStrParamCanal(mIntIndexCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
            End If

            If Not (IsDBNull(mRcs_Equipa.Fields("ValorMinimo").Value)) Then
                nUpDowIndMin.Value = mRcs_Equipa.Fields("ValorMinimo").Value
            Else
                ' Bit 15 set marks a negative value: 65526 has it and becomes -10, while 500 does
                ' not and is shown unchanged.
                If (Convert.ToInt64(gStrParamCanal(mIntIndexCanal).IndicMin) And 32768) = 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - gStrParamCanal(mIntIndexCanal).IndicMin)
                Else
                    nUpDowIndMin.Value = gStrParamCanal(mIntIndexCanal).IndicMin
                End If
            End If

            If Not (IsDBNull(mRcs_Equipa.Fields("ValorMaximo").Value)) Then
                ' A table maximum above the box Maximum is clamped to it instead of raising an
                ' out-of-range error. The minimum above has no such clamp.
                If (mRcs_Equipa.Fields("ValorMaximo").Value) > nUpDowIndMax.Maximum Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = mRcs_Equipa.Fields("ValorMaximo").Value
                End If
            Else
                If (Convert.ToInt64(gStrParamCanal(mIntIndexCanal).IndicMax) And 32768) = 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - gStrParamCanal(mIntIndexCanal).IndicMax)
                Else
                    nUpDowIndMax.Value = gStrParamCanal(mIntIndexCanal).IndicMax
                End If
            End If

            ' Alterar decides whether the limits, decimal point and offset may be edited. When it
            ' is false, the offset still stays editable except for type 14.
            If mRcs_Equipa.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                If mRcs_Equipa.Fields("TipoSensor").Value = 14 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        mRcs_Equipa.Close()

    End Sub
    ''' <summary>
    ''' Returns the stored sensor type for pintCanal. It returns -1 when the field is null and -2
    ''' when any exception is raised. When no Config row exists it returns 0, because the function's
    ''' return variable keeps its default.
    ''' </summary>
    Public Function GetTipoSensor(ByVal pintCanal As Integer) As Integer

        Dim mvarRecordSet As DAO.Recordset

        Try

            Dim mvarIDEquip As Integer = 0
            Dim mvarNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(mvarIDEquip, mvarNomeEquip)

            Dim mvarStrSQL As String = "SELECT * FROM " & mvarNomeEquip & "_Config WHERE IndexCanal = " & CStr(pintCanal) & " ;"

            mvarRecordSet = gdbTrab.OpenRecordset(mvarStrSQL)

            If mvarRecordSet.EOF = False Then

                If Not (IsDBNull(mvarRecordSet.Fields("TipoSensor").Value)) Then
                    GetTipoSensor = mvarRecordSet.Fields("TipoSensor").Value
                Else
                    GetTipoSensor = -1
                End If
            End If

            mvarRecordSet.Close()

            Return GetTipoSensor

        Catch
            Return -2

        End Try

    End Function

    ''' <summary>
    ''' Applies the selected sensor type to the input boxes using its Equip_Detail row. It picks the
    ''' decimal point, sets the indication ranges for it and loads the default limits divided by the
    ''' divisor. It also sets the frequency default for type 16, enables editing from Alterar and
    ''' disables both alarm groups for type 15. cmbTipoSensor_SelectedIndexChanged calls it first,
    ''' so it also runs whenever code assigns the sensor combo.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()

        Dim mstrSQL As String
        Dim mRcs_Equipa As DAO.Recordset
        Dim mIntIndexCanal As Integer = fintCanal 'Índice do canal atual
        Dim mIntIndexEquip As Integer = 0
        Dim mstrNameEquip As String = ""

        Sub_GetIDandNomeEqui(mIntIndexEquip, mstrNameEquip)

        mstrSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(mIntIndexEquip) & " AND TipoSensor = " & CStr(cmbTipoSensor.SelectedIndex) & ""
        mRcs_Equipa = gdbConst.OpenRecordset(mstrSQL)
        'Número de casas decimais de acordo com o tipo de sensor. Manuseio de sensores
        If mRcs_Equipa.EOF = False Then

            ' Setting cmbPontoDecimal here raises its SelectedIndexChanged handler when the index
            ' actually changes. That handler rescales the boxes before the ranges below are
            ' applied. Types not listed keep the current decimal point.
            If (mRcs_Equipa.Fields("TipoSensor").Value = 8) Then
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf (mRcs_Equipa.Fields("TipoSensor").Value >= 0) And (mRcs_Equipa.Fields("TipoSensor").Value <= 7) Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf (mRcs_Equipa.Fields("TipoSensor").Value = 14) Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf (mRcs_Equipa.Fields("TipoSensor").Value = 16) Then
                cmbPontoDecimal.SelectedIndex = 0
            End If

            Dim mintDivisor As Integer = 0
            Dim mintDecimalPoints As Integer = 0

            'Definição das faixas mínimas e máximas
            Select Case (cmbPontoDecimal.SelectedIndex)

                ' Each extra decimal place shrinks the range tenfold, keeping the raw value within
                ' plus or minus 30000. Zero places give 30000 and divisor 1; one place gives 3000
                ' and 10; two give 300 and 100; three give 30 and 1000. With no decimal point
                ' selected, the divisor is 1 and the ranges stay as they were.
                Case 0
                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -(30000)
                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -(30000)
                    mintDecimalPoints = 0
                    mintDivisor = 1

                Case 1
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -(3000)
                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -(3000)
                    mintDecimalPoints = 1
                    mintDivisor = 10

                Case 2
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -(300)
                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -(300)
                    mintDecimalPoints = 2
                    mintDivisor = 100

                Case 3
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -(30)
                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -(30)
                    mintDecimalPoints = 3
                    mintDivisor = 1000

                Case Else
                    mintDivisor = 1

            End Select

            'Verifica tipo de sensor para definir ajuste de tratamento de ponto decimal
            Dim sngIndMax As Single = 0
            Dim sngIndMin As Single = 0
            ' Type 8 shows one decimal place, but its table limits are not divided. A ValorMaximo
            ' of 5000 therefore stays 5000 and is clamped to the 3000 maximum, whereas for another
            ' type at one place it becomes 500.0.
            If mRcs_Equipa.Fields("TipoSensor").Value = 8 Then
                mintDivisor = 1
            End If

            'Ajusta índices 
            If Not (IsDBNull(mRcs_Equipa.Fields("ValorMaximo").Value)) Then
                sngIndMax = mRcs_Equipa.Fields("ValorMaximo").Value / mintDivisor
                If sngIndMax > Convert.ToSingle(nUpDowIndMax.Maximum) Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = sngIndMax
                End If
            Else
                ' With no table maximum, the value from the business object for fintCanal is used,
                ' decoded from 16-bit form when bit 15 is set. The minimum below follows the same
                ' rule.
                If (sObjBussinesWUC711.GetIndMax(fintCanal) And 32768) = 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - sObjBussinesWUC711.GetIndMax(fintCanal))
                Else
                    nUpDowIndMax.Value = sObjBussinesWUC711.GetIndMax(fintCanal)
                End If
            End If
            nUpDowIndMax.DecimalPlaces = mintDecimalPoints

            If Not (IsDBNull(mRcs_Equipa.Fields("ValorMinimo").Value)) Then
                sngIndMin = mRcs_Equipa.Fields("ValorMinimo").Value / mintDivisor
                If sngIndMin < Convert.ToSingle(nUpDowIndMin.Minimum) Then
                    nUpDowIndMin.Value = nUpDowIndMin.Minimum
                Else
                    nUpDowIndMin.Value = sngIndMin
                End If
            Else
                If (sObjBussinesWUC711.GetIndMin(fintCanal) And 32768) = 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - sObjBussinesWUC711.GetIndMin(fintCanal))
                Else
                    nUpDowIndMin.Value = sObjBussinesWUC711.GetIndMin(fintCanal)
                End If
            End If
            nUpDowIndMin.DecimalPlaces = mintDecimalPoints

            ' For frequency sensors, the table's FreqMaxUnEng, divided like the limits, becomes
            ' the default maximum frequency and is clamped to the box Maximum. A null value leaves
            ' the box unchanged.
            If mRcs_Equipa.Fields("TipoSensor").Value = 16 Then 'Frequencia
                If Not (IsDBNull(mRcs_Equipa.Fields("FreqMaxUnEng").Value)) Then
                    sngIndMax = mRcs_Equipa.Fields("FreqMaxUnEng").Value / mintDivisor
                    If sngIndMax > Convert.ToSingle(nUDEntradaFreq.Maximum) Then
                        nUDEntradaFreq.Value = nUDEntradaFreq.Maximum
                    Else
                        nUDEntradaFreq.Value = sngIndMax
                    End If
                End If
            End If

            If mRcs_Equipa.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                ' When editing is locked, types 14 and 15 also lock the offset; every other locked
                ' type keeps the offset editable.
                If (mRcs_Equipa.Fields("TipoSensor").Value = 14) Or (mRcs_Equipa.Fields("TipoSensor").Value = 15) Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If

            ' Type 15, which FunBlnGetBDDadosCanal also uses for a null stored type, disables both
            ' alarm groups. Every other type enables them.
            If mRcs_Equipa.Fields("TipoSensor").Value = 15 Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        mRcs_Equipa.Close()

    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress

        e.KeyChar = ""

    End Sub

    ''' <summary>
    ''' Converts every value box from the previous decimal point to the new one, and resets their
    ''' ranges to the sensor's IndMin..IndMax divided by the new divisor. Boxes hold raw numbers, so
    ''' moving from 0 to 1 place uses decFator = 10 / 1 = 10, turning 250 into 25.0; moving back
    ''' multiplies by 10. Values left outside the new range are reset: offset, burn-out, limits and
    ''' hystereses to 0, and set points to the minimum indication.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        'Como cada tipo de sensor tem uma definição de ponto decimal, será necessário manusear
        'essas informações para exibição das informações adequadas nas caixas de dados, uma vez que
        'todos os dados são guardados com uma quantidade de zeros nas dezenas e centenas

        'carrega o  ponto decimal do equipamento para padronizar as indicações Max/Min
        'e atribuir à variável que irá agilizar o tratamento das informações de indicação máxima
        'e mínima
        Dim IndexCanal As Integer = 0
        Dim IndexTipoSensor As Integer = 0
        Dim mRcs_EquipDetail As DAO.Recordset
        Dim strSQLEq As String = ""
        Dim intIndMax As Integer = 0
        Dim intIndMin As Integer = 0
        Dim sngPassoSetpt As Single = 0
        Dim intMaxNumDecimals As Integer = 0
        Dim intDivisor As Integer = 0
        Dim mIntIndexEquip As Integer = 0
        Dim mstrNomeEquip As String = ""

        Sub_GetIDandNomeEqui(mIntIndexEquip, mstrNomeEquip)
        IndexCanal = 1
        IndexTipoSensor = cmbTipoSensor.SelectedIndex

        strSQLEq = "SELECT * FROM Equip_Detail " & _
                "WHERE Index = " & CStr(mIntIndexEquip) & " AND TipoSensor = " & CStr(IndexTipoSensor) & ";"

        mRcs_EquipDetail = gdbConst.OpenRecordset(strSQLEq)

        ' If IndMax or IndMin is null, the handler ends with nothing rescaled and
        ' fintDivisorAnterior unchanged. With no matching row, both limits stay 0, so the boxes
        ' below receive a range of 0 to 0.
        If mRcs_EquipDetail.EOF = False Then
            If (IsDBNull(mRcs_EquipDetail.Fields("IndMax").Value)) = True Then
                mRcs_EquipDetail.Close()
                Exit Sub
            Else
                intIndMax = mRcs_EquipDetail.Fields("IndMax").Value
            End If

            If (IsDBNull(mRcs_EquipDetail.Fields("IndMin").Value)) = True Then
                mRcs_EquipDetail.Close()
                Exit Sub
            Else
                intIndMin = mRcs_EquipDetail.Fields("IndMin").Value
            End If
        End If

        mRcs_EquipDetail.Close()

        Select Case (cmbPontoDecimal.SelectedIndex)
            Case 0
                intDivisor = 1
                ' Dividing and storing the result in an Integer rounds to the nearest whole
                ' number, with ties going to even. An IndMax of 30000 at 2 places gives 300, and
                ' 19995 at 1 place gives 2000, so fractional limits are lost.
                intIndMax = intIndMax / intDivisor
                intIndMin = intIndMin / intDivisor
                sngPassoSetpt = 1 / intDivisor
                intMaxNumDecimals = 0
            Case 1
                intDivisor = 10
                intIndMax = intIndMax / intDivisor
                intIndMin = intIndMin / intDivisor
                sngPassoSetpt = 1 / intDivisor
                intMaxNumDecimals = 1
            Case 2
                intDivisor = 100
                intIndMax = intIndMax / intDivisor
                intIndMin = intIndMin / intDivisor
                sngPassoSetpt = 1 / intDivisor
                intMaxNumDecimals = 2
            Case 3
                intDivisor = 1000
                intIndMax = intIndMax / intDivisor
                intIndMin = intIndMin / intDivisor
                sngPassoSetpt = 1 / intDivisor
                intMaxNumDecimals = 3
        End Select
        ' Example: going from 2 places (previous divisor 100) to 1 place gives 10 / 100 = 0.1, so
        ' 12.34 becomes 123.4.
        Dim decFator As Decimal = CDec(intDivisor) / fintDivisorAnterior
        ' Fewer decimal places scale the values up, so their ranges are widened first for them to fit.
        For Each nudCaixa As NumericUpDown In {nUpDowOffSet, nBurnOutUnico, nUpDowIndMax, nUpDowIndMin, nUDEntradaFreq, nUpDowHisterese1, nUpDowHisterese2}
            ' With decFator 0.1, a Maximum of 300 widens to 3000, so a value of 300 can become
            ' 3000 without leaving the range. With decFator above 1, dividing gives a smaller
            ' bound and Math.Max keeps the current one.
            nudCaixa.Maximum = Math.Max(nudCaixa.Maximum, nudCaixa.Maximum / decFator)
            nudCaixa.Minimum = Math.Min(nudCaixa.Minimum, nudCaixa.Minimum / decFator)
        Next

        ' The offset is tested against the new limits before it is scaled, and becomes 0 when it
        ' falls outside them. Burn-out follows the same order.
        If nUpDowOffSet.Value / decFator > intIndMax Or nUpDowOffSet.Value / decFator < intIndMin Then
            nUpDowOffSet.Value = 0
        Else
            nUpDowOffSet.Value = nUpDowOffSet.Value / decFator
        End If
        'Neste ponto, limitando o valor de indicação mínima para um valor máximo,
        'pode ser criada uma condição da qual não poderá ser definido valor de indicação mínima para
        'faixas maiores que a indicação máxima
        nUpDowOffSet.Maximum = intIndMax
        nUpDowOffSet.Minimum = intIndMin
        'Definição de passos e casas decimais.
        nUpDowOffSet.Increment = sngPassoSetpt
        nUpDowOffSet.DecimalPlaces = intMaxNumDecimals

        If (nBurnOutUnico.Value / decFator > intIndMax) Or (nBurnOutUnico.Value / decFator < intIndMin) Then
            nBurnOutUnico.Value = 0
        Else
            nBurnOutUnico.Value = nBurnOutUnico.Value / decFator
        End If
        'Neste ponto, limitando o valor de indicação mínima para um valor máximo,
        'pode ser criada uma condição da qual não poderá ser definido valor de indicação mínima para
        'faixas maiores que a indicação máxima
        nBurnOutUnico.Maximum = intIndMax
        nBurnOutUnico.Minimum = intIndMin
        'Definição de passos e casas decimais.
        nBurnOutUnico.Increment = sngPassoSetpt
        nBurnOutUnico.DecimalPlaces = intMaxNumDecimals

        ' Max and Min pass their new range to the set points, which are read before that.
        Dim decSetPoint() As Decimal = {0, fUpDowSetPoint(1).Value, fUpDowSetPoint(2).Value}
        ' The limits are scaled first and checked afterwards, unlike the offset. Their resulting
        ' values become the set point range further down.
        nUpDowIndMax.Value = nUpDowIndMax.Value / decFator
        If nUpDowIndMax.Value > intIndMax Or nUpDowIndMax.Value < intIndMin Then
            nUpDowIndMax.Value = 0
        End If
        'Neste ponto, limitando o valor de indicação mínima para um valor máximo,
        'pode ser criada uma condição da qual não poderá ser definido valor de indicação mínima para
        'faixas maiores que a indicação máxima
        nUpDowIndMax.Maximum = intIndMax
        nUpDowIndMax.Minimum = intIndMin
        'Definição de passos e casas decimais.
        nUpDowIndMax.Increment = sngPassoSetpt 'resolvendo o problema de erro ao selecionar uma casa decimal menos que as casas decimais
        nUpDowIndMax.DecimalPlaces = intMaxNumDecimals

        'Mesmo problema da indicação máxima
        nUpDowIndMin.Value = nUpDowIndMin.Value / decFator
        If nUpDowIndMin.Value > intIndMax Or nUpDowIndMin.Value < intIndMin Then
            nUpDowIndMin.Value = 0
        End If
        'Neste ponto, limitando o valor de indicação mínima para um valor máximo,
        'pode ser criada uma condição da qual não poderá ser definido valor de indicação mínima para
        'faixas maiores que a indicação máxima
        nUpDowIndMin.Maximum = intIndMax
        nUpDowIndMin.Minimum = intIndMin
        'Definição de passos e casas decimais.
        nUpDowIndMin.Increment = sngPassoSetpt
        nUpDowIndMin.DecimalPlaces = intMaxNumDecimals

        If IndexTipoSensor = 16 Then 'Frequencia
            nUDEntradaFreq.Value = nUDEntradaFreq.Value / decFator
            If (nUDEntradaFreq.Value > intIndMax) Or (nUDEntradaFreq.Value < intIndMin) Then
                nUDEntradaFreq.Value = 0
            End If
            nUDEntradaFreq.Maximum = intIndMax
            nUDEntradaFreq.Minimum = intIndMin
            nUDEntradaFreq.Increment = sngPassoSetpt
            nUDEntradaFreq.DecimalPlaces = intMaxNumDecimals
        End If

        'CARREGANDO SETPOINTS E HISTERESES
        Dim mintIndexAlarme As Integer = 0
        ' Hystereses follow the same scale-and-check rule as the limits. Wait times are neither
        ' rescaled nor widened, so they keep their value across decimal point changes.
        For mintIndexAlarme = 1 To 2

            fUpDowHisterese(mintIndexAlarme).Value = fUpDowHisterese(mintIndexAlarme).Value / decFator

            If (fUpDowHisterese(mintIndexAlarme).Value > intIndMax) Or fUpDowHisterese(mintIndexAlarme).Value < intIndMin Then
                fUpDowHisterese(mintIndexAlarme).Value = 0
            End If

            fUpDowHisterese(mintIndexAlarme).Maximum = intIndMax
            fUpDowHisterese(mintIndexAlarme).Minimum = intIndMin
            fUpDowHisterese(mintIndexAlarme).Increment = sngPassoSetpt
            fUpDowHisterese(mintIndexAlarme).DecimalPlaces = intMaxNumDecimals

            ' Set point ranges take the indication limits just set. A set point whose scaled saved
            ' value leaves that range is moved to the minimum indication.
            fUpDowSetPoint(mintIndexAlarme).Maximum = nUpDowIndMax.Value
            fUpDowSetPoint(mintIndexAlarme).Minimum = nUpDowIndMin.Value
            fUpDowSetPoint(mintIndexAlarme).Increment = sngPassoSetpt
            fUpDowSetPoint(mintIndexAlarme).DecimalPlaces = intMaxNumDecimals

            If (decSetPoint(mintIndexAlarme) / decFator) > nUpDowIndMax.Value Or (decSetPoint(mintIndexAlarme) / decFator) < nUpDowIndMin.Value Then
                fUpDowSetPoint(mintIndexAlarme).Value = nUpDowIndMin.Value
            Else
                fUpDowSetPoint(mintIndexAlarme).Value = decSetPoint(mintIndexAlarme) / decFator
            End If

        Next mintIndexAlarme

        ' The divisor is saved for the next change. The early exit above skips this line, so the
        ' next factor is then measured from the last completed change.
        fintDivisorAnterior = intDivisor

        'grava as informações do controle Combobox de ponto decimal no banco se a informação for 
        'direfente da informação do banco
        If cmbPontoDecimal.SelectedIndex = sObjBussinesWUC711.intPontoDecimal(fintCanal) Then
            'nada muda
        Else
            ' The change mark is raised only when the new decimal point differs from the business
            ' object's value for fintCanal and a file is open or saved.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
        
    End Sub

    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged

    End Sub
    Private Sub nUpDowHisterese2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowHisterese2.ValueChanged

    End Sub

    Private Sub frmWUC711AlarmeConfig_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick


    End Sub

    Private Sub frmWUC711AlarmeConfig_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        e.KeyChar = ""
    End Sub
    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Keeps each set point range between the two indication limits, whichever of them is larger.
    ''' With a minimum of 50 and a maximum of 20, the set points get 20 to 50. The handler also runs
    ''' when code changes the limits, for example during rescaling.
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
    ''' Mirrors the maximum handler, but assigns Minimum before Maximum. The control raises Maximum
    ''' when a new Minimum exceeds it, and lowers Minimum when a new Maximum falls below it, so
    ''' either order ends with the intended pair.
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

    Private Sub dgViewSaida_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgViewSaida.DataError

    End Sub
End Class
