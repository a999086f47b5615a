Partial Public Class frmWTC211_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Input and output values of one linearization point.
    ''' </summary>
    Public Structure LinAux
        Public sintLinIn As Integer
        Public sintLinOut As Integer
    End Structure

    ''' <summary>
    ''' True while FunBlnUpdateControlsWTC211 fills the controls, so that the change handlers do
    ''' not mark the file as changed.
    ''' </summary>
    Private fblnCarregando As Boolean = False

    Private Sub frmWTC211_Config_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        Me.Text = strNomeEqui & " Configuração"
    End Sub

#Region " Banco de dados "

    ''' <summary>
    ''' Mnemonic of a per-channel setting: the prefix followed by the channel number 01 to 05, as
    ''' "IH03" for the indication maximum of channel 3. pintCanal counts from 0.
    ''' </summary>
    Private Function FunStrMnemonicoWTC211(ByVal pstrPrefixo As String, ByVal pintCanal As Integer) As String
        Return pstrPrefixo & Format(pintCanal + 1, "00")
    End Function

    ''' <summary>
    ''' Reads Valor of the _Config row with this mnemonic from Trab.mdb. Returns NaN when the row is
    ''' missing, Valor is Null or the read fails, since -1 is a value a setting can hold.
    ''' </summary>
    Private Function FunSngLeConfigWTC211(ByVal pstrMnemonico As String) As Single
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim cnConfig As New OleDb.OleDbConnection
        Dim cmdConfig As New OleDb.OleDbCommand
        Dim drConfig As OleDb.OleDbDataReader

        FunSngLeConfigWTC211 = Single.NaN
        Try
            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            cnConfig.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            cnConfig.Open()
            cmdConfig.Connection = cnConfig
            cmdConfig.CommandText = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = ? ;"
            cmdConfig.Parameters.AddWithValue("?", pstrMnemonico)
            drConfig = cmdConfig.ExecuteReader
            If drConfig.Read() Then
                If Not IsDBNull(drConfig.Item("Valor")) Then FunSngLeConfigWTC211 = drConfig.Item("Valor")
            End If
            drConfig.Close()
        Catch ex As Exception
            FunSngLeConfigWTC211 = Single.NaN
        Finally
            cmdConfig.Dispose()
            cnConfig.Close()
            cnConfig.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Puts a stored value into a NumericUpDown. Values above 32768 are negative numbers stored as
    ''' 65536 - |value|. A missing value (NaN) or one outside the control's range is replaced by the
    ''' nearest limit (0 when missing) and makes the result False.
    ''' </summary>
    Private Function FunBlnAtribuiValorWTC211(ByVal pnUpDow As NumericUpDown, ByVal psngValor As Single) As Boolean
        Dim decValor As Decimal

        FunBlnAtribuiValorWTC211 = True
        If Single.IsNaN(psngValor) Then
            decValor = 0
            FunBlnAtribuiValorWTC211 = False
        ElseIf psngValor > 32768 Then
            decValor = CDec(-1 * (65536 - psngValor))
        Else
            decValor = CDec(psngValor)
        End If

        If decValor > pnUpDow.Maximum Then
            decValor = pnUpDow.Maximum
            FunBlnAtribuiValorWTC211 = False
        ElseIf decValor < pnUpDow.Minimum Then
            decValor = pnUpDow.Minimum
            FunBlnAtribuiValorWTC211 = False
        End If
        pnUpDow.Value = Math.Round(decValor, pnUpDow.DecimalPlaces)
    End Function

    ''' <summary>
    ''' Selects the stored list index in a ComboBox. A missing value or an index past the list
    ''' selects the first item and makes the result False.
    ''' </summary>
    Private Function FunBlnAtribuiIndiceWTC211(ByVal pcmb As ComboBox, ByVal psngValor As Single) As Boolean
        If psngValor >= 0 And psngValor < pcmb.Items.Count Then
            pcmb.SelectedIndex = CInt(psngValor)
            Return True
        End If
        If pcmb.Items.Count > 0 Then pcmb.SelectedIndex = 0
        Return False
    End Function

    ''' <summary>
    ''' Value of a NumericUpDown as it is stored: rounded to its decimal places, a negative value
    ''' kept as it is (the download turns it into its 16-bit word).
    ''' </summary>
    Private Function FunSngValorDBWTC211(ByVal pnUpDow As NumericUpDown) As Single
        Dim sngValor As Single = Math.Round(pnUpDow.Value, pnUpDow.DecimalPlaces)
        Return sngValor
    End Function

    ''' <summary>
    ''' Relay masks of the relay grid: bit n of MA11 is set when channel n drives relay 1 from
    ''' alarm 1, bit n of MA22 when it drives relay 2 from alarm 2.
    ''' </summary>
    Private Sub Sub_MascarasReleWTC211(ByRef pintMA11 As Integer, ByRef pintMA22 As Integer)
        Dim intI As Integer

        pintMA11 = 0
        pintMA22 = 0
        For intI = 0 To dgViewSaida.Rows.Count - 1
            If StrComp(CStr(dgViewSaida.Rows(intI).Cells(1).Value), GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                pintMA11 = pintMA11 Or (1 << intI)
            End If
            If StrComp(CStr(dgViewSaida.Rows(intI).Cells(2).Value), GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                pintMA22 = pintMA22 Or (1 << intI)
            End If
        Next intI
    End Sub

    ''' <summary>
    ''' Fills the five channels, the configuration tab and the relay grid from the equipment's
    ''' _Config table in Trab.mdb. Returns False when a value is missing or out of range; that
    ''' control then shows a default and loading goes on.
    ''' </summary>
    Public Function FunBlnUpdateControlsWTC211() As Boolean
        Dim intCanal As Integer
        Dim intAlarme As Integer
        Dim sngValor As Single
        Dim blnOk As Boolean = True

        fblnCarregando = True
        Try
            For intCanal = 0 To 4
                ' The sensor type comes first and the decimal point next: their handlers set the
                ' ranges that the values read afterwards must fit.
                If Not FunBlnAtribuiIndiceWTC211(fcmbTipoSensor(intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("TS", intCanal))) Then blnOk = False
                If Not FunBlnAtribuiIndiceWTC211(fcmbPontoDecimal(intCanal), FunSngLeConfigWTC211("PD" & CStr(intCanal))) Then blnOk = False
                Sub_AjustaFaixasWTC211(intCanal)

                If Not FunBlnAtribuiValorWTC211(fnUpDowOffSet(intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("OF", intCanal))) Then blnOk = False
                If Not FunBlnAtribuiValorWTC211(fnUpDowIndMax(intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("IH", intCanal))) Then blnOk = False
                If Not FunBlnAtribuiValorWTC211(fnUpDowIndMin(intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("IL", intCanal))) Then blnOk = False
                If Not FunBlnAtribuiValorWTC211(fnUDFiltroEntrada(intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("FI", intCanal))) Then blnOk = False
                If Not FunBlnAtribuiIndiceWTC211(fcmbTipoBurnOut(intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("BS", intCanal))) Then blnOk = False
                If Not FunBlnAtribuiValorWTC211(fnUpDowBOLow(intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("BL", intCanal))) Then blnOk = False
                If Not FunBlnAtribuiValorWTC211(fnUpDowBOHigh(intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("BH", intCanal))) Then blnOk = False

                For intAlarme = 1 To 2
                    If Not FunBlnAtribuiIndiceWTC211(fcmbCondAlarme(intAlarme, intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("C" & intAlarme, intCanal))) Then blnOk = False
                    If Not FunBlnAtribuiValorWTC211(fUpDowHisterese(intAlarme, intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("H" & intAlarme, intCanal))) Then blnOk = False
                    If Not FunBlnAtribuiValorWTC211(fUpDowSetPoint(intAlarme, intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("S" & intAlarme, intCanal))) Then blnOk = False
                    If Not FunBlnAtribuiValorWTC211(fUpDowTEspera1(intAlarme, intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("T" & intAlarme, intCanal))) Then blnOk = False
                    If Not FunBlnAtribuiValorWTC211(fUpDowTEspera2(intAlarme, intCanal), FunSngLeConfigWTC211(FunStrMnemonicoWTC211("E" & intAlarme, intCanal))) Then blnOk = False
                Next intAlarme
            Next intCanal

            'Unidade de temperatura: 0 = ºC, 1 = ºF, 2 = K
            sngValor = FunSngLeConfigWTC211("UNTMP")
            If sngValor = 1 Then
                optTempF_C1.Checked = True
            ElseIf sngValor = 2 Then
                optTempK_C1.Checked = True
            Else
                optTempC_C1.Checked = True
                If sngValor <> 0 Then blnOk = False
            End If

            'Reset dos relés: 0 = chave frontal, 1 = condição de alarme
            If FunSngLeConfigWTC211("TRR1") = 1 Then
                optTipoResetRele1_CondAlarm.Checked = True
            Else
                optTipoResetRele1_ChaveFrontal.Checked = True
            End If
            If FunSngLeConfigWTC211("TRR2") = 1 Then
                optTipoResetRele2_CondAlarm.Checked = True
            Else
                optTipoResetRele2_ChaveFrontal.Checked = True
            End If

            Sub_AtualizaGridAlarmeWTC211()
        Catch ex As Exception
            blnOk = False
        Finally
            fblnCarregando = False
        End Try

        Return blnOk
    End Function

    ''' <summary>
    ''' Writes every control of the screen into the equipment's _Config table. Returns False when
    ''' a value could not be written.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_WTC211() As Boolean
        Dim intCanal As Integer
        Dim intAlarme As Integer
        Dim intMA11 As Integer
        Dim intMA22 As Integer
        Dim blnOk As Boolean = True

        Try
            dgViewSaida.EndEdit()
            For intCanal = 0 To 4
                If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("TS", intCanal), fcmbTipoSensor(intCanal).SelectedIndex) <= 0 Then blnOk = False
                If MDBFunInt_UpdateConfigWTC211("PD" & CStr(intCanal), fcmbPontoDecimal(intCanal).SelectedIndex) <= 0 Then blnOk = False
                If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("OF", intCanal), FunSngValorDBWTC211(fnUpDowOffSet(intCanal))) <= 0 Then blnOk = False
                If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("IH", intCanal), FunSngValorDBWTC211(fnUpDowIndMax(intCanal))) <= 0 Then blnOk = False
                If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("IL", intCanal), FunSngValorDBWTC211(fnUpDowIndMin(intCanal))) <= 0 Then blnOk = False
                If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("FI", intCanal), FunSngValorDBWTC211(fnUDFiltroEntrada(intCanal))) <= 0 Then blnOk = False
                If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("BS", intCanal), fcmbTipoBurnOut(intCanal).SelectedIndex) <= 0 Then blnOk = False
                If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("BL", intCanal), FunSngValorDBWTC211(fnUpDowBOLow(intCanal))) <= 0 Then blnOk = False
                If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("BH", intCanal), FunSngValorDBWTC211(fnUpDowBOHigh(intCanal))) <= 0 Then blnOk = False

                For intAlarme = 1 To 2
                    If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("C" & intAlarme, intCanal), fcmbCondAlarme(intAlarme, intCanal).SelectedIndex) <= 0 Then blnOk = False
                    If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("H" & intAlarme, intCanal), FunSngValorDBWTC211(fUpDowHisterese(intAlarme, intCanal))) <= 0 Then blnOk = False
                    If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("S" & intAlarme, intCanal), FunSngValorDBWTC211(fUpDowSetPoint(intAlarme, intCanal))) <= 0 Then blnOk = False
                    If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("T" & intAlarme, intCanal), FunSngValorDBWTC211(fUpDowTEspera1(intAlarme, intCanal))) <= 0 Then blnOk = False
                    If MDBFunInt_UpdateConfigWTC211(FunStrMnemonicoWTC211("E" & intAlarme, intCanal), FunSngValorDBWTC211(fUpDowTEspera2(intAlarme, intCanal))) <= 0 Then blnOk = False
                Next intAlarme
            Next intCanal

            If MDBFunInt_UpdateConfigWTC211("UNTMP", IIf(optTempF_C1.Checked, 1, IIf(optTempK_C1.Checked, 2, 0))) <= 0 Then blnOk = False
            If MDBFunInt_UpdateConfigWTC211("TRR1", IIf(optTipoResetRele1_CondAlarm.Checked, 1, 0)) <= 0 Then blnOk = False
            If MDBFunInt_UpdateConfigWTC211("TRR2", IIf(optTipoResetRele2_CondAlarm.Checked, 1, 0)) <= 0 Then blnOk = False

            Sub_MascarasReleWTC211(intMA11, intMA22)
            If MDBFunInt_UpdateConfigWTC211("MA11", intMA11) <= 0 Then blnOk = False
            If MDBFunInt_UpdateConfigWTC211("MA22", intMA22) <= 0 Then blnOk = False
        Catch ex As Exception
            blnOk = False
        End Try

        Return blnOk
    End Function

