' Sets up a five-channel configuration screen: it loads the choice lists for each channel's input
' and alarm controls from Trab.mdb and Constante.mdb, and fills a status grid from two bit-mask
' values. The designer's controls are gathered into arrays indexed by channel 0 to 4, with alarm
' controls in two-dimensional arrays keyed by alarm number and channel, so the loading code can
' loop instead of naming each control. The constructor fills those arrays, then calls
' Sub_InicializaWTC211 to load the lists, FunBlnUpdateControlsWTC211, and
' Sub_AtualizaGridAlarmeWTC211 to build the grid, in that order. The grid routine reads MA11 and
' MA22 from the equipment's _Config table and picks, for each of five rows, one display string per
' alarm by testing bit intI of each value.
Partial Public Class frmWTC211_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB array bounds are upper indexes, so (4) gives five slots, 0 to 4, and slot n holds the
    ''' control whose designer name ends in C(n+1); the other single-channel arrays use the same
    ''' layout.
    ''' </summary>
    Private fcmbTipoSensor(4) As System.Windows.Forms.ComboBox
    Private fnUpDowOffSet(4) As System.Windows.Forms.NumericUpDown

    Private fcmbPontoDecimal(4) As System.Windows.Forms.ComboBox
    Private fnUpDowIndMax(4) As System.Windows.Forms.NumericUpDown
    Private fnUpDowIndMin(4) As System.Windows.Forms.NumericUpDown
    Private fnUDFiltroEntrada(4) As System.Windows.Forms.NumericUpDown

    Private fcmbTipoBurnOut(4) As System.Windows.Forms.ComboBox
    Private fnUpDowBOLow(4) As System.Windows.Forms.NumericUpDown
    Private fnUpDowBOHigh(4) As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' The first index is the alarm number, 1 or 2; index 0 is never assigned and stays Nothing,
    ''' which is why every loop over these arrays starts that dimension at 1. The second index is
    ''' the channel, 0 to 4.
    ''' </summary>
    Private fcmbCondAlarme(2, 4) As System.Windows.Forms.ComboBox
    Private fUpDowHisterese(2, 4) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera1(2, 4) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera2(2, 4) As System.Windows.Forms.NumericUpDown
    Private fUpDowSetPoint(2, 4) As System.Windows.Forms.NumericUpDown


    Private fintPDecimal(4) As Integer

    Private fdgvAuxLin(20) As LinAux

    Public Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()

        ' These arrays must be filled before Sub_InicializaWTC211 runs, because it walks them. A
        ' slot left Nothing raises an error there that its Catch reports, leaving the lists
        ' half loaded.
        fcmbCondAlarme(1, 0) = cmbAlarme1_C1
        fcmbCondAlarme(2, 0) = cmbAlarme2_C1


        fUpDowHisterese(1, 0) = nUpDowHisterese1_C1
        fUpDowHisterese(2, 0) = nUpDowHisterese2_C1

        fUpDowTEspera1(1, 0) = nUpDowA1TEspera1_C1
        fUpDowTEspera1(2, 0) = nUpDowA2TEspera1_C1

        fUpDowTEspera2(1, 0) = nUpDowA1TEspera2_C1
        fUpDowTEspera2(2, 0) = nUpDowA2TEspera2_C1

        fUpDowSetPoint(1, 0) = nUpDowSetPoint1_C1
        fUpDowSetPoint(2, 0) = nUpDowSetPoint2_C1
        '=========================================================================
        fcmbCondAlarme(1, 1) = cmbAlarme1_C2
        fcmbCondAlarme(2, 1) = cmbAlarme2_C2


        fUpDowHisterese(1, 1) = nUpDowHisterese1_C2
        fUpDowHisterese(2, 1) = nUpDowHisterese2_C2

        fUpDowTEspera1(1, 1) = nUpDowA1TEspera1_C2
        fUpDowTEspera1(2, 1) = nUpDowA2TEspera1_C2

        fUpDowTEspera2(1, 1) = nUpDowA1TEspera2_C2
        fUpDowTEspera2(2, 1) = nUpDowA2TEspera2_C2

        fUpDowSetPoint(1, 1) = nUpDowSetPoint1_C2
        fUpDowSetPoint(2, 1) = nUpDowSetPoint2_C2
        '======================================================================
        fcmbCondAlarme(1, 2) = cmbAlarme1_C3
        fcmbCondAlarme(2, 2) = cmbAlarme2_C3


        fUpDowHisterese(1, 2) = nUpDowHisterese1_C3
        fUpDowHisterese(2, 2) = nUpDowHisterese2_C3

        fUpDowTEspera1(1, 2) = nUpDowA1TEspera1_C3
        fUpDowTEspera1(2, 2) = nUpDowA2TEspera1_C3

        fUpDowTEspera2(1, 2) = nUpDowA1TEspera2_C3
        fUpDowTEspera2(2, 2) = nUpDowA2TEspera2_C3

        fUpDowSetPoint(1, 2) = nUpDowSetPoint1_C3
        fUpDowSetPoint(2, 2) = nUpDowSetPoint2_C3
        '====================================================================
        fcmbCondAlarme(1, 3) = cmbAlarme1_C4
        fcmbCondAlarme(2, 3) = cmbAlarme2_C4


        fUpDowHisterese(1, 3) = nUpDowHisterese1_C4
        fUpDowHisterese(2, 3) = nUpDowHisterese2_C4

        fUpDowTEspera1(1, 3) = nUpDowA1TEspera1_C4
        fUpDowTEspera1(2, 3) = nUpDowA2TEspera1_C4

        fUpDowTEspera2(1, 3) = nUpDowA1TEspera2_C4
        fUpDowTEspera2(2, 3) = nUpDowA2TEspera2_C4


        fUpDowSetPoint(1, 3) = nUpDowSetPoint1_C4
        fUpDowSetPoint(2, 3) = nUpDowSetPoint2_C4
        '============================================================================
        fcmbCondAlarme(1, 4) = cmbAlarme1_C5
        fcmbCondAlarme(2, 4) = cmbAlarme2_C5


        fUpDowHisterese(1, 4) = nUpDowHisterese1_C5
        fUpDowHisterese(2, 4) = nUpDowHisterese2_C5

        fUpDowTEspera1(1, 4) = nUpDowA1TEspera1_C5
        fUpDowTEspera1(2, 4) = nUpDowA2TEspera1_C5

        fUpDowTEspera2(1, 4) = nUpDowA1TEspera2_C5
        fUpDowTEspera2(2, 4) = nUpDowA2TEspera2_C5

        fUpDowSetPoint(1, 4) = nUpDowSetPoint1_C5
        fUpDowSetPoint(2, 4) = nUpDowSetPoint2_C5
        '===========================================================================
        fcmbTipoSensor(0) = cmbTipoSensor_C1
        fcmbTipoSensor(1) = cmbTipoSensor_C2
        fcmbTipoSensor(2) = cmbTipoSensor_C3
        fcmbTipoSensor(3) = cmbTipoSensor_C4
        fcmbTipoSensor(4) = cmbTipoSensor_C5


        fnUpDowOffSet(0) = nUpDowOffSet_C1
        fnUpDowOffSet(1) = nUpDowOffSet_C2
        fnUpDowOffSet(2) = nUpDowOffSet_C3
        fnUpDowOffSet(3) = nUpDowOffSet_C4
        fnUpDowOffSet(4) = nUpDowOffSet_C5

        fcmbPontoDecimal(0) = cmbPontoDecimal_C1
        fcmbPontoDecimal(1) = cmbPontoDecimal_C2
        fcmbPontoDecimal(2) = cmbPontoDecimal_C3
        fcmbPontoDecimal(3) = cmbPontoDecimal_C4
        fcmbPontoDecimal(4) = cmbPontoDecimal_C5

        fnUpDowIndMax(0) = nUpDowIndMax_C1
        fnUpDowIndMax(1) = nUpDowIndMax_C2
        fnUpDowIndMax(2) = nUpDowIndMax_C3
        fnUpDowIndMax(3) = nUpDowIndMax_C4
        fnUpDowIndMax(4) = nUpDowIndMax_C5

        fnUpDowIndMin(0) = nUpDowIndMin_C1
        fnUpDowIndMin(1) = nUpDowIndMin_C2
        fnUpDowIndMin(2) = nUpDowIndMin_C3
        fnUpDowIndMin(3) = nUpDowIndMin_C4
        fnUpDowIndMin(4) = nUpDowIndMin_C5

        fnUDFiltroEntrada(0) = nUDFiltroEntrada_C1
        fnUDFiltroEntrada(1) = nUDFiltroEntrada_C2
        fnUDFiltroEntrada(2) = nUDFiltroEntrada_C3
        fnUDFiltroEntrada(3) = nUDFiltroEntrada_C4
        fnUDFiltroEntrada(4) = nUDFiltroEntrada_C5

        fcmbTipoBurnOut(0) = cmbTipoBurnOut_C1
        fcmbTipoBurnOut(1) = cmbTipoBurnOut_C2
        fcmbTipoBurnOut(2) = cmbTipoBurnOut_C3
        fcmbTipoBurnOut(3) = cmbTipoBurnOut_C4
        fcmbTipoBurnOut(4) = cmbTipoBurnOut_C5

        fnUpDowBOLow(0) = nUpDowBOLow_C1
        fnUpDowBOLow(1) = nUpDowBOLow_C2
        fnUpDowBOLow(2) = nUpDowBOLow_C3
        fnUpDowBOLow(3) = nUpDowBOLow_C4
        fnUpDowBOLow(4) = nUpDowBOLow_C5

        fnUpDowBOHigh(0) = nUpDowBOHigh_C1
        fnUpDowBOHigh(1) = nUpDowBOHigh_C2
        fnUpDowBOHigh(2) = nUpDowBOHigh_C3
        fnUpDowBOHigh(3) = nUpDowBOHigh_C4
        fnUpDowBOHigh(4) = nUpDowBOHigh_C5

        Sub_InicializaWTC211()

        FunBlnUpdateControlsWTC211()

        'Subrotina que atualiza grid de alarmes 
        Sub_AtualizaGridAlarmeWTC211()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with five rows, one per index 0 to 4, each holding a label, the alarm 1
    ''' text and the alarm 2 text; clearing first means a repeated call replaces the rows rather
    ''' than appending to them.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeWTC211()
        Dim intEqId As Integer = 0
        Dim strMnemonico As String = ""
        ' strMnemonico, as left by this call, supplies the prefix of the _Config table queried
        ' below.
        Call Sub_GetIDandNomeEqui(intEqId, strMnemonico)

        Dim strText1 As String = ""
        Dim intI As Integer = 0
        Dim strAlarme1 As String = ""
        Dim strAlarme2 As String = ""

        Try
            dgViewSaida.Rows.Clear()
            Dim strCommand As String = ""
            ' The mnemonic is spliced into the table name, so a mnemonic of ABC queries
            ' [ABC_Config]; the brackets let the name hold characters a bare identifier could not.
            strCommand = "SELECT * FROM [" & strMnemonico & "_Config] WHERE Mnemonico = 'MA11' ;"
            Dim sngValorMA11 As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            strCommand = "SELECT * FROM [" & strMnemonico & "_Config] WHERE Mnemonico = 'MA22' ;"
            Dim sngValorMA22 As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            ' Both values are read once, before the loop, and each row tests its own bit, intI, of
            ' the same two values.
            For intI = 0 To 4
                'Acende Alarme 1
                If sngValorMA11 = 0 Then
                    strAlarme1 = (GetStrings(89 + gintLanguage))
                ElseIf IsBitSet(CInt(sngValorMA11), intI) Then
                    strAlarme1 = (GetStrings(90 + gintLanguage))
                Else
                    strAlarme1 = (GetStrings(89 + gintLanguage))
                End If
                'Acende Alarme 2
                If sngValorMA22 = 0 Then
                    strAlarme2 = (GetStrings(89 + gintLanguage))
                ElseIf IsBitSet(CInt(sngValorMA22), intI) Then
                    ' Alarm 2 shows string 91 where alarm 1 shows string 90, while both fall back
                    ' to the same string 89.
                    strAlarme2 = (GetStrings(91 + gintLanguage))
                Else
                    strAlarme2 = (GetStrings(89 + gintLanguage))
                End If
                ' Labels are zero-based, so the first row's label ends in 0 and the last in 4;
                ' every GetStrings index here is shifted by gintLanguage.
                strText1 = (GetStrings(92 + gintLanguage)) & CStr(intI)
                Dim row22() As String = {strText1, strAlarme1, strAlarme2}
                dgViewSaida.Rows.Add(row22)
            Next
        Catch ex As Exception
            ' Any exception ends the loop early; rows added before it stay in the grid, and the
            ' message carries no detail from ex.
            MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Loads the equipment name and version from Trab.mdb, copies the equipment's Modbus table when
    ''' offline, and fills the sensor, decimal-format, alarm-condition and burn-out lists. Any error
    ''' inside the Try is reported, but the menu and toolbar calls after it run either way.
    ''' </summary>
    Public Sub Sub_InicializaWTC211()
        Dim strTranslation As String
        Dim strCommand As String
        Dim objcn As OleDb.OleDbConnection
        Dim objcm As OleDb.OleDbCommand
        Dim intId As Integer
        Dim strId As String
        Dim retornoEquip As OleDb.OleDbDataReader
        Dim strNomeEquip As String
        Dim retTipoSensorDataReader As OleDb.OleDbDataReader
        Dim retPontoDecymalDataReader As OleDb.OleDbDataReader
        Dim stItm As Integer
        Dim intJ As Integer
        Dim intK As Integer
        Dim retCalarme As OleDb.OleDbDataReader

        Try
            dgViewSaida.Rows.Clear()
            ' Through gintLanguage this picks the suffix that selects which CondAlarme column is
            ' read for the alarm-condition lists below.
            strTranslation = GetStrings(392 + gintLanguage)
            strCommand = Nothing
            objcn = New OleDb.OleDbConnection()
            objcm = New OleDb.OleDbCommand()

            objcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            If objcn.State = ConnectionState.Closed Then
                objcn.Open()
            End If
            objcm.Connection = objcn
            intId = 0
            strId = ""

            ' The intId set by this call is replaced at the Equipamento read below, and strId is
            ' not read again in this method.
            Call Sub_GetIDandNomeEqui(intId, strId)

            strCommand = "SELECT * FROM Equipamento ; "
            objcm.CommandText = (strCommand)
            retornoEquip = objcm.ExecuteReader()
            ' Only the first Equipamento row is read: its EqId keys the Equip_Detail query, its
            ' Nome names the _Modbus table, and gstrEquip becomes Nome, /V and Versao, so Nome X
            ' with Versao 3 gives X/V3.
            retornoEquip.Read()
            intId = CType(retornoEquip("EqId"), Integer)
            strNomeEquip = CType(retornoEquip("Nome"), String)
            gstrEquip = retornoEquip("Nome") & "/V" & CType(retornoEquip("Versao"), Integer)
            retornoEquip.Close()

            ' The connection has to be closed before its ConnectionString is pointed at
            ' Constante.mdb, because an open OleDbConnection rejects the change.
            objcn.Close()

            'Consultar dados das entradas e atualizar combos e UpDouw
            objcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            If objcn.State = ConnectionState.Closed Then
                objcn.Open()
            End If
            objcm.Connection = objcn
            Dim strTabelaConstante As String = ""
            strTabelaConstante = strNomeEquip & "_Modbus"
            ' The _Modbus table is copied into Trab.mdb only while the monitoring toolbar button
            ' is unchecked and gintOnLineStatus is 0; the same name is passed for the source and
            ' destination table.
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
                Call ModSub_CopiaTabela(strTabelaConstante, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConstante)
            End If

            For intI = 0 To fcmbTipoSensor.Length - 1
                'Carrega combo de tipo Sensor
                fcmbTipoSensor(intI).Items.Clear()
                ' The same query runs once per channel, so all five combos receive the same sensor
                ' names, ordered by TipoSensor; rows whose NomeSensor is null are skipped.
                strCommand = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(intId) & " ORDER BY TipoSensor ASC "
                objcm.CommandText = strCommand
                retTipoSensorDataReader = objcm.ExecuteReader()
                While retTipoSensorDataReader.Read


                    If Not IsDBNull(retTipoSensorDataReader("NomeSensor")) Then

                        fcmbTipoSensor(intI).Items.Add(retTipoSensorDataReader("NomeSensor"))
                    End If
                End While
                ' Each reader has to be closed before the next ExecuteReader on this command, or
                ' that call fails because the connection still has an open reader.
                retTipoSensorDataReader.Close()

            Next intI
            ' Carrega combo de ponto decimal
            For intI = 0 To fcmbPontoDecimal.Length - 1

                fcmbPontoDecimal(intI).Items.Clear()
                strCommand = "SELECT * FROM Ponto_Decimal ; "
                objcm.CommandText = strCommand
                retPontoDecymalDataReader = objcm.ExecuteReader()
                While retPontoDecymalDataReader.Read


                    If Not IsDBNull(retPontoDecymalDataReader("Formato")) Then

                        fcmbPontoDecimal(intI).Items.Add(retPontoDecymalDataReader("Formato"))
                    End If
                End While
                retPontoDecymalDataReader.Close()
            Next intI

            ' Clearing covers alarm rows 1 and 2 only, giving ten combos, two alarms for each of
            ' five channels.
            For stItm = 0 To fcmbCondAlarme.GetUpperBound(1)

                For intJ = 1 To fcmbCondAlarme.GetUpperBound(0)
                    fcmbCondAlarme(intJ, stItm).Items.Clear()
                Next intJ
            Next stItm


            For stItm = 0 To fcmbCondAlarme.GetUpperBound(1)
                For intJ = 1 To fcmbCondAlarme.GetUpperBound(0)
                    ' The query is re-run for each of the ten combos and ordered by INDEX, so item
                    ' positions follow that column; a null text in the chosen CondAlarme column is
                    ' skipped and shifts every later item up by one.
                    strCommand = "SELECT * FROM WTC211_CAlarme ORDER BY [INDEX] ASC ; "
                    objcm.CommandText = (strCommand)
                    retCalarme = objcm.ExecuteReader()
                    While retCalarme.Read
                        If Not IsDBNull(retCalarme("CondAlarme" & strTranslation)) Then
                            fcmbCondAlarme(intJ, stItm).Items.Add(retCalarme("CondAlarme" & strTranslation))
                        End If
                    End While
                    retCalarme.Close()
                Next intJ
            Next stItm

            'for de tipo de burnout
            For intK = 0 To fcmbTipoBurnOut.Length - 1
                ' Items go in as Off, Low, High, Low e High, so their list positions are 0 to 3 in
                ' that order.
                fcmbTipoBurnOut(intK).Items.Add("Off")
                fcmbTipoBurnOut(intK).Items.Add("Low")
                fcmbTipoBurnOut(intK).Items.Add("High")
                fcmbTipoBurnOut(intK).Items.Add("Low e High")
            Next
        Catch ex As Exception
            ' An error here leaves each list as far as it was filled when the exception occurred.
            MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        Finally
            ' Variables not yet assigned are Nothing and are skipped, closing a reader the loops
            ' already closed has no further effect, and disposing the connection also closes it.
            If retornoEquip IsNot Nothing Then retornoEquip.Close()
            If retTipoSensorDataReader IsNot Nothing Then retTipoSensorDataReader.Close()
            If retPontoDecymalDataReader IsNot Nothing Then retPontoDecymalDataReader.Close()
            If retCalarme IsNot Nothing Then retCalarme.Close()
            If objcn IsNot Nothing Then objcn.Dispose()
            If objcm IsNot Nothing Then objcm.Dispose()
        End Try
        frmMain.sub_AjustaMenuToolBar(
                                   frmMain.mnuConfiguracao, Nothing, False, True,
                                   frmMain._tbToolBar_Configuracao, Nothing, False, True)

        frmMain.sub_AjustaMenuToolBar(
                                  frmMain.MnuMonitAlarms, Nothing, True, Nothing,
                                  Nothing, Nothing, Nothing, Nothing)
    End Sub


End Class
