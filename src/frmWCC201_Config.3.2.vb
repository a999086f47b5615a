' Configuration form for a WCC201 device that reads and writes its settings in Access databases
' through OLE DB. The constructor maps the sixteen numbered alarm controls into 1-based arrays. It
' then calls Sub_InicializaWCC201, which fills the combo boxes from Trab.mdb and Constante.mdb and
' sets global equipment state, and then FunBlnUpdateControlsWCC201. Retransmission settings make a
' round trip through the equipment's _Config table. FunblnSaveDBCtrlRetrans packs two combo
' choices into one code and stores negative limits as 16-bit unsigned values. SubUpdateCtrlRetrans
' reverses both encodings when it loads the values back into the controls.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Convert
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Imaging


Partial Public Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

    'Variavel para facilitar o trabalho com o numericupdown para pre-massa e setpoint
    'Para facilitar o trabalho com o grid do alarme

    Public Sub New()
        InitializeComponent()
        ' Makes the form a child window of frmMain and shows frmMain, so the child has a visible
        ' container.
        MdiParent = frmMain
        frmMain.Show()

        ' Each array maps an alarm number from 1 to 16 to its control, so later code can loop by
        ' index; slot 0 is never set here. These arrays must be filled before Sub_InicializaWCC201
        ' runs, because its alarm loop reads fcmbCondAlarme(1) through fcmbCondAlarme(16).
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2
        fcmbCondAlarme(3) = cmbAlarme3
        fcmbCondAlarme(4) = cmbAlarme4
        fcmbCondAlarme(5) = cmbAlarme5
        fcmbCondAlarme(6) = cmbAlarme6
        fcmbCondAlarme(7) = cmbAlarme7
        fcmbCondAlarme(8) = cmbAlarme8
        fcmbCondAlarme(9) = cmbAlarme9
        fcmbCondAlarme(10) = cmbAlarme10
        fcmbCondAlarme(11) = cmbAlarme11
        fcmbCondAlarme(12) = cmbAlarme12
        fcmbCondAlarme(13) = cmbAlarme13
        fcmbCondAlarme(14) = cmbAlarme14
        fcmbCondAlarme(15) = cmbAlarme15
        fcmbCondAlarme(16) = cmbAlarme16

        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowHisterese(3) = nUpDowHisterese3
        fUpDowHisterese(4) = nUpDowHisterese4
        fUpDowHisterese(5) = nUpDowHisterese5
        fUpDowHisterese(6) = nUpDowHisterese6
        fUpDowHisterese(7) = nUpDowHisterese7
        fUpDowHisterese(8) = nUpDowHisterese8
        fUpDowHisterese(9) = nUpDowHisterese9
        fUpDowHisterese(10) = nUpDowHisterese10
        fUpDowHisterese(11) = nUpDowHisterese11
        fUpDowHisterese(12) = nUpDowHisterese12
        fUpDowHisterese(13) = nUpDowHisterese13
        fUpDowHisterese(14) = nUpDowHisterese14
        fUpDowHisterese(15) = nUpDowHisterese15
        fUpDowHisterese(16) = nUpDowHisterese16

        fUpDowTEspera1(1) = nUpDowA1TEspera1
        fUpDowTEspera1(2) = nUpDowA2TEspera1
        fUpDowTEspera1(3) = nUpDowA3TEspera1
        fUpDowTEspera1(4) = nUpDowA4TEspera1
        fUpDowTEspera1(5) = nUpDowA5TEspera1
        fUpDowTEspera1(6) = nUpDowA6TEspera1
        fUpDowTEspera1(7) = nUpDowA7TEspera1
        fUpDowTEspera1(8) = nUpDowA8TEspera1
        fUpDowTEspera1(9) = nUpDowA9TEspera1
        fUpDowTEspera1(10) = nUpDowA10TEspera1
        fUpDowTEspera1(11) = nUpDowA11TEspera1
        fUpDowTEspera1(12) = nUpDowA12TEspera1
        fUpDowTEspera1(13) = nUpDowA13TEspera1
        fUpDowTEspera1(14) = nUpDowA14TEspera1
        fUpDowTEspera1(15) = nUpDowA15TEspera1
        fUpDowTEspera1(16) = nUpDowA16TEspera1

        fUpDowTEspera2(1) = nUpDowA1TEspera2
        fUpDowTEspera2(2) = nUpDowA2TEspera2
        fUpDowTEspera2(3) = nUpDowA3TEspera2
        fUpDowTEspera2(4) = nUpDowA4TEspera2
        fUpDowTEspera2(5) = nUpDowA5TEspera2
        fUpDowTEspera2(6) = nUpDowA6TEspera2
        fUpDowTEspera2(7) = nUpDowA7TEspera2
        fUpDowTEspera2(8) = nUpDowA8TEspera2
        fUpDowTEspera2(9) = nUpDowA9TEspera2
        fUpDowTEspera2(10) = nUpDowA10TEspera2
        fUpDowTEspera2(11) = nUpDowA11TEspera2
        fUpDowTEspera2(12) = nUpDowA12TEspera2
        fUpDowTEspera2(13) = nUpDowA13TEspera2
        fUpDowTEspera2(14) = nUpDowA14TEspera2
        fUpDowTEspera2(15) = nUpDowA15TEspera2
        fUpDowTEspera2(16) = nUpDowA16TEspera2

        fUpDowSetPoint(1) = nUpDowA1SetPoint
        fUpDowSetPoint(2) = nUpDowA2SetPoint
        fUpDowSetPoint(3) = nUpDowA3SetPoint
        fUpDowSetPoint(4) = nUpDowA4SetPoint
        fUpDowSetPoint(5) = nUpDowA5SetPoint
        fUpDowSetPoint(6) = nUpDowA6SetPoint
        fUpDowSetPoint(7) = nUpDowA7SetPoint
        fUpDowSetPoint(8) = nUpDowA8SetPoint
        fUpDowSetPoint(9) = nUpDowA9SetPoint
        fUpDowSetPoint(10) = nUpDowA10SetPoint
        fUpDowSetPoint(11) = nUpDowA11SetPoint
        fUpDowSetPoint(12) = nUpDowA12SetPoint
        fUpDowSetPoint(13) = nUpDowA13SetPoint
        fUpDowSetPoint(14) = nUpDowA14SetPoint
        fUpDowSetPoint(15) = nUpDowA15SetPoint
        fUpDowSetPoint(16) = nUpDowA16SetPoint

        fUpDowPreMassa(1) = nUpDowA1PreMassa
        fUpDowPreMassa(2) = nUpDowA1PreMassa
        fUpDowPreMassa(3) = nUpDowA1PreMassa
        fUpDowPreMassa(4) = nUpDowA1PreMassa
        fUpDowPreMassa(5) = nUpDowA1PreMassa
        fUpDowPreMassa(6) = nUpDowA1PreMassa
        fUpDowPreMassa(7) = nUpDowA1PreMassa
        fUpDowPreMassa(8) = nUpDowA1PreMassa
        fUpDowPreMassa(9) = nUpDowA1PreMassa
        fUpDowPreMassa(10) = nUpDowA1PreMassa
        fUpDowPreMassa(11) = nUpDowA1PreMassa
        fUpDowPreMassa(12) = nUpDowA1PreMassa
        fUpDowPreMassa(13) = nUpDowA1PreMassa
        fUpDowPreMassa(14) = nUpDowA1PreMassa
        fUpDowPreMassa(15) = nUpDowA1PreMassa
        fUpDowPreMassa(16) = nUpDowA1PreMassa

        ' These assignments replace the ones just above, so fUpDowPreMassa(n) ends up holding the
        ' n-th pre-mass control.
        fUpDowPreMassa(1) = nUpDowA1PreMassa
        fUpDowPreMassa(2) = nUpDowA2PreMassa
        fUpDowPreMassa(3) = nUpDowA3PreMassa
        fUpDowPreMassa(4) = nUpDowA4PreMassa
        fUpDowPreMassa(5) = nUpDowA5PreMassa
        fUpDowPreMassa(6) = nUpDowA6PreMassa
        fUpDowPreMassa(7) = nUpDowA7PreMassa
        fUpDowPreMassa(8) = nUpDowA8PreMassa
        fUpDowPreMassa(9) = nUpDowA9PreMassa
        fUpDowPreMassa(10) = nUpDowA10PreMassa
        fUpDowPreMassa(11) = nUpDowA11PreMassa
        fUpDowPreMassa(12) = nUpDowA12PreMassa
        fUpDowPreMassa(13) = nUpDowA13PreMassa
        fUpDowPreMassa(14) = nUpDowA14PreMassa
        fUpDowPreMassa(15) = nUpDowA15PreMassa
        fUpDowPreMassa(16) = nUpDowA16PreMassa

        ' Order matters: the combos get their item lists before FunBlnUpdateControlsWCC201 is
        ' called.
        Sub_InicializaWCC201()
        FunBlnUpdateControlsWCC201()
    End Sub

    ''' <summary>
    ''' Atualizar ctrl retrans 
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        ' Writes RTTYP1, RTMAX1 and RTMIN1 through MDBFunInt_UpdateConfigWCC201. Returns False if
        ' any write reports a count of zero or less, or if an exception is thrown; a failed write
        ' does not stop the later ones.
        Dim lngEqId As Integer = 0
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(lngEqId, strNomeEqui)

        ' Starts as success; blnFlag collects failures and only flips the result at the end.
        FunblnSaveDBCtrlRetrans = True


        Dim fltValue As Single = 0
        Dim blnFlag As Boolean = False
        ' The type code is the range index times 2 plus the reference index, so range 1 with
        ' reference 0 gives 2. If either combo has no selection, no branch matches and the initial
        ' 0 is written.
        Try


            '****************Parametros de configuração de Retransmissao 1 ************************************
            '***********************TIPO DE RETRANSMISSAO
            If cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 0 Then
                fltValue = 0
            ElseIf cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 1 Then
                fltValue = 1
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 0 Then
                fltValue = 2
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 1 Then
                fltValue = 3
            End If
            If MDBFunInt_UpdateConfigWCC201("RTTYP1", fltValue) <= 0 Then
                blnFlag = True
            End If
            '***********************FIM TIPO DE RETRANSMISSAO

            '*************************************RT MAXIMO 1
            fltValue = Convert.ToSingle(Math.Round(nUpDwnLHigh1.Value, pintPDecimal))
            ' Negative limits are stored as their 16-bit two's-complement value: after rounding to
            ' pintPDecimal places, -5 becomes 65536 - 5 = 65531. SubUpdateCtrlRetrans undoes this.
            If fltValue < 0 Then
                fltValue = 65536 - fltValue * -1
            End If

            If MDBFunInt_UpdateConfigWCC201("RTMAX1", fltValue) <= 0 Then
                blnFlag = True
            End If
            '*************************************FIM RT MAXIMO 1

            '*************************************RT MINIMO 1
            fltValue = Convert.ToSingle(Math.Round(nUpDwnLLow1.Value, pintPDecimal))
            ' Same negative encoding as RTMAX1; for example, -100 is stored as 65436.
            If fltValue < 0 Then
                fltValue = 65536 - fltValue * -1
            End If

            If MDBFunInt_UpdateConfigWCC201("RTMIN1", fltValue) <= 0 Then
                blnFlag = True
            End If
            '*************************************FIM RT MINIMO 1

            '*************************************FIM Parametros de configuração de Retransmissao 1 ************************************
            If blnFlag = True Then
                ' Any failed write above makes the whole save report failure.
                FunblnSaveDBCtrlRetrans = False
            End If
        Catch ex As Exception
            ' An exception, such as Math.Round rejecting a pintPDecimal outside 0 to 28, also
            ' reports failure; writes made before it stay in the table.
            FunblnSaveDBCtrlRetrans = False
        End Try
    End Function


    ''' <summary>
    ''' Sub para atualizar na tela as configurações de controle de RT 
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        ' Reads RTTYP1, RTMAX1 and RTMIN1 from the equipment's _Config table in Trab.mdb and shows
        ' them, reversing the encodings used by FunblnSaveDBCtrlRetrans. A returned -1 is treated
        ' as missing and leaves that control unchanged.
        Try
            Dim lngEqId As Integer = 0
            Dim strNomeEqui As String = ""
            Dim strQuerySelect As String = ""
            Dim fltValue As Single = 0

            Sub_GetIDandNomeEqui(lngEqId, strNomeEqui)


            '****************Parametros de configuração de Retransmissao ************************************

            '*************************************TIPO DE RETRANSMISSAO
            strQuerySelect = "SELECT * FROM [" & strNomeEqui & "_Config" & "] WHERE Mnemonico = 'RTTYP1' ;"
            fltValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuerySelect, "Mnemonico")
            ' Decodes the type code back into the two combos; a code outside 0 to 3 leaves them as
            ' they are.
            If fltValue <> -1 Then
                If fltValue = 0 Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf fltValue = 1 Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 1
                ElseIf fltValue = 2 Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf fltValue = 3 Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 1
                End If
            End If
            '*************************************FIM TIPO DE RETRANSMISSAO

            '*************************************RT MAXIMO 1
            Dim intAux1 As Integer = 0
            strQuerySelect = "SELECT * FROM [" & strNomeEqui & "_Config" & "] WHERE Mnemonico = 'RTMAX1' ;"
            fltValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuerySelect, "Mnemonico")
            If fltValue <> -1 Then
                ' The value is clamped to 65535 only for the bit test; the conversion below still
                ' uses fltValue.
                If fltValue > 65535 Then
                    intAux1 = 65535
                Else
                    ' Option Strict Off lets the Single convert implicitly to Integer, rounding it
                    ' to the nearest whole number.
                    intAux1 = fltValue
                End If
                Try
                    ' Bit 15 set marks a stored negative: 65531 gives -(65536 - 65531) = -5. Any
                    ' value from 32768 to 65535 therefore comes back negative.
                    If (intAux1 And 32768) = 32768 Then
                        ' Assigning a value outside the control's Minimum/Maximum throws. The
                        ' error is reported and RTMIN1 is still loaded.
                        nUpDwnLHigh1.Value = CDec(-1 * (65536 - fltValue))
                    Else
                        nUpDwnLHigh1.Value = CDec(fltValue)
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

            '*************************************FIM RT MAXIMO 1

            '*************************************RT MINIMO 1
            Dim intAux2 As Integer = 0
            ' Same decoding as RTMAX1, but with no inner Try. A value outside the control's range
            ' throws to the outer Catch, which ends the method without a message.
            With nUpDwnLLow1
                strQuerySelect = "SELECT * FROM [" & strNomeEqui & "_Config" & "] WHERE Mnemonico = 'RTMIN1' ;"
                fltValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuerySelect, "Mnemonico")
                If fltValue <> -1 Then
                    If fltValue > 65535 Then
                        intAux2 = 65535
                    Else
                        intAux2 = fltValue
                    End If
                    If (intAux2 And 32768) = 32768 Then
                        .Value = CDec(-1 * (65536 - fltValue))
                    Else
                        .Value = CDec(fltValue)
                    End If

                End If
            End With
            '*************************************FIM RT MINIMO 1

            '****************FIM Parametros de configuração de Retransmissao ************************************

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Sub para iniciar os controles da tela de config do WCC201 
    ''' </summary>
    Public Sub Sub_InicializaWCC201()

        ' One connection and one command are reused. They first run against Trab.mdb for the
        ' equipment row, then against Constante.mdb for the decimal formats and alarm conditions.
        Dim dbConn As New OleDbConnection
        Dim dbCmd As New OleDbCommand
        Try
            'Definindo valores constantes no combo
            Dim strLanguage As String = GetStrings(392 + gintLanguage)

            Dim strSqlSelect As String = Nothing
            'String de conexão com banco de dados


            dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            ' The connection was just created, so it is normally Closed and is opened here.
            Select Case dbConn.State
                Case ConnectionState.Closed
                    'Abrindo a conexão
                    dbConn.Open()
                Case Else

            End Select
            dbCmd.Connection = dbConn

            'Recuperando nome do equipamento selecionado para carregud as configurações
            Dim lngEqId As Integer = 0
            Dim strNomeEqui As String = ""
            ' The lngEqId from this call is overwritten below by the first Equipamento row.
            ' strNomeEqui is kept and names the _CAlarme table queried later.
            Sub_GetIDandNomeEqui(lngEqId, strNomeEqui)
            'Pegando o ID do equipamento

            strSqlSelect = "SELECT * FROM Equipamento ; "
            dbCmd.CommandText = strSqlSelect
            Dim odbrDataReaderEquip As OleDbDataReader = dbCmd.ExecuteReader
            ' Only the first row is used. With an empty Equipamento table, reading EqId throws,
            ' the Catch shows the message, and the combos below stay unfilled.
            odbrDataReaderEquip.Read()

            lngEqId = odbrDataReaderEquip("EqId")
            Dim strNomeEquip As String = odbrDataReaderEquip("Nome")
            ' gstrEquip is global state: the name, then "/V", then the version as an integer, so
            ' Nome "ABC" with Versao 2 gives "ABC/V2".
            gstrEquip = odbrDataReaderEquip("Nome") & "/V" & CInt(odbrDataReaderEquip("Versao"))

            odbrDataReaderEquip.Close()

            ' Closed before the connection string is changed, since OleDbConnection refuses a new
            ' ConnectionString while open.
            dbConn.Close()

            'Conexão com banco de dados constante
            dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            Select Case dbConn.State
                Case ConnectionState.Closed
                    'Abrindo a conexão
                    dbConn.Open()
                Case Else

            End Select
            dbCmd.Connection = dbConn

            'Verificando se o equipamento tem osparamtros criados
            Dim strNomeEquipParam As String = ""

            strNomeEquipParam = strNomeEquip & "_Modbus"

            'Se o equipamento não esta online, cria-se as tabelas de parametros no BD de trab
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
                ' When the monitoring toolbar button is unchecked and the device is offline, the
                ' equipment's _Modbus parameter table is copied from the constant database into
                ' Trab.mdb.
                ModSub_CopiaTabela(strNomeEquipParam, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquipParam)
            End If

            ' Decimal-point formats come from Ponto_Decimal in the order the reader returns them.
            ' Null Formato rows are skipped, so a combo index can differ from the row position.
            cmbPontoDecimal.Items.Clear()
            'Carrega o combobox de ponto decimal
            strSqlSelect = "SELECT * FROM Ponto_Decimal ; "
            dbCmd.CommandText = strSqlSelect
            Dim odbrDataReader As OleDbDataReader = dbCmd.ExecuteReader

            Do While odbrDataReader.Read
                If Not IsDBNull(odbrDataReader("Formato")) Then
                    cmbPontoDecimal.Items.Add(odbrDataReader("Formato"))
                End If

            Loop
            odbrDataReader.Close()

            'Parte do alarme


            For intCont As Integer = 1 To 16
                ' Combo 1 lists every condition, while combos 2 to 16 omit the row with INDEX 4.
                ' The same SelectedIndex can therefore mean different conditions in combo 1 and in
                ' the others.
                If intCont <> 1 Then
                    strSqlSelect = "SELECT * FROM [" & strNomeEqui & "_CAlarme] WHERE [INDEX] <> 4" & " ORDER BY [INDEX] ASC ; "
                Else
                    strSqlSelect = "SELECT * FROM [" & strNomeEqui & "_CAlarme] ORDER BY [INDEX] ASC ; "
                End If
                dbCmd.CommandText = strSqlSelect

                ' Cleared first, so calling this method again does not duplicate items.
                fcmbCondAlarme(intCont).Items.Clear()
                Dim oDbDataReader As OleDbDataReader = dbCmd.ExecuteReader

                Do While oDbDataReader.Read
                    ' The column read depends on the language: GetStrings(392 + gintLanguage)
                    ' supplies the suffix of the CondAlarme column name, and rows with a null in
                    ' that column are skipped.
                    If Not IsDBNull(oDbDataReader("CondAlarme" & strLanguage)) Then
                        fcmbCondAlarme(intCont).Items.Add(oDbDataReader("CondAlarme" & strLanguage))
                    End If
                Loop
                oDbDataReader.Close()

            Next


            Dim shrCont As Int16 = 0

            'Carregando combobox de rele associado
            cmbReleAss.Items.Clear()
            ' Adds 17 items: "Nenhum" at index 0, then "Alarme 1" to "Alarme 16". The selected
            ' index thus equals the alarm number, and 0 means none.
            For shrCont = 0 To 16
                If shrCont = 0 Then
                    cmbReleAss.Items.Add("Nenhum")
                Else
                    cmbReleAss.Items.Add("Alarme " & shrCont)
                End If
            Next
            '********************************FIM combobox de rele associado

            '************************************Carregando combobox da Retransmissão

            cmbTRFaixa1.Items.Clear()
            ' Item order must match the encoding in FunblnSaveDBCtrlRetrans and
            ' SubUpdateCtrlRetrans, where index 0 or 1 of each combo forms half of the type code.
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")

            cmbTRReferencia1.Items.Clear()
            cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))

            ' The limit controls start disabled; nothing in this method enables them.
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False

            '********************************FIM Carregando combobox da Retransmissão

            'Carregando combobox da Tara/Destara 
            cmbTaraDestara.Items.Clear()
            cmbTaraDestara.Items.Add("Sem Ação")
            cmbTaraDestara.Items.Add("Tara")
            cmbTaraDestara.Items.Add("Destara")
            'Carregando combobox de reset do peso maximo e minimo ECO054
            cmbResetPeso.Items.Clear()
            cmbResetPeso.Items.Add("Sem Ação")
            cmbResetPeso.Items.Add("Reset Peso Máx")
            cmbResetPeso.Items.Add("Reset Peso Min")
            cmbResetPeso.Items.Add("Reset Peso Máx e Min")


            ' Closed and disposed on success; the Finally disposes both again on every path,
            ' including after an error.
            dbConn.Close()
            dbConn.Dispose()
            dbCmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCmd.Dispose()
            dbConn.Dispose()
        End Try

        ' Runs after the Try block whatever happened inside it, so the menus and toolbar are
        ' adjusted even when loading failed.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub
End Class