#End Region

#Region " Faixas dos canais "

    ''' <summary>
    ''' Reads the limits, decimal point, Alterar flag and scale (ValorMaximo / ValorMinimo) of a
    ''' channel's sensor type from Equip_Detail in Constante.mdb. Returns False when the type has no
    ''' row there.
    ''' </summary>
    Private Function FunBlnLeEquipDetailWTC211(ByVal pintCanal As Integer, ByRef psngIndMax As Single, ByRef psngIndMin As Single, ByRef pblnAlterar As Boolean, Optional ByRef pintPDecimal As Integer = 0, Optional ByRef psngValorMax As Single = 0, Optional ByRef psngValorMin As Single = 0) As Boolean
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim cnConst As New OleDb.OleDbConnection
        Dim cmdConst As New OleDb.OleDbCommand
        Dim drConst As OleDb.OleDbDataReader

        FunBlnLeEquipDetailWTC211 = False
        Try
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            cnConst.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            cnConst.Open()
            cmdConst.Connection = cnConst
            cmdConst.CommandText = "SELECT * FROM [Equip_Detail] WHERE [Index] = ? AND TipoSensor = ? ;"
            cmdConst.Parameters.AddWithValue("?", intIDEqui)
            cmdConst.Parameters.AddWithValue("?", fcmbTipoSensor(pintCanal).SelectedIndex)
            drConst = cmdConst.ExecuteReader
            If drConst.Read() Then
                If Not IsDBNull(drConst.Item("IndMax")) Then psngIndMax = drConst.Item("IndMax")
                If Not IsDBNull(drConst.Item("IndMin")) Then psngIndMin = drConst.Item("IndMin")
                pblnAlterar = CBool(drConst.Item("Alterar"))
                If Not IsDBNull(drConst.Item("PDecimal")) Then pintPDecimal = drConst.Item("PDecimal")
                If Not IsDBNull(drConst.Item("ValorMaximo")) Then psngValorMax = drConst.Item("ValorMaximo")
                If Not IsDBNull(drConst.Item("ValorMinimo")) Then psngValorMin = drConst.Item("ValorMinimo")
                FunBlnLeEquipDetailWTC211 = True
            End If
            drConst.Close()
        Catch ex As Exception
            FunBlnLeEquipDetailWTC211 = False
        Finally
            cmdConst.Dispose()
            cnConst.Close()
            cnConst.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Enables the scale of a channel as its sensor type allows (Equip_Detail.Alterar) and sets
    ''' the decimal point that types without a choice take, as the other families' screens do.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMaxWTC211(ByVal pintCanal As Integer)
        Dim sngIndMax As Single
        Dim sngIndMin As Single
        Dim blnAlterar As Boolean
        Dim intPDecimal As Integer

        If FunBlnLeEquipDetailWTC211(pintCanal, sngIndMax, sngIndMin, blnAlterar, intPDecimal) Then
            If blnAlterar Then
                fnUpDowIndMax(pintCanal).Enabled = True
                fnUpDowIndMin(pintCanal).Enabled = True
                fcmbPontoDecimal(pintCanal).Enabled = True
            Else
                ' A fixed scale takes the sensor's own decimal point.
                fnUpDowIndMax(pintCanal).Enabled = False
                fnUpDowIndMin(pintCanal).Enabled = False
                If Not fblnCarregando And intPDecimal < fcmbPontoDecimal(pintCanal).Items.Count Then fcmbPontoDecimal(pintCanal).SelectedIndex = intPDecimal
                fcmbPontoDecimal(pintCanal).Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the range, step and decimal places of a channel's scaled controls from its sensor's
    ''' limits in Equip_Detail divided by 10 to the power of its decimal point. A value outside
    ''' the new range moves to the new limit. A fixed scale (Alterar 0) shows the sensor's own
    ''' ValorMaximo / ValorMinimo, as the other families' screens do.
    ''' </summary>
    Private Sub Sub_AjustaFaixasWTC211(ByVal pintCanal As Integer)
        Dim blnAlterar As Boolean = True        ' a type with no row keeps its scale
        Dim sngValorMax As Single
        Dim sngValorMin As Single
        Dim sngIndMax As Single = 30000
        Dim sngIndMin As Single = -30000
        Dim intDecimais As Integer
        Dim intAlarme As Integer

        intDecimais = fcmbPontoDecimal(pintCanal).SelectedIndex
        If intDecimais < 0 Then intDecimais = 0
        fintPDecimal(pintCanal) = intDecimais

        FunBlnLeEquipDetailWTC211(pintCanal, sngIndMax, sngIndMin, blnAlterar, , sngValorMax, sngValorMin)

        sngIndMax = sngIndMax / 10 ^ intDecimais
        sngIndMin = sngIndMin / 10 ^ intDecimais

        Sub_AjustaFaixaWTC211(fnUpDowOffSet(pintCanal), sngIndMax, sngIndMin, intDecimais)
        Sub_AjustaFaixaWTC211(fnUpDowIndMax(pintCanal), sngIndMax, sngIndMin, intDecimais)
        Sub_AjustaFaixaWTC211(fnUpDowIndMin(pintCanal), sngIndMax, sngIndMin, intDecimais)
        Sub_AjustaFaixaWTC211(fnUpDowBOLow(pintCanal), sngIndMax, sngIndMin, intDecimais)
        Sub_AjustaFaixaWTC211(fnUpDowBOHigh(pintCanal), sngIndMax, sngIndMin, intDecimais)
        For intAlarme = 1 To 2
            Sub_AjustaFaixaWTC211(fUpDowHisterese(intAlarme, pintCanal), sngIndMax, sngIndMin, intDecimais)
            Sub_AjustaFaixaWTC211(fUpDowSetPoint(intAlarme, pintCanal), sngIndMax, sngIndMin, intDecimais)
        Next intAlarme
        If Not blnAlterar And Not fblnCarregando Then
            fnUpDowIndMax(pintCanal).Value = sngValorMax
            fnUpDowIndMin(pintCanal).Value = sngValorMin
        End If
    End Sub

    Private Sub Sub_AjustaFaixaWTC211(ByVal pnUpDow As NumericUpDown, ByVal psngMax As Single, ByVal psngMin As Single, ByVal pintDecimais As Integer)
        ' Maximum and Minimum move a Value outside them to the new limit.
        pnUpDow.Maximum = psngMax
        pnUpDow.Minimum = psngMin
        pnUpDow.Increment = CDec(1 / 10 ^ pintDecimais)
        pnUpDow.DecimalPlaces = pintDecimais
    End Sub

    Private Sub Sub_IndicarMudancaWTC211()
        If Not fblnCarregando Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

