' Builds the configuration form for a WMT-series device, with alarm, retransmission and
' calibration tabs, and moves retransmission settings between its controls and the device's
' "_Config" table in Trab.mdb. The constructor makes the form an MDI child of frmMain, maps each
' pair of alarm controls into arrays indexed by alarm number, loads the charts and applies the
' captions for the current language. Sub_InicializaWMT305 reads the equipment record and fills the
' combo boxes from Constante.mdb. The SubUpdateCtrlRetrans routines then select combo indexes from
' stored values, and the FunblnSaveDBCtrlRetrans functions write the selections back. The combos
' need their items before an index is set, because an index past the item count raises
' ArgumentOutOfRangeException. Negative retransmission limits are stored as 16-bit two's
' complement (65536 minus the magnitude) and converted back on load.
Imports System.Data.OleDb

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each array has an upper bound of 2, so it has three slots, and the constructor fills only
    ''' indexes 1 and 2; this lets code reach the controls for alarm 1 or alarm 2 by alarm number,
    ''' and slot 0 stays Nothing.
    ''' </summary>
    Dim fcmbCondAlarme(2) As System.Windows.Forms.ComboBox
    Dim fUpDowHisterese(2) As System.Windows.Forms.NumericUpDown
    Dim fUpDowTEsperaAL1(2) As System.Windows.Forms.NumericUpDown
    Dim fUpDowTEsperaAL2(2) As System.Windows.Forms.NumericUpDown
    Dim fUpDowSetPoint(2) As System.Windows.Forms.NumericUpDown


    Private Sub frmWMT305_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' The order matters here: InitializeComponent must create the controls before they are stored
    ''' in the arrays, and the captions are applied last so they overwrite the designer text.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain
        frmMain.Show()

        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2
        ' 
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        ' 
        fUpDowTEsperaAL1(1) = nUDAl1T1
        fUpDowTEsperaAL1(2) = nUDAl1T2
        '  
        fUpDowTEsperaAL2(1) = nUDAl2T1
        fUpDowTEsperaAL2(2) = nUDAl2T2
        ' 
        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2
        '
        LoadChartDefasagem()
        LoadChartAtenuacao()
        LoadChartDefasagem_RF2()
        LoadChartAtenuacao_RF2()
        sub_UpdateLanguage_frmWMT305_Config()
    End Sub

    ''' <summary>
    ''' Chooses the title from the equipment id and then sets the localized captions; any exception
    ''' is swallowed, so a failing caption lookup leaves that caption and all later ones at their
    ''' previous text.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWMT305_Config()
        Try
            Dim lintIdEqui2 As Integer = 0
            Dim lstrNomeEqui2 As String = ""
            Mod_Comm.Sub_GetIDandNomeEqui(lintIdEqui2, lstrNomeEqui2)
            ' The checks run in order and each match overwrites Me.Text, so an id that meets
            ' several conditions keeps the last matching title; for example, TWMT506_CODE passes
            ' the first three checks and ends with the third one's title.
            If lintIdEqui2 = CInt(NE_EquipCodeTypes.TWMT305_CODE) Or lintIdEqui2 = CInt(NE_EquipCodeTypes.TWMT305_MAIOR_COMP_CODE) _
                Or lintIdEqui2 = CInt(NE_EquipCodeTypes.TWMT506_CODE) Then
                Me.Text = "Configuração WMT305"
            End If
            If lintIdEqui2 = CInt(NE_EquipCodeTypes.TWMT306_CODE) Or lintIdEqui2 = CInt(NE_EquipCodeTypes.TWMT306_MAIOR_COMP_CODE) _
                Or lintIdEqui2 = CInt(NE_EquipCodeTypes.TWMT506_CODE) Then
                Me.Text = "Configuração WMT306"
            End If
            If lintIdEqui2 = CInt(NE_EquipCodeTypes.TWMT506_CODE) Then
                Me.Text = "Configuração WMT505"
            End If
            If lintIdEqui2 = CInt(NE_EquipCodeTypes.TWMT507_CODE) Then
                Me.Text = "Configuração WMT506"
            End If
            ' Every caption comes from GetStrings(base id + gintLanguage), so gintLanguage works
            ' as an offset that selects the language variant of each text id, for example 419 +
            ' gintLanguage for this tab.
            tabAlarmSaida.Text = GetStrings(419 + gintLanguage)
            tabRetrans.Text = GetStrings(420 + gintLanguage)
            tabCalibration.Text = GetStrings(421 + gintLanguage)

            gbAlarme1.Text = GetStrings(429 + gintLanguage)
            lblCondAlarme1.Text = GetStrings(431 + gintLanguage)
            lblHisterese1.Text = GetStrings(432 + gintLanguage)
            lblTempoEspera1.Text = GetStrings(433 + gintLanguage)
            lblSetPoint1.Text = GetStrings(434 + gintLanguage)
            lblAl1Rele.Text = GetStrings(435 + gintLanguage)

            gbAlarme2.Text = GetStrings(436 + gintLanguage)
            lblCondAlarme2.Text = GetStrings(438 + gintLanguage)
            lblHisterese2.Text = GetStrings(439 + gintLanguage)
            lblTempoEspera2.Text = GetStrings(440 + gintLanguage)
            lblSetPoint2.Text = GetStrings(441 + gintLanguage)
            lblAl2Rele.Text = GetStrings(442 + gintLanguage)

            cmdfechar_DEF.Text = GetStrings(443 + gintLanguage)

            gbTipoRetransmissao1.Text = GetStrings(444 + gintLanguage)
            lblTRHighXS.Text = GetStrings(446 + gintLanguage)
            lblTRHigh.Text = GetStrings(447 + gintLanguage)

            gbCtrlLin.Text = GetStrings(457 + gintLanguage)
            optCtrlLinHabilita.Text = GetStrings(458 + gintLanguage)
            optCtrlLinDesabi.Text = GetStrings(459 + gintLanguage)
        Catch ex As Exception
        End Try

    End Sub

    '---------------------------------------------------------------
    'Salva as configurações do Retransmissão
    'Ref:VB6-frmConfiguracao.frm
    '---------------------------------------------------------------
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        Dim lblnError As Boolean = True
        Dim lsngCorrente As Single = 0
        ' Although it is named like an integer, this Boolean collects failures, so all three
        ' updates are still attempted when an earlier one fails.
        Dim lintHasError As Boolean = False

        Try
            'Salva as configurações do Retransmissão
            'Ref:VB6-frmConfiguracao.frm
            Dim lintConfiguracao As Integer = 0

            ' Range index 0 maps to type 0 and index 1 to type 1, matching the mapping
            ' SubUpdateCtrlRetrans reads back; any other combination, including no selection (-1),
            ' writes the default 0.
            If cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 0 Then
                lintConfiguracao = 0
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 0 Then
                lintConfiguracao = 1
            End If

            If MDBFunInt_UpdateConfigWMT305("RTTYP", lintConfiguracao) <= 0 Then
                lintHasError = True
            End If

            'Grava as retransmissões
            lsngCorrente = Convert.ToSingle(nUDLowR1.Value)
            ' Negative limits are stored as unsigned 16-bit two's complement, for example -5
            ' becomes 65536 - 5 = 65531; the loader reverses this when bit 15 is set.
            If lsngCorrente < 0 Then
                lsngCorrente = 65536 - (lsngCorrente * -1)
            End If
            'Update para salvar as configurações da retransmissão
            If MDBFunInt_UpdateConfigWMT305("RTMIN", lsngCorrente) <= 0 Then
                lintHasError = True
            End If

            lsngCorrente = Convert.ToSingle(nUDHighR1.Value)
            If lsngCorrente < 0 Then
                '-1  = 65536 + um numero negativo   o(-lsngCorrente =  65536 - um número positivo
                lsngCorrente = 65536 - (lsngCorrente * -1)
            End If
            'Update para salvar as configurações da retransmissão
            If MDBFunInt_UpdateConfigWMT305("RTMAX", lsngCorrente) <= 0 Then
                lintHasError = True
            End If

            ' A single failed update turns the overall result to False while the other values have
            ' already been written.
            If lintHasError Then
                lblnError = False
            End If

        Catch ex As Exception
            lblnError = False
        End Try

        Return lblnError
    End Function
    '---------------------------------------------------------------
    'Salva as configurações do Retransmissão
    'Ref:VB6-frmConfiguracao.frm
    '---------------------------------------------------------------
    'Retorna verdadeiro se não ocorrerem erros.
    Public Function FunblnSaveDBCtrlRetrans_2(ByVal pintPDecimal As Integer) As Boolean
        Dim lblnError As Boolean = True

        Try
            'Salva as configurações do Retransmissão
            'Ref:VB6-frmConfiguracao.frm

            Dim lintConfiguracao As Integer = 0
            '"0 á 20mA/0 á 10V", "4a 20mA/2a 10V")

            If cmbTRFaixa2.SelectedIndex = 0 Then
                lintConfiguracao = 0   '"0 á 20mA/0 á 10V"
            ElseIf cmbTRFaixa2.SelectedIndex = 1 Then
                lintConfiguracao = 1 '"4a 20mA/2a 10V"
            End If

            ' A result of zero or less counts as a failed update, as does an exception.
            If MDBFunInt_UpdateConfigWMT305("RTTYP2", lintConfiguracao) <= 0 Then
                lblnError = False
            End If

        Catch ex As Exception
            lblnError = False
        End Try

        Return lblnError
    End Function
    ''' <summary>
    ''' Reads RTTYP, RTMAX and RTMIN from the table named after the current equipment and sets the
    ''' controls from them; a result of -1 is treated as no value and leaves that control unchanged.
    ''' </summary>
    Sub SubUpdateCtrlRetrans()
        ' COMEÇO INICIALIZA DADOS DE RETRANSMISSÃO 
        Dim lintIdEqui As Integer = 0
        Dim lstrNomeEqui As String = ""
        Mod_Comm.Sub_GetIDandNomeEqui(lintIdEqui, lstrNomeEqui)

        'Variável para as configurações do equipamento (WMT305 OU 06)
        Dim lstrSql As String = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'RTTYP' ;"
        Dim lsngResult As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSql, "Mnemonico")
        'Retransmissão new
        Dim lintConfiguração As Integer = 0
        ' Only the low four bits carry the type; values other than 0 or 1 change neither combo.
        ' The mask is computed before the -1 check, but it is used only when a value exists.
        lintConfiguração = CInt(CLng(lsngResult) And &HF)
        If lsngResult <> -1 Then
            If lintConfiguração = 0 Then
                cmbTRFaixa1.SelectedIndex = 0
                cmbTRReferencia1.SelectedIndex = 0
            ElseIf lintConfiguração = 1 Then
                cmbTRFaixa1.SelectedIndex = 1 ' "0 á 20mA/0 á 10V", "4a 20mA/2a 10V")
                cmbTRReferencia1.SelectedIndex = 0  'lblTRHigh.caption(Com referência na entrada), lblTRHigh.caption(Com referência no arranque))
            End If
        End If
        'Inicializa o endereço
        Dim lintHigh As Integer = 0
        Dim lintLow As Integer = 0
        lstrSql = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'RTMAX' ;"
        lsngResult = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSql, "Mnemonico")
        If lsngResult <> -1 Then
            ' The clamp to 65535 only feeds the sign test below, and the displayed value is still
            ' computed from lsngResult.
            If lsngResult > 65535 Then
                lintHigh = 65535
            Else
                lintHigh = CType(lsngResult, Integer)
            End If
            'Negativo
            If (lintHigh And &H8000) = &H8000 Then
                nUDHighR1.Value = CType(-1 * (65536 - lsngResult), Decimal)
            Else
                'Normal
                nUDHighR1.Value = CType(lsngResult, Decimal)
            End If
        End If

        ' Same decoding as RTMAX, applied to the low limit: clamp for the bit test, then two's
        ' complement when bit 15 is set.
        lstrSql = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'RTMIN' ;"
        lsngResult = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSql, "Mnemonico")
        If lsngResult <> -1 Then
            If lsngResult > 65535 Then
                lintLow = 65535
            Else
                lintLow = CType(lsngResult, Integer)
            End If
            'Negativo
            If (lintLow And &H8000) = &H8000 Then
                nUDLowR1.Value = CType(-1 * (65536 - lsngResult), Decimal)
            Else
                'Normal
                nUDLowR1.Value = CType(lsngResult, Decimal)
            End If
        End If
    End Sub
    '--------------------------------------------------------------------
    Sub SubUpdateCtrlRetrans_2()
        ' COMEÇO INICIALIZA DADOS DE RETRANSMISSÃO O 2
        'Ref:VB6-frmConfiguracao.frm
        Dim lintIdEqui As Integer = 0
        Dim lstrNomeEqui As String = ""
        Mod_Comm.Sub_GetIDandNomeEqui(lintIdEqui, lstrNomeEqui)

        'Inicialização de dados da tabela de configurações

        'Inicializa verificar o retransmissão 2 
        Dim lstrSql As String = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
        Dim lsngResult As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSql, "Mnemonico")
        'Retransmissão new
        Dim lintConfiguracao As Integer = 0
        lintConfiguracao = CInt(CLng(lsngResult) And &HF)

        If lsngResult <> -1 Then
            If lintConfiguracao = 0 Then
                cmbTRFaixa2.SelectedIndex = 0  '"0 á 20mA/0 á 10V", "4a 20mA/2a 10V")
            ElseIf lintConfiguracao = 1 Then
                cmbTRFaixa2.SelectedIndex = 1 ' "0 á 20mA/0 á 10V", "4a 20mA/2a 10V")
            End If
        End If
    End Sub
    '--------------------------------------------------------------------

    Sub Sub_InicializaWMT305()
        Dim lcnnDB As OleDbConnection = Nothing
        Dim lcmdDB As OleDbCommand = Nothing
        Try

            'Comboboxes
            Dim lstrNenhum As String
            Dim lstrSql As String

            lstrNenhum = GetStrings(392 + gintLanguage)
            lstrSql = Nothing
            lcnnDB = New OleDbConnection
            lcmdDB = New OleDbCommand

            'Abrir conexão com o banco de configuração
            lcnnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
                                          "Data Source = " & gstrAppPathDB & "Trab.mdb"
            Select Case lcnnDB.State
                Case ConnectionState.Closed
                    lcnnDB.Open()
            End Select

            'Instanciar objeto Command
            lcmdDB.Connection = lcnnDB

            '*********************************************************************
            '*Equipamento
            'Descobrir qual é o equipamento
            Dim lintIdEqui As Integer = 0
            Dim lstrNomeEqui As String = ""
            ' These values are replaced below: lintIdEqui is overwritten by EqId from the
            ' Equipamento table.
            Mod_Comm.Sub_GetIDandNomeEqui(lintIdEqui, lstrNomeEqui)
            lstrSql = "SELECT * FROM Equipamento ; "

            lcmdDB.CommandText = lstrSql
            Dim ldtrLeitor As OleDbDataReader = lcmdDB.ExecuteReader()
            ' Only the first row is used, and the result of Read is not checked, so an empty table
            ' makes the field access throw; the Catch then skips all remaining combo filling.
            ldtrLeitor.Read()
            'Guardar valor do identificador na tabela de equipamento
            lintIdEqui = CType(ldtrLeitor("EqId"), Integer)
            Dim lstrEqui As String = CStr(ldtrLeitor("Nome"))

            ' The global equipment label is the name followed by "/V" and the version as an
            ' integer, for example Name/V3.
            gstrEquip = ldtrLeitor("Nome") & "/V" & CInt(ldtrLeitor("Versao"))
            ldtrLeitor.Close()
            'Fechar conexão com o banco de configuração
            lcnnDB.Close()

            '*********************************************************************
            '*Alarme
            'Abrir conexão com o banco de Constante
            lcnnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
                                          "Data Source = " & gstrAppPathDB & "Constante.mdb"
            Select Case lcnnDB.State
                Case ConnectionState.Closed
                    lcnnDB.Open()
            End Select

            'Instanciar objeto Command
            lcmdDB.Connection = lcnnDB
            '*************
            Dim lstrTabela As String = ""

            lstrTabela = lstrEqui & "_Modbus"
            'Verifica se é Online e se é off-line
            If frmMain._tbToolBar_Monitoracao.Checked = True Or gintOnLineStatus <> 0 Then
                'É on-line
                'Não faz nada
            Else
                'É off-line
                ModSub_CopiaTabela(lstrTabela, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", lstrTabela)
            End If

            'COMEÇO PEGA DADOS DO PONTO DECIMAL
            'Abrir conexão com o banco de configuração (Constante.mdb)
            ' Ponto decimal
            cmbPontoDecimal.Items.Clear()
            lstrSql = "SELECT * FROM Ponto_Decimal ; "
            lcmdDB.CommandText = lstrSql
            Dim dtrPonto_Decimal As OleDbDataReader = lcmdDB.ExecuteReader

            ' Rows whose Formato is null are skipped, so the combo indexes follow only the
            ' non-null rows in reader order.
            While dtrPonto_Decimal.Read()
                If IsDBNull(dtrPonto_Decimal("Formato")) Then
                Else
                    cmbPontoDecimal.Items.Add(dtrPonto_Decimal("Formato"))
                End If
            End While
            dtrPonto_Decimal.Close()
            '*********************************************************************

            '*********************************************************************
            '*Alarme
            'Atualizar condição de Alarme
            lstrSql = "SELECT * FROM WMT305_CAlarme ; "
            lcmdDB.CommandText = lstrSql
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()
            Dim dtrCondAlarme As OleDbDataReader = lcmdDB.ExecuteReader
            While dtrCondAlarme.Read()
                ' The column name is "CondAlarme" followed by the localized text for id 392, so
                ' the column that is read depends on gintLanguage; both alarm combos get the same
                ' list.
                If IsDBNull(dtrCondAlarme("CondAlarme" & lstrNenhum)) Then
                Else
                    fcmbCondAlarme(1).Items.Add(dtrCondAlarme("CondAlarme" & lstrNenhum))
                    fcmbCondAlarme(2).Items.Add(dtrCondAlarme("CondAlarme" & lstrNenhum))
                End If
            End While
            dtrCondAlarme.Close()

            ' Unlike the other combos, the relay and power combos are not cleared first, so each
            ' call to this sub appends their items again.
            cmbAl1Rele.Items.Add(GetStrings(501 + gintLanguage))
            cmbAl1Rele.Items.Add(GetStrings(502 + gintLanguage))

            cmbAl2Rele.Items.Add(GetStrings(504 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(505 + gintLanguage))
            '*********************************************************************

            '*********************************************************************
            '*Retransmissão
            ' Faixa de retransmissão 1
            cmbTRFaixa1.Items.Clear()
            ' The item order must stay as it is: index 0 and index 1 are exactly the type values 0
            ' and 1 that are saved to and loaded from RTTYP.
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")

            cmbTRReferencia1.Items.Clear()
            '"Com referência na entrada.","Com referência no arranque."
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))

            'Disabilita o UpDown
            nUDLowR1.Enabled = False
            nUDHighR1.Enabled = False

            ' Faixa de retransmissão 2
            cmbTRFaixa2.Items.Clear()
            cmbTRFaixa2.Items.Add("0-20 mA/0-10 V")         '"0 á 20mA/0 á 10V"
            cmbTRFaixa2.Items.Add("4-20 mA/2-10 V")         '"4a 20mA/2a 10V")
            '*********************************************************************

            '*********************************************************************
            '*Outros
            'Potência
            cmbPotencia1.Items.Add("-9")
            cmbPotencia1.Items.Add("-5")
            cmbPotencia1.Items.Add("-2")
            cmbPotencia1.Items.Add("0")
            cmbPotencia1.Items.Add("1")
            cmbPotencia1.Items.Add("2")
            '
            cmbPotencia2.Items.Add("-9")
            cmbPotencia2.Items.Add("-5")
            cmbPotencia2.Items.Add("-2")
            cmbPotencia2.Items.Add("0")
            cmbPotencia2.Items.Add("1")
            cmbPotencia2.Items.Add("2")

            'Tornar visível o segundo alarme tab
            gbAlarme2.Visible = True
            'Tornar visível o Rele1
            cmbAl1Rele.Visible = True
            lblAl1Rele.Visible = True

        Catch ex As Exception
        Finally
            ' The connection and command are released here on any path.
            If lcmdDB IsNot Nothing Then lcmdDB.Dispose()
            If lcnnDB IsNot Nothing Then lcnnDB.Dispose()
        End Try

        'Atualizar a tabela de alarme
        Sub_AtualizaGridAlarmeWMT305()

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

End Class