#End Region

#Region " Eventos "

    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoSensor_C1.SelectedIndexChanged, cmbTipoSensor_C2.SelectedIndexChanged, cmbTipoSensor_C3.SelectedIndexChanged, cmbTipoSensor_C4.SelectedIndexChanged, cmbTipoSensor_C5.SelectedIndexChanged
        Dim intCanal As Integer = Array.IndexOf(fcmbTipoSensor, sender)
        If intCanal < 0 Then Exit Sub

        Sub_HabilitaIndMinEIndMaxWTC211(intCanal)
        Sub_AjustaFaixasWTC211(intCanal)
        Sub_IndicarMudancaWTC211()
    End Sub

    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal_C1.SelectedIndexChanged, cmbPontoDecimal_C2.SelectedIndexChanged, cmbPontoDecimal_C3.SelectedIndexChanged, cmbPontoDecimal_C4.SelectedIndexChanged, cmbPontoDecimal_C5.SelectedIndexChanged
        Dim intCanal As Integer = Array.IndexOf(fcmbPontoDecimal, sender)
        If intCanal < 0 Then Exit Sub
        ' Choosing the decimal point already applied changes nothing.
        If fintPDecimal(intCanal) = fcmbPontoDecimal(intCanal).SelectedIndex Then Exit Sub

        Sub_AjustaFaixasWTC211(intCanal)
        Sub_IndicarMudancaWTC211()
    End Sub

    ''' <summary>
    ''' Typed characters are dropped, so these lists change only by picking an item.
    ''' </summary>
    Private Sub cmbLista_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor_C1.KeyPress, cmbPontoDecimal_C1.KeyPress, cmbAlarme1_C1.KeyPress, cmbAlarme2_C1.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme1_C1.SelectedIndexChanged, cmbAlarme2_C1.SelectedIndexChanged
        Sub_IndicarMudancaWTC211()
    End Sub

    Private Sub nUDFiltroEntrada_C1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDFiltroEntrada_C1.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_C1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowIndMax_C1.ValueChanged

    End Sub

    Private Sub nUpDowIndMin_C1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowIndMin_C1.ValueChanged

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub frmWTC211_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    ''' <summary>
    ''' The relay grid is read again from the database each time its tab is shown.
    ''' </summary>
    Private Sub tabWTC211_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabWTC211.SelectedIndexChanged
        If tabWTC211.SelectedTab Is tabRele Then Sub_AtualizaGridAlarmeWTC211()
    End Sub

    Private Sub dgViewSaida_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick

    End Sub

    Private Sub dgViewSaida_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellEndEdit

    End Sub

    ''' <summary>
    ''' A relay chosen in the grid is written at once into MA11 and MA22, so that the grid shows
    ''' the same when its tab is shown again.
    ''' </summary>
    Private Sub dgViewSaida_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged
        Dim intMA11 As Integer
        Dim intMA22 As Integer

        ' Rows added while the grid is rebuilt are not written back.
        If Not dgViewSaida.Created Or dgViewSaida.Rows.Count < 5 Or e.RowIndex < 0 Then Exit Sub

        Sub_MascarasReleWTC211(intMA11, intMA22)
        If MDBFunInt_UpdateConfigWTC211("MA11", intMA11) > 0 And MDBFunInt_UpdateConfigWTC211("MA22", intMA22) > 0 Then
            Sub_IndicarMudancaWTC211()
        End If
    End Sub

    ''' <summary>
    ''' A choice still being edited is committed when the grid loses the focus.
    ''' </summary>
    Private Sub dgViewSaida_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewSaida.LostFocus
        dgViewSaida.EndEdit()
    End Sub

    ''' <summary>
    ''' Hidden test button: shows the relay masks that the grid gives.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim intMA11 As Integer
        Dim intMA22 As Integer

        Sub_MascarasReleWTC211(intMA11, intMA22)
        MsgBox("MA11 = " & intMA11 & vbCrLf & "MA22 = " & intMA22, MsgBoxStyle.Information)
    End Sub

    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        ' The form closes whatever the save returns.
        FunBlnSalvarConfigDB_WTC211()
        Me.Close()
    End Sub

#End Region

End Class
