' Edits the stored configuration of one WUC401 equipment in a form. Each setting is kept as one
' number per mnemonic in the equipment's _Config table in Trab.mdb, and the lookup lists come from
' Constante.mdb and its Equip_Detail table. The constructor fills the combo lists and builds the
' alarm output grid row, then loads the controls from the stored values, ending with the
' retransmission block; the close button writes the controls back before closing. Signed
' quantities are kept as unsigned 16-bit words, and packed fields share one number in nibbles or
' bit pairs. Option Compare Text makes plain string comparisons in this file ignore case.
Option Compare Text

''' <summary>
''' Negative values are written as 65536 plus the value and read back by testing the sign bit or a
''' threshold, so each numeric control maps to a 16-bit word; for example -5 is stored as 65531.
''' Selection handlers reshape ranges and enablement and call frmMain.Sub_IndicarMudanca when a user
''' choice differs from the stored one.
''' </summary>
Public Class frmWUC401_Config
    ''' <summary>
    ''' Index 1 and 2 hold the alarm 1 and alarm 2 controls, wired in the constructor, so loops over
    ''' these arrays run from 1 to 2 and index 0 stays Nothing.
    ''' </summary>
    Private fcmbCondAlarme(2) As ComboBox
    ''' <summary>
    ''' Hysteresis boxes, whose range is reset with the scale range in
    ''' cmbPontoDecimal_SelectedIndexChanged.
    ''' </summary>
    Private fUpDowHisterese(2) As NumericUpDown
    Private fUpDowTEspera(2) As NumericUpDown
    ''' <summary>
    ''' Set-point boxes, whose range follows the current scale max and min values rather than the
    ''' scale range.
    ''' </summary>
    Private fUpDowSetPoint(2) As NumericUpDown

    ''' <summary>
    ''' Channel number passed to the business object's getters when the current selection is
    ''' compared with the stored one.
    ''' </summary>
    Public fintCanal As Integer = 1
    ''' <summary>
    ''' Supplies the stored sensor type, decimal point and scale limits, used as baselines for
    ''' change detection and as fallbacks when Equip_Detail holds no fixed limit.
    ''' </summary>
    Private sObjBussinesWUC401 As New cls_Business_WUC401

    ''' <summary>
    ''' Drops the business object reference once the form has closed.
    ''' </summary>
    Private Sub frmWUC401_Config_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        sObjBussinesWUC401 = Nothing
    End Sub

    ''' <summary>
    ''' All loading happens in the constructor, so nothing remains to do here.
    ''' </summary>
    Private Sub frmWUC401_Config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Order matters: the arrays must point at the controls before Sub_InicializaWUC401 clears and
    ''' fills the alarm combos through them. The combos must also hold their items before
    ''' FunBlnUpdateControlsWUC401 sets SelectedIndex from stored values, because an index beyond
    ''' the item count throws.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmMain
        frmMain.Show()

        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2

        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2

        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2

        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2

        ' Fills the lists, titles the form, builds the alarm output grid row and adjusts the main
        ' menus and toolbar.
        Sub_InicializaWUC401()

        ' Loads the stored values into the controls; the Boolean result is not checked here.
        FunBlnUpdateControlsWUC401()
    End Sub

    ''' <summary>
    ''' Packs both retransmission outputs' range and reference choices into TR01 and writes the four
    ''' limit boxes as 16-bit words, attempting every write even after one fails. Returns False when
    ''' any write reports zero or fewer rows or when an exception occurs, and True otherwise.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans() As Boolean
        ' The function name acts as the return value, so True comes back unless a Return False
        ' path runs.
        FunblnSaveDBCtrlRetrans = True
        Dim intReturnValue As Integer = 0
        Dim blnError As Boolean = False
        Try
            'Retrans1+Retrans2 

            Dim intCtrlRet1 As Integer = 0
            ' Range index and reference index, each 0 or 1, give codes 0 to 3 as range times 2
            ' plus reference. Anything else, such as range index 2 for the disabled entry, gives
            ' code 4. SubUpdateCtrlRetrans decodes the same table.
            If cmbTRFaixaS1.SelectedIndex = 0 And cmbTRReferenciaS1.SelectedIndex = 0 Then
                intCtrlRet1 = 0
            ElseIf cmbTRFaixaS1.SelectedIndex = 0 And cmbTRReferenciaS1.SelectedIndex = 1 Then
                intCtrlRet1 = 1
            ElseIf cmbTRFaixaS1.SelectedIndex = 1 And cmbTRReferenciaS1.SelectedIndex = 0 Then
                intCtrlRet1 = 2
            ElseIf cmbTRFaixaS1.SelectedIndex = 1 And cmbTRReferenciaS1.SelectedIndex = 1 Then
                intCtrlRet1 = 3
            Else
                intCtrlRet1 = 4
            End If


            Dim intCtrlRet2 As Integer = 0
            ' Output 2 uses the same code table as output 1.
            If cmbTRFaixaS2.SelectedIndex = 0 And cmbTRReferenciaS2.SelectedIndex = 0 Then
                intCtrlRet2 = 0
            ElseIf cmbTRFaixaS2.SelectedIndex = 0 And cmbTRReferenciaS2.SelectedIndex = 1 Then
                intCtrlRet2 = 1
            ElseIf cmbTRFaixaS2.SelectedIndex = 1 And cmbTRReferenciaS2.SelectedIndex = 0 Then
                intCtrlRet2 = 2
            ElseIf cmbTRFaixaS2.SelectedIndex = 1 And cmbTRReferenciaS2.SelectedIndex = 1 Then
                intCtrlRet2 = 3
            Else
                intCtrlRet2 = 4
            End If

            ' Moving output 2's code into the high nibble keeps both codes in one value. Output 1
            ' with range 1 and reference 0 gives 2, output 2 disabled gives 4 times 16 = 64, and 2
            ' Or 64 stores 66.
            intCtrlRet2 = intCtrlRet2 * 16


            intReturnValue = intCtrlRet1 Or intCtrlRet2
            ' A result above zero counts as a successful write; anything else marks the save as
            ' failed, but the later writes still run.
            If MDBFunInt_UpdateConfigWUC401("TR01", intReturnValue) > 0 Then
            Else
                blnError = True
            End If


            ' A negative limit becomes its 16-bit two's-complement form, so -250 is written as
            ' 65536 - 250 = 65286; zero and positive values are written unchanged.
            If nUpDwnLHighS1.Value < 0 Then intReturnValue = 65536 - nUpDwnLHighS1.Value * -1 Else intReturnValue = nUpDwnLHighS1.Value
            If MDBFunInt_UpdateConfigWUC401("RM01", intReturnValue) > 0 Then
            Else
                blnError = True
            End If

            If nUpDwnLLowS1.Value < 0 Then intReturnValue = 65536 - nUpDwnLLowS1.Value * -1 Else intReturnValue = nUpDwnLLowS1.Value
            If MDBFunInt_UpdateConfigWUC401("RL01", intReturnValue) > 0 Then
            Else
                blnError = True
            End If

            If nUpDwnLHighS2.Value < 0 Then intReturnValue = 65536 - nUpDwnLHighS2.Value * -1 Else intReturnValue = nUpDwnLHighS2.Value
            If MDBFunInt_UpdateConfigWUC401("RM02", intReturnValue) > 0 Then
            Else
                blnError = True
            End If

            If nUpDwnLLowS2.Value < 0 Then intReturnValue = 65536 - nUpDwnLLowS2.Value * -1 Else intReturnValue = nUpDwnLLowS2.Value
            If MDBFunInt_UpdateConfigWUC401("RL02", intReturnValue) > 0 Then
            Else
                blnError = True
            End If

            If blnError Then
                Return False
            End If

        Catch ex As Exception
            ' Any exception, for example from the update helper, makes the whole save report
            ' False.
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Reverses FunblnSaveDBCtrlRetrans: decodes TR01's two nibbles into the range and reference
    ''' combos, then loads the four limit boxes from RM01, RL01, RM02 and RL02. A lookup result of
    ''' -1 is taken as missing, and the matching controls then keep their current state.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()

        Dim intEqId As Integer = 0
        Dim strEqName As String = ""
        Call Sub_GetIDandNomeEqui(intEqId, strEqName)


        Dim strSQL As String
        ' The table name is built from the equipment name and bracketed so that Jet accepts names
        ' with spaces.
        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'TR01' ;"
        Dim intCtrlRetrans As Integer

        ' The helper's result is converted to Integer on assignment; -1 means no stored value.
        intCtrlRetrans = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If intCtrlRetrans <> -1 Then
            Dim int_R1, int_R2 As Integer
            int_R1 = 0
            int_R2 = 0

            ' The low nibble holds output 1's code, 0 to 4. Code 4 selects the disabled range
            ' entry and locks the limit boxes, and a code above 4 changes no control.
            int_R1 = intCtrlRetrans And &HF
            Select Case int_R1
                Case 0
                    cmbTRFaixaS1.SelectedIndex = 0
                    cmbTRReferenciaS1.SelectedIndex = 0
                Case 1
                    cmbTRFaixaS1.SelectedIndex = 0
                    cmbTRReferenciaS1.SelectedIndex = 1
                Case 2
                    cmbTRFaixaS1.SelectedIndex = 1
                    cmbTRReferenciaS1.SelectedIndex = 0
                Case 3
                    cmbTRFaixaS1.SelectedIndex = 1
                    cmbTRReferenciaS1.SelectedIndex = 1
                Case 4
                    cmbTRFaixaS1.SelectedIndex = 2
                    cmbTRReferenciaS1.SelectedIndex = 0
                    nUpDwnLHighS1.Enabled = False
                    nUpDwnLLowS1.Enabled = False
            End Select

            ' Dividing by 16 brings output 2's code down: 66 / 16 = 4.125, stored as 4, so output
            ' 2 shows as disabled.
            intCtrlRetrans = intCtrlRetrans / 16
            int_R2 = intCtrlRetrans And &HF
            Select Case int_R2
                Case 0
                    cmbTRFaixaS2.SelectedIndex = 0
                    cmbTRReferenciaS2.SelectedIndex = 0
                Case 1
                    cmbTRFaixaS2.SelectedIndex = 0
                    cmbTRReferenciaS2.SelectedIndex = 1
                Case 2
                    cmbTRFaixaS2.SelectedIndex = 1
                    cmbTRReferenciaS2.SelectedIndex = 0
                Case 3
                    cmbTRFaixaS2.SelectedIndex = 1
                    cmbTRReferenciaS2.SelectedIndex = 1
                Case 4
                    cmbTRFaixaS2.SelectedIndex = 2
                    cmbTRReferenciaS2.SelectedIndex = 0
                    nUpDwnLHighS2.Enabled = False
                    nUpDwnLLowS2.Enabled = False
            End Select

        End If

        Dim intBuffOutput As Integer = 0

        ' RM01 and RL01 fill output 1's high and low limit boxes, and RM02 and RL02 fill output
        ' 2's.
        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'RM01' ;"
        ' Holds the raw stored word; -1 means no row was found.
        Dim lngValue As Single
        lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If lngValue <> -1 Then
            ' Values above 65535 are capped only for the sign test; the displayed value is still
            ' computed from the raw number.
            If lngValue > 65535 Then
                intBuffOutput = 65535
            Else
                intBuffOutput = lngValue
            End If

            ' Bit 15 set marks a negative number. For example, 65286 has it set and displays as
            ' -(65536 - 65286) = -250, while 250 displays unchanged.
            If (intBuffOutput And &H8000) = &H8000 Then
                nUpDwnLHighS1.Value = -1 * (65536 - lngValue)
            Else
                nUpDwnLHighS1.Value = lngValue
            End If
        End If

        Dim intBuff As Integer = 0

        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'RL01' ;"

        ' The output 1 low limit uses the same decoding.
        lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If lngValue <> -1 Then
            If lngValue > 65535 Then
                intBuff = 65535
            Else
                intBuff = lngValue
            End If

            If (intBuff And &H8000) = &H8000 Then
                nUpDwnLLowS1.Value = -1 * (65536 - lngValue)
            Else
                nUpDwnLLowS1.Value = lngValue
            End If
        End If


        intBuffOutput = 0


        ' Output 2's limits repeat the same steps with their own mnemonics and boxes.
        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'RM02' ;"

        lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If lngValue <> -1 Then
            If lngValue > 65535 Then
                intBuffOutput = 65535
            Else
                intBuffOutput = lngValue
            End If

            If (intBuffOutput And &H8000) = &H8000 Then
                nUpDwnLHighS2.Value = -1 * (65536 - lngValue)
            Else
                nUpDwnLHighS2.Value = lngValue
            End If
        End If

        intBuff = 0


        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'RL02' ;"

        lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If lngValue <> -1 Then
            If lngValue > 65535 Then
                intBuff = 65535
            Else
                intBuff = lngValue
            End If

            If (intBuff And &H8000) = &H8000 Then
                nUpDwnLLowS2.Value = -1 * (65536 - lngValue)
            Else
                nUpDwnLLowS2.Value = lngValue
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares the form before any stored value is shown. It reads the equipment id, name and
    ''' version from Trab.mdb, switches the same connection to Constante.mdb for the lookup lists,
    ''' and fills the sensor, decimal point, alarm condition and retransmission combos. After the
    ''' Try block, whether or not it failed, it builds the alarm grid row and adjusts frmMain's
    ''' menus and toolbar.
    ''' </summary>
    Public Sub Sub_InicializaWUC401()
        Dim mConn As New OleDb.OleDbConnection
        Dim mConnCommand As New OleDb.OleDbCommand
        Dim mConnDR, mConnDR1, mConnDR2 As OleDb.OleDbDataReader 'Guarda a resposta dos dados retornados da consulta
        Try
            ' The text GetStrings returns for index 392 offset by gintLanguage is the suffix that
            ' selects the alarm condition column in CAlarme.
            Dim strvalor As String = GetStrings(392 + gintLanguage)

            Dim StrSQL As String = Nothing

            'abre a conexão com o banco de dados Trab.mdb
            mConn.ConnectionString =
                String.Concat("Provider=Microsoft.Jet.OLEDB.4.0; Data Source = ", gstrAppPathDB, "Trab.mdb")
            Dim eTmp As ConnectionState = mConn.State
            If mConn.State = ConnectionState.Closed Then
                mConn.Open()
            End If
            mConnCommand.Connection = mConn

            Dim intId As Integer = 0
            Dim strNome As String = ""
            ' These values are overwritten below by the first Equipamento row, which sets the id
            ' and name for the rest of this method.
            Call Sub_GetIDandNomeEqui(intId, strNome)


            StrSQL = "SELECT * FROM Equipamento ; "
            mConnCommand.CommandText = StrSQL
            mConnDR = mConnCommand.ExecuteReader()
            ' Only the first row is read; an empty table leaves the reader without a current row,
            ' so the Item reads throw into the Catch.
            mConnDR.Read()


            intId = CInt(mConnDR.Item("EqId"))
            strNome = mConnDR.Item("Nome")
            ' gstrEquip becomes the name followed by /V and the version as an integer, so version
            ' 3 gives name/V3.
            gstrEquip = mConnDR.Item("Nome") & "/V" & CInt(mConnDR.Item("Versao"))

            mConnDR.Close()

            ' The connection must be closed before its ConnectionString can be changed to
            ' Constante.mdb.
            mConn.Close()

            'abre a conexão com o banco de dados Constante.mdb
            mConn.ConnectionString =
                String.Concat("Provider=Microsoft.Jet.OLEDB.4.0; Data Source = ", gstrAppPathDB, "Constante.mdb")
            eTmp = mConn.State
            If mConn.State = ConnectionState.Closed Then mConn.Open()
            mConnCommand.Connection = mConn

            Dim strTblName As String = ""
            strTblName = String.Concat(strNome, "_Modbus")

            ' The Modbus table is copied from the constant database into the working one only when
            ' monitoring is unchecked on the toolbar and gintOnLineStatus is 0.
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
                ModSub_CopiaTabela(strTblName, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTblName)
            End If

            Dim strValue As String = ""

            'carregando o tipo de Sensor
            cmbTipoSensor.Items.Clear()

            ' Rows come in TipoSensor order, and elsewhere the combo's SelectedIndex is used as
            ' TipoSensor, so a position in this list is taken as the sensor type code. A row with
            ' a null NomeSensor is skipped and shifts the later positions.
            StrSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & intId & " ORDER BY TipoSensor ASC "

            mConnCommand.CommandText = StrSQL
            mConnDR = mConnCommand.ExecuteReader()

            While (mConnDR.Read())
                If Not IsDBNull(mConnDR.Item("NomeSensor")) Then
                    cmbTipoSensor.Items.Add(mConnDR.Item("NomeSensor"))
                End If
            End While

            mConnDR.Close()

            '-------------------------------------------------------
            'carregando a unidade de engenharia
            cmbPontoDecimal.Items.Clear()


            ' Ponto_Decimal rows in table order give the decimal point index that PD01 stores and
            ' that cmbPontoDecimal_SelectedIndexChanged reads as 0 to 3 places.
            StrSQL = "SELECT * FROM Ponto_Decimal ; "
            mConnCommand.CommandText = StrSQL
            mConnDR = mConnCommand.ExecuteReader()

            While (mConnDR.Read())
                If Not IsDBNull(mConnDR.Item("Formato")) Then
                    cmbPontoDecimal.Items.Add(mConnDR.Item("Formato"))
                End If
            End While


            mConnDR.Close()
            '-------------------------------------------------------
            'carregando o condicional de alarme
            'Tabela Canal: Campo Condições de Alarme e Alarme_
            StrSQL = "SELECT * FROM CAlarme ; "

            mConnCommand.CommandText = StrSQL

            ' Both alarm combos get the same list, so a condition index means the same in either
            ' one and fits the two-bit fields packed into C101.
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            mConnDR = mConnCommand.ExecuteReader()

            While (mConnDR.Read())
                ' Rows with a null condition in the language column are skipped, so the combo
                ' index counts only the filled rows.
                If Not IsDBNull(mConnDR.Item("CondAlarme" & strvalor)) Then
                    fcmbCondAlarme(1).Items.Add(mConnDR.Item("CondAlarme" & strvalor))
                    fcmbCondAlarme(2).Items.Add(mConnDR.Item("CondAlarme" & strvalor))
                End If
            End While
            mConnDR.Close()

            '---------------------------------------------------------------------
            'carrega os dados do combo retransmissão
            cmbTRFaixaS1.Items.Clear()
            ' Item positions match the TR01 range codes: 0 and 1 are the two ranges, and 2 is the
            ' disabled entry, which maps to code 4.
            cmbTRFaixaS1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixaS1.Items.Add("4-20 mA/2-10 V")
            cmbTRFaixaS1.Items.Add("Desabilitado")

            cmbTRReferenciaS1.Items.Clear()
            ' The reference list uses the texts for indexes 18 and 19; index 1 is the reference
            ' that unlocks the limit boxes.
            cmbTRReferenciaS1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferenciaS1.Items.Add(GetStrings(19 + gintLanguage))

            ' The limit boxes start locked; the reference handlers unlock them when reference
            ' index 1 is chosen.
            nUpDwnLHighS1.Enabled = False
            nUpDwnLLowS1.Enabled = False

            '---------------------------------------------------------------------
            cmbTRFaixaS2.Items.Clear()
            ' Output 2's range texts depend on the equipment id. Ids 12 and 14 list mA ranges, ids
            ' 13 and 15 list V ranges, and any other id gets only the disabled entry, at index 0.
            If (intId = 12) Or (intId = 14) Then
                cmbTRFaixaS2.Items.Add("0-20 mA")
                cmbTRFaixaS2.Items.Add("4-20 mA")
            ElseIf (intId = 13) Or (intId = 15) Then
                cmbTRFaixaS2.Items.Add("0-10 V")
                cmbTRFaixaS2.Items.Add("2-10 V")
            End If

            ' Added last, so it sits at index 2 when two ranges were listed, matching range code 4
            ' in TR01.
            cmbTRFaixaS2.Items.Add("Desabilitado")

            cmbTRReferenciaS2.Items.Clear()
            cmbTRReferenciaS2.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferenciaS2.Items.Add(GetStrings(19 + gintLanguage))

            nUpDwnLHighS2.Enabled = False
            nUpDwnLLowS2.Enabled = False

            ' The connection and command are released here on success and in the Catch on failure.
            mConn.Close()
            mConn.Dispose()
            mConnCommand.Dispose()

            ' The title follows the id; every id other than 12, 13 or 14 is titled WUC401_BV.
            If intId = 12 Then
                Me.Text = "WUC401_AI"
            ElseIf intId = 13 Then
                Me.Text = "WUC401_AV"
            ElseIf intId = 14 Then
                Me.Text = "WUC401_BI"
            Else
                Me.Text = "WUC401_BV"
            End If
        Catch ex As Exception
            ' Errors are only printed to the debug output. The lists filled so far stay as they
            ' are, and the method still goes on to build the grid and adjust the menus.
            Debug.Print("Erro: " & ex.Message)
            If mConnDR IsNot Nothing Then mConnDR.Close()
            mConn.Dispose()
            mConnCommand.Dispose()
        End Try
        ' Runs after the Try block, so the grid row is built even when loading the lists failed.
        Call Sub_AtualizaGridAlarmeWUC401()

        'acrescentado dia 11/05/2013
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Adds one row to dgViewSaida that shows the two outputs' state for MA12: the stored code
    ''' picks which of two texts, from indexes 89 and 90 offset by gintLanguage, goes in each
    ''' column. FunBlnSalvarConfigDB_WUC401 reads this row back and turns the text pair into the
    ''' code again.
    ''' </summary>
    Sub Sub_AtualizaGridAlarmeWUC401()

        Dim oldState As ConnectionState
        Dim pintLine As String = ""
        Dim pres As Integer = 0
        Dim pintrow As Integer = 0
        Dim pstrRowValue1 As String = ""
        Dim pstrRowValue2 As String = ""

        pintrow = 16

        Dim mConn As New OleDb.OleDbConnection
        Dim mConnCommand As New OleDb.OleDbCommand

        Try
            'abre a conexão com o banco de dados Trab.mdb
            mConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            oldState = mConn.State
            If mConn.State = ConnectionState.Closed Then mConn.Open()
            mConnCommand.Connection = mConn


            Dim intEqId As Integer = 0
            Dim strEqName As String = ""
            Call Sub_GetIDandNomeEqui(intEqId, strEqName)


            Dim strSQL As String
            ' Only the first matching row is read.
            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico =  'MA12' ;"

            mConnCommand.CommandText = strSQL
            Dim mConnDR As OleDb.OleDbDataReader = mConnCommand.ExecuteReader()

            mConnDR.Read()
            ' Code table, with each number a GetStrings index before the language offset: 0 gives
            ' (90, 89), 1 gives (89, 90), 2 gives (90, 90) and 3 gives (89, 89). A null value also
            ' gives (89, 89), and any other code leaves both cells empty.
            If Not IsDBNull(mConnDR.Item("Valor")) Then
                If mConnDR.Item("Valor") = 0 Then
                    pstrRowValue1 = GetStrings(90 + gintLanguage)
                    pstrRowValue2 = GetStrings(89 + gintLanguage)
                ElseIf mConnDR.Item("Valor") = 1 Then
                    pstrRowValue1 = GetStrings(89 + gintLanguage)
                    pstrRowValue2 = GetStrings(90 + gintLanguage)
                ElseIf mConnDR.Item("Valor") = 2 Then
                    pstrRowValue1 = GetStrings(90 + gintLanguage)
                    pstrRowValue2 = GetStrings(90 + gintLanguage)
                ElseIf mConnDR.Item("Valor") = 3 Then
                    pstrRowValue1 = GetStrings(89 + gintLanguage)
                    pstrRowValue2 = GetStrings(89 + gintLanguage)
                End If
            Else
                pstrRowValue1 = GetStrings(89 + gintLanguage)
                pstrRowValue2 = GetStrings(89 + gintLanguage)
            End If

            ' pres counts rows from zero, so the single row is labelled with the text for index 92
            ' followed by 1.
            pres += 1
            pintLine = GetStrings(92 + gintLanguage) & CStr(pres)

            Dim objRow() As String = {pintLine, pstrRowValue1, pstrRowValue2}
            Me.dgViewSaida.Rows.Add(objRow)
            mConnDR.Close()

            mConn.Close()
            mConn.Dispose()
            mConnCommand.Dispose()

            ' The label column is locked, so only the two output cells can be edited.
            dgViewSaida.Columns(0).ReadOnly = True

        Catch objException As Exception
            ' Shows a generic error and leaves the method; the connection is closed if its state
            ' before opening was Closed.
            MsgBox("Error unexpected.", vbCritical)
            If oldState = ConnectionState.Closed Then
                mConn.Close()
            End If
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Loads the input and alarm controls from their mnemonics in the equipment's config table,
    ''' then calls SubUpdateCtrlRetrans for the retransmission block. Returns False only when an
    ''' exception escapes, which also skips the steps after it. A missing value (-1) falls back to a
    ''' default: 1000 for the scale max and 0 or index 0 for everything else.
    ''' </summary>
    Public Function FunBlnUpdateControlsWUC401() As Boolean
        Dim ReturnVALOR As Boolean
        Try
            ReturnVALOR = True  'registro encontrado

            Dim strSQL As String = Nothing
            Dim lngValue As Single = 0

            Dim intEqId As Integer = 0
            Dim strEqName As String = ""
            Call Sub_GetIDandNomeEqui(intEqId, strEqName)

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'TS01' ;"
            ' Setting SelectedIndex fires cmbTipoSensor_SelectedIndexChanged when the selection
            ' changes, which resets the scale and decimal point controls before the next stored
            ' values are applied.
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                cmbTipoSensor.SelectedIndex = lngValue
            Else
                cmbTipoSensor.SelectedIndex = 0
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'OF01' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                ' Values above 32768 are read as negative 16-bit numbers, so 65436 gives -(65536 -
                ' 65436) = -100. The inner Try puts 0 in the box when the stored value lies
                ' outside the box's Minimum and Maximum, since setting Value out of range throws.
                If lngValue > 32768 Then
                    nUpDowOffSet.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowOffSet.Value = lngValue
                    Catch ex As Exception
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'PD01' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                ' Setting the decimal point index fires cmbPontoDecimal_SelectedIndexChanged when
                ' it changes, which resets the ranges of the offset, scale, hysteresis and
                ' set-point boxes. PD01 must therefore load before the boxes whose range depends
                ' on it.
                cmbPontoDecimal.SelectedIndex = lngValue
            Else
                cmbPontoDecimal.SelectedIndex = 0
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'IH01' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowIndMax.Value = lngValue
                    Catch ex As Exception
                        nUpDowIndMax.Value = 0
                    End Try
                End If
            Else
                ' A missing scale maximum defaults to 1000, while every other missing value here
                ' defaults to 0.
                nUpDowIndMax.Value = 1000
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'IL01' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowIndMin.Value = lngValue
                    Catch ex As Exception
                        nUpDowIndMin.Value = 0
                    End Try
                End If
            Else
                nUpDowIndMin.Value = 0
            End If


            ' C101 packs the two alarm conditions, with bits 0-1 holding alarm 1's index and bits
            ' 2-3 alarm 2's. So 9 gives 9 And 3 = 1 for alarm 1 and (9 And 12) / 4 = 2 for alarm
            ' 2.
            Dim bytValue As Byte
            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'C101' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            bytValue = 0
            If lngValue <> -1 Then
                bytValue = lngValue And &H3
                ' Codes up to 3 need the alarm lists to hold at least four entries, or setting
                ' SelectedIndex throws.
                fcmbCondAlarme(1).SelectedIndex = bytValue

                bytValue = lngValue And &HC
                bytValue = bytValue / 4

                fcmbCondAlarme(2).SelectedIndex = bytValue


            Else
                fcmbCondAlarme(1).SelectedIndex = 0
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'H101' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    nUpDowHisterese1.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowHisterese1.Value = lngValue
                    Catch ex As Exception
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
            Else
                nUpDowHisterese1.Value = 0
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'H201' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    nUpDowHisterese2.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowHisterese2.Value = lngValue
                    Catch ex As Exception
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
            Else
                nUpDowHisterese2.Value = 0
            End If


            ' Wait times use the same signed decoding as the other words, though
            ' FunBlnSalvarConfigDB_WUC401 writes them without the negative conversion.
            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'T101' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    nUpDowTEspera1.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowTEspera1.Value = lngValue
                    Catch ex As Exception
                        nUpDowTEspera1.Value = 0
                    End Try
                End If
            Else
                nUpDowTEspera1.Value = 0
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'T201' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    nUpDowTEspera2.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowTEspera2.Value = lngValue
                    Catch ex As Exception
                        nUpDowTEspera2.Value = 0
                    End Try
                End If
            Else
                nUpDowTEspera2.Value = 0
            End If

            ' Set points load after the scale max and min, whose ValueChanged handlers have
            ' already set the set-point range.
            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'S101' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowSetPoint1.Value = lngValue
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                    End Try
                End If
            Else
                nUpDowSetPoint1.Value = 0
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'S201' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    nUpDowSetPoint2.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUpDowSetPoint2.Value = lngValue
                    Catch ex As Exception
                        nUpDowSetPoint2.Value = 0
                    End Try
                End If
            Else
                nUpDowSetPoint2.Value = 0
            End If

            ' The frequency is taken as stored, with no sign handling.
            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'FREQ1' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                nUDEntradaFreq.Value = lngValue
            Else
                nUDEntradaFreq.Value = 0
            End If

            strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'FILIN' ;"
            lngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If lngValue <> -1 Then
                If lngValue > 32768 Then
                    ' The input filter uses the signed decoding, while the save side writes the
                    ' box value unchanged.
                    nUDFiltroEntrada.Value = -1 * (65536 - lngValue)
                Else
                    Try
                        nUDFiltroEntrada.Value = lngValue
                    Catch ex As Exception
                        nUDFiltroEntrada.Value = 0
                    End Try
                End If
            Else
                nUDFiltroEntrada.Value = 0
            End If

            'acrescentado em 05022013
            SubUpdateCtrlRetrans()


        Catch ex As Exception
            ' An exception stops the remaining loads; controls already set keep their new values.
            Debug.Print("Erro: " & ex.Message)
            ReturnVALOR = False
        End Try
        Return ReturnVALOR
    End Function
    ''' <summary>
    ''' Writes the controls back in the reverse of FunBlnUpdateControlsWUC401, then the MA12 code
    ''' from the alarm grid and the input filter, and last the retransmission block through
    ''' FunblnSaveDBCtrlRetrans. Each write runs even after an earlier one fails, and the result is
    ''' True only when every write reported more than zero. Exceptions from the update helper are
    ''' not caught here.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_WUC401() As Boolean
        Dim lngValue As Single = 0
        Dim blnTransaction As Boolean = True

        Dim intEqId As Integer = 0
        Dim strEqName As String = ""
        Call Sub_GetIDandNomeEqui(intEqId, strEqName)

        ' The sensor type is saved as the combo position, which the load side restores as
        ' SelectedIndex.
        lngValue = cmbTipoSensor.SelectedIndex
        If MDBFunInt_UpdateConfigWUC401("TS01", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        ' Offset, scale limits, hysteresis and set points are written as 16-bit words, so -100
        ' becomes 65536 - 100 = 65436.
        If nUpDowOffSet.Value < 0 Then lngValue = 65536 - nUpDowOffSet.Value * -1 Else lngValue = nUpDowOffSet.Value
        If MDBFunInt_UpdateConfigWUC401("OF01", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        lngValue = cmbPontoDecimal.SelectedIndex
        If MDBFunInt_UpdateConfigWUC401("PD01", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        If nUpDowIndMax.Value < 0 Then lngValue = 65536 - nUpDowIndMax.Value * -1 Else lngValue = nUpDowIndMax.Value
        If MDBFunInt_UpdateConfigWUC401("IH01", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        If nUpDowIndMin.Value < 0 Then lngValue = 65536 - nUpDowIndMin.Value * -1 Else lngValue = nUpDowIndMin.Value
        If MDBFunInt_UpdateConfigWUC401("IL01", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        Dim bytValue As Byte = 0

        ' Alarm 1's index fills bits 0-1, and alarm 2's index times 4 fills bits 2-3, so indexes 1
        ' and 2 give 1 Or 8 = 9.
        lngValue = fcmbCondAlarme(1).SelectedIndex
        ' A SelectedIndex of -1 cannot be converted to Byte, so alarm 2 needs a selection at this
        ' point.
        bytValue = fcmbCondAlarme(2).SelectedIndex
        bytValue = bytValue * 4
        lngValue = lngValue Or bytValue
        If MDBFunInt_UpdateConfigWUC401("C101", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        If nUpDowHisterese1.Value < 0 Then lngValue = 65536 - nUpDowHisterese1.Value * -1 Else lngValue = nUpDowHisterese1.Value
        If MDBFunInt_UpdateConfigWUC401("H101", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        If nUpDowHisterese2.Value < 0 Then lngValue = 65536 - nUpDowHisterese2.Value * -1 Else lngValue = nUpDowHisterese2.Value
        If MDBFunInt_UpdateConfigWUC401("H201", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        ' Wait times are written as the plain box value, with no negative conversion.
        lngValue = nUpDowTEspera1.Value
        If MDBFunInt_UpdateConfigWUC401("T101", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        lngValue = nUpDowTEspera2.Value
        If MDBFunInt_UpdateConfigWUC401("T201", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If


        If nUpDowSetPoint1.Value < 0 Then lngValue = 65536 - nUpDowSetPoint1.Value * -1 Else lngValue = nUpDowSetPoint1.Value
        If MDBFunInt_UpdateConfigWUC401("S101", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        If nUpDowSetPoint2.Value < 0 Then lngValue = 65536 - nUpDowSetPoint2.Value * -1 Else lngValue = nUpDowSetPoint2.Value
        If MDBFunInt_UpdateConfigWUC401("S201", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        'frequencia da Entrada
        lngValue = nUDEntradaFreq.Value
        If MDBFunInt_UpdateConfigWUC401("FREQ1", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        Dim strOutput1 As String = ""
        Dim strOutput2 As String = ""
        Dim IntNumRows As Integer = 0

        ' The loop leaves lngValue holding the code of the last grid row, and that code is what
        ' MA12 receives; Sub_AtualizaGridAlarmeWUC401 adds a single row.
        For IntNumRows = 0 To dgViewSaida.Rows.Count - 1
            strOutput1 = CStr(dgViewSaida.Rows(IntNumRows).Cells(1).Value)
            strOutput2 = CStr(dgViewSaida.Rows(IntNumRows).Cells(2).Value)

            ' Text pairs map back to codes by comparing them, ignoring case, with the texts for
            ' indexes 89 and 90. (90, 89) gives 0, (89, 90) gives 1, (90, 90) gives 2, and any
            ' other pair, including (89, 89), gives 3.
            If (StrComp(strOutput1, GetStrings(90 + gintLanguage), vbTextCompare) = 0 And StrComp(strOutput2, GetStrings(89 + gintLanguage), vbTextCompare) = 0) Then
                lngValue = 0
            ElseIf (StrComp(strOutput1, GetStrings(89 + gintLanguage), vbTextCompare) = 0 And StrComp(strOutput2, GetStrings(90 + gintLanguage), vbTextCompare) = 0) Then
                lngValue = 1
            ElseIf (StrComp(strOutput1, GetStrings(90 + gintLanguage), vbTextCompare) = 0 And StrComp(strOutput2, GetStrings(90 + gintLanguage), vbTextCompare) = 0) Then
                lngValue = 2
            ElseIf (StrComp(strOutput1, GetStrings(90 + gintLanguage), vbTextCompare) = 0 And StrComp(strOutput2, GetStrings(90 + gintLanguage), vbTextCompare) = 0) Then
                lngValue = 3
            Else
                lngValue = 3
            End If
        Next
        If MDBFunInt_UpdateConfigWUC401("MA12", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        '---------------------------------------------------------------------
        'filtro damping da entrada
        '---------------------------------------------------------------------
        lngValue = nUDFiltroEntrada.Value
        If MDBFunInt_UpdateConfigWUC401("FILIN", lngValue) > 0 Then
        Else
            blnTransaction = False
        End If

        ' The retransmission block is written last; a failure there alone also makes the result
        ' False.
        If FunblnSaveDBCtrlRetrans() = False Then
            blnTransaction = False
        End If

        If blnTransaction = False Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The save result is ignored, so the form closes even when a write failed.
    ''' </summary>
    Private Sub cmdfechar_Click(sender As Object, e As EventArgs) Handles cmdfechar.Click
        FunBlnSalvarConfigDB_WUC401()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replacing the typed character stops keystrokes from editing the combo's text, leaving a pick
    ''' from the list as the only input.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Sub_HabilitaIndMinEIndMax runs first so that the decimal point and scale limits match the
    ''' new sensor type before the rest of the form reacts.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        Call Sub_HabilitaIndMinEIndMax()

        ' Only sensor index 16 enables the frequency group, and index 18 switches the scale labels
        ' to TP and TC.
        Select Case cmbTipoSensor.SelectedIndex
            Case 16
                gbFreqMax.Enabled = True
            Case Else
                gbFreqMax.Enabled = False
        End Select

        If cmbTipoSensor.SelectedIndex = 18 Then
            'alterado em 28092012
            lblIndicMax.Text = "TP:"
            lblIndicacaoMin.Text = "TC:"
        Else
            lblIndicMax.Text = "Un Eng Max:"
            lblIndicacaoMin.Text = "Un Eng Min:"
        End If

        ' The change marker is raised only when the new type differs from the stored one for
        ' fintCanal and the file status shows the file as opened or saved.
        If cmbTipoSensor.SelectedIndex <> sObjBussinesWUC401.GetTipoSensor(fintCanal) Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up the Equip_Detail row for this equipment and sensor type in gdbConst and applies it.
    ''' It picks a decimal point for some types, sets the scale limit ranges for that decimal point,
    ''' fixes the scale max and min when the row is not editable, and enables or locks the related
    ''' controls. With no row it shows the message for index 224 and changes nothing.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim intid As Integer = 0
        Dim strNomeEquip As String = ""
        Dim strSQL As String = "", intAnt As Integer
        Dim aRecordSet As DAO.Recordset
        intAnt = fintCanal

        Call Sub_GetIDandNomeEqui(intid, strNomeEquip)

        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & intid & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        aRecordSet = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not aRecordSet.EOF Then


            ' Types 0 to 7, 14 and 16 force no decimals and type 8 forces one; any other type
            ' keeps the current decimal point. Changing the index runs
            ' cmbPontoDecimal_SelectedIndexChanged before this method continues.
            If aRecordSet.Fields("TipoSensor").Value = 8 Then
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf (aRecordSet.Fields("TipoSensor").Value >= 0 And aRecordSet.Fields("TipoSensor").Value <= 7) Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf aRecordSet.Fields("TipoSensor").Value = 14 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf aRecordSet.Fields("TipoSensor").Value = 16 Then
                cmbPontoDecimal.SelectedIndex = 0
            End If

            Dim intDivisaoFatorMaximum As Integer = 0
            Dim intDecimalIndMaxEIndMin As Integer = 0
            ' The ranges shrink tenfold per decimal place, and the divisor converts the table's
            ' raw limits into the display unit. For example, a ValorMaximo of 20000 with one
            ' decimal shows as 2000, within the ±3000 range.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000

                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000
                    intDecimalIndMaxEIndMin = 0
                    intDivisaoFatorMaximum = 1

                Case 1
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000

                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000
                    intDecimalIndMaxEIndMin = 1
                    intDivisaoFatorMaximum = 10

                Case 2
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300

                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300
                    intDecimalIndMaxEIndMin = 2
                    intDivisaoFatorMaximum = 100

                Case 3
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30

                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30
                    intDecimalIndMaxEIndMin = 3
                    intDivisaoFatorMaximum = 1000

                ' Any other index keeps the existing ranges and applies no scaling.
                Case Else
                    intDivisaoFatorMaximum = 1


            End Select

            Dim lngValue As Single = 0

            ' Type 8 limits are used as stored even though the type shows one decimal.
            If aRecordSet.Fields("TipoSensor").Value = 8 Then
                intDivisaoFatorMaximum = 1
            End If

            ' When Alterar is False the limits are fixed: ValorMaximo and ValorMinimo fill the
            ' boxes. A null entry falls back to the business object's stored value, read as a
            ' signed 16-bit word, so 65436 gives -100.
            If aRecordSet.Fields("Alterar").Value = False Then
                If Not IsDBNull(aRecordSet.Fields("ValorMaximo").Value) Then
                    lngValue = aRecordSet.Fields("ValorMaximo").Value / intDivisaoFatorMaximum

                    ' Values above Maximum are clamped to it; the minimum below is clamped only
                    ' against Minimum.
                    If lngValue > nUpDowIndMax.Maximum Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = lngValue
                    End If
                Else
                    If (sObjBussinesWUC401.GetIndMax(fintCanal) And &H8000) = &H8000 Then
                        nUpDowIndMax.Value = -1 * (65536 - sObjBussinesWUC401.GetIndMax(fintCanal))
                    Else
                        nUpDowIndMax.Value = sObjBussinesWUC401.GetIndMax(fintCanal)
                    End If
                End If

                nUpDowIndMax.DecimalPlaces = intDecimalIndMaxEIndMin

                If Not IsDBNull(aRecordSet.Fields("ValorMinimo").Value) Then
                    lngValue = aRecordSet.Fields("ValorMinimo").Value / intDivisaoFatorMaximum

                    If lngValue < nUpDowIndMin.Minimum Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = lngValue
                    End If
                Else
                    If (sObjBussinesWUC401.GetIndMin(fintCanal) And &H8000) = &H8000 Then
                        nUpDowIndMin.Value = -1 * (65536 - sObjBussinesWUC401.GetIndMin(fintCanal))
                    Else
                        nUpDowIndMin.Value = sObjBussinesWUC401.GetIndMin(fintCanal)
                    End If
                End If
                nUpDowIndMin.DecimalPlaces = intDecimalIndMaxEIndMin
            End If

            ' Editable rows unlock the scale, decimal point and offset. Fixed rows lock the first
            ' three and keep the offset editable, except for types 14 and 15.
            If aRecordSet.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

                If aRecordSet.Fields("TipoSensor").Value = 14 Or aRecordSet.Fields("TipoSensor").Value = 15 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If


            ' Type 15 locks both alarm groups.
            If aRecordSet.Fields("TipoSensor").Value = 15 Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If

        Else
            MsgBox(GetStrings(224 + gintLanguage), vbCritical)
        End If

        aRecordSet.Close()

    End Sub

    Private Sub cmbPontoDecimal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Rescales the offset, scale, hysteresis and set-point boxes to the current sensor type's
    ''' IndMax and IndMin divided by 10 to the power of the decimal places, with a step of one unit
    ''' in the last shown digit. A null IndMax or IndMin jumps to Sair and leaves every control and
    ''' the change marker untouched; with no matching row both limits stay 0.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim i As Integer = 0
        Dim strValue As String = ""
        Dim strSQL As String = ""
        Dim rs As DAO.Recordset
        Dim intIndMax As Integer = 0
        Dim intIndMin As Integer = 0
        Dim sngStep As Single = 0
        Dim intFactor As Integer = 0
        Dim intDecimal As Integer = 0

        Dim intEqId As Integer = 0
        Dim strEqName As String = ""
        Call Sub_GetIDandNomeEqui(intEqId, strEqName)

        Dim intTipoSensor As Integer = cmbTipoSensor.SelectedIndex
        ' The query uses the sensor combo's current position as TipoSensor, so the sensor list
        ' must already be filled and a sensor selected.
        strSQL = "SELECT * FROM Equip_Detail WHERE Index = " & intEqId & " AND TipoSensor = " & intTipoSensor & ";"

        ' Opens a DAO dynaset on gdbConst, the same constant database that
        ' Sub_HabilitaIndMinEIndMax reads.
        rs = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then
            If IsDBNull(rs.Fields("IndMax").Value) Then
                rs.Close()
                GoTo Sair
            Else
                intIndMax = rs.Fields("IndMax").Value
            End If

            If IsDBNull(rs.Fields("IndMin").Value) Then
                rs.Close()
                GoTo Sair
            Else
                intIndMin = rs.Fields("IndMin").Value
            End If

        End If

        rs.Close()

        ' For example, an IndMax of 30000 with index 2 gives 30000 / 100 = 300, a step of 0.01 and
        ' two decimals. An index outside 0 to 3 leaves the raw limits unscaled.
        Select Case cmbPontoDecimal.SelectedIndex
            Case 0
                intFactor = 1
                intIndMax = intIndMax / intFactor
                intIndMin = intIndMin / intFactor
                sngStep = 1 / intFactor
                intDecimal = 0
            Case 1
                intFactor = 10
                intIndMax = intIndMax / intFactor
                intIndMin = intIndMin / intFactor
                sngStep = 1 / intFactor
                intDecimal = 1
            Case 2
                intFactor = 100
                intIndMax = intIndMax / intFactor
                intIndMin = intIndMin / intFactor
                sngStep = 1 / intFactor
                intDecimal = 2
            Case 3
                intFactor = 1000
                intIndMax = intIndMax / intFactor
                intIndMin = intIndMin / intFactor
                sngStep = 1 / intFactor
                intDecimal = 3
        End Select

        ' Each box's Maximum is set first: a value above it, and a Minimum above it, drop to the new
        ' upper limit. A value still below the new limits is then replaced within the box's range,
        ' the offset by 0, the scale max and min by the upper limit, before the Minimum is set.
        nUpDowOffSet.Maximum = intIndMax
        If nUpDowOffSet.Value > intIndMax Or nUpDowOffSet.Value < intIndMin Then
            nUpDowOffSet.Value = 0
        End If

        nUpDowOffSet.Minimum = intIndMin
        nUpDowOffSet.Increment = sngStep
        nUpDowOffSet.DecimalPlaces = intDecimal

        nUpDowIndMax.Maximum = intIndMax
        If nUpDowIndMax.Value > intIndMax Or nUpDowIndMax.Value < intIndMin Then
            nUpDowIndMax.Value = intIndMax
        End If

        nUpDowIndMax.Minimum = intIndMin
        nUpDowIndMax.Increment = sngStep
        nUpDowIndMax.DecimalPlaces = intDecimal

        nUpDowIndMin.Maximum = intIndMax
        If nUpDowIndMin.Value > intIndMax Or nUpDowIndMin.Value < intIndMin Then
            nUpDowIndMin.Value = intIndMax
        End If

        nUpDowIndMin.Minimum = intIndMin
        nUpDowIndMin.Increment = sngStep
        nUpDowIndMin.DecimalPlaces = intDecimal

        ' Hysteresis follows the scale range. Set points instead follow the scale max and min
        ' values just set, and a set point outside them drops to the scale min value.
        For i = 1 To 2
            fUpDowHisterese(i).Maximum = intIndMax
            If fUpDowHisterese(i).Value > intIndMax Or fUpDowHisterese(i).Value < intIndMin Then
                fUpDowHisterese(i).Value = intIndMax
            End If

            fUpDowHisterese(i).Minimum = intIndMin
            fUpDowHisterese(i).Increment = sngStep
            fUpDowHisterese(i).DecimalPlaces = intDecimal

            fUpDowSetPoint(i).Maximum = nUpDowIndMax.Value
            fUpDowSetPoint(i).Minimum = nUpDowIndMin.Value
            fUpDowSetPoint(i).Increment = sngStep
            fUpDowSetPoint(i).DecimalPlaces = intDecimal

            If fUpDowSetPoint(i).Value > nUpDowIndMax.Value Or fUpDowSetPoint(i).Value < nUpDowIndMin.Value Then
                fUpDowSetPoint(i).Value = nUpDowIndMin.Value
            End If
        Next i

        ' Uses the same change-marker rule as the sensor type, compared with the business object's
        ' stored decimal point.
        If cmbPontoDecimal.SelectedIndex <> sObjBussinesWUC401.GetPontoDecimal(fintCanal) Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
' Exit point for a null IndMax or IndMin.
Sair:
    End Sub

    ''' <summary>
    ''' Keeps the set-point range between the scale min and max values in whichever order they
    ''' stand, so an inverted scale such as max 100 and min 500 still allows set points from 100 to
    ''' 500.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(sender As Object, e As EventArgs) Handles nUpDowIndMax.ValueChanged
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
    ''' Mirrors the scale max handler and runs when the minimum changes.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(sender As Object, e As EventArgs) Handles nUpDowIndMin.ValueChanged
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


    ''' <summary>
    ''' Blocks typing in the same way as the sensor type combo.
    ''' </summary>
    Private Sub cmbAlarme1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Alarm condition changes need no immediate reaction; they are read only when saving into
    ''' C101.
    ''' </summary>
    Private Sub cmbAlarme1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Blocks typing in the same way as the sensor type combo.
    ''' </summary>
    Private Sub cmbAlarme2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

    Private Sub tabRetrans_Click(sender As Object, e As EventArgs) Handles tabRetrans.Click

    End Sub

    ''' <summary>
    ''' Applies output 1's range choice to the related controls, then raises the change marker when
    ''' the user has moved away from the stored selection. Range index 2 is the disabled entry, so
    ''' it locks the reference and limits; any other range unlocks the reference, and the limits
    ''' follow reference index 1.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTRFaixaS1.SelectedIndexChanged
        Dim pintFaixa As Integer = 0
        Dim pintReferencia As Integer = 0

        Dim intEqId As Integer = 0
        Dim strEqName As String = ""
        Call Sub_GetIDandNomeEqui(intEqId, strEqName)


        Dim strSQL As String
        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'TR01' ;"
        Dim intCtrlRetrans As Integer
        ' TR01 is read on every change, including changes made while loading, though only the
        ' focused path uses it.
        intCtrlRetrans = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If cmbTRFaixaS1.SelectedIndex = 2 Then
            cmbTRReferenciaS1.Enabled = False
            nUpDwnLHighS1.Enabled = False
            nUpDwnLLowS1.Enabled = False
        Else
            cmbTRReferenciaS1.Enabled = True
            If cmbTRReferenciaS1.SelectedIndex = 1 Then
                nUpDwnLHighS1.Enabled = True
                nUpDwnLLowS1.Enabled = True
            Else
                nUpDwnLHighS1.Enabled = False
                nUpDwnLLowS1.Enabled = False
            End If

        End If

        ' Focused limits the change marker to user edits, so selections made while loading do not
        ' flag the document. The baseline is the low nibble of the stored TR01 value read as codes
        ' 0 to 3. Any other stored value leaves range 0 and reference 0 as the baseline.
        If cmbTRFaixaS1.Focused Then
            intCtrlRetrans = intCtrlRetrans And &HF
            If intCtrlRetrans = 0 Then
                pintFaixa = 0
                pintReferencia = 0
            ElseIf intCtrlRetrans = 1 Then
                pintFaixa = 0
                pintReferencia = 1
            ElseIf intCtrlRetrans = 2 Then
                pintFaixa = 1
                pintReferencia = 0
            ElseIf intCtrlRetrans = 3 Then
                pintFaixa = 1
                pintReferencia = 1
            End If

            If cmbTRFaixaS1.SelectedIndex <> pintFaixa Or cmbTRReferenciaS1.SelectedIndex <> pintReferencia Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The limits are editable only with reference index 1, whatever the range; the change check
    ''' then mirrors the range handler.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTRReferenciaS1.SelectedIndexChanged
        If cmbTRReferenciaS1.SelectedIndex = 1 Then
            nUpDwnLHighS1.Enabled = True
            nUpDwnLLowS1.Enabled = True
        Else
            nUpDwnLHighS1.Enabled = False
            nUpDwnLLowS1.Enabled = False
        End If

        Dim pintFaixa As Integer = 0
        Dim pintReferencia As Integer = 0

        Dim intEqId As Integer = 0
        Dim strEqName As String = ""
        Call Sub_GetIDandNomeEqui(intEqId, strEqName)


        Dim strSQL As String
        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'TR01' ;"
        Dim intCtrlRetrans As Integer
        intCtrlRetrans = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        ' The baseline is decoded from TR01's low nibble, as in the range handler.
        If cmbTRReferenciaS1.Focused Then
            intCtrlRetrans = intCtrlRetrans And &HF
            If intCtrlRetrans = 0 Then
                pintFaixa = 0
                pintReferencia = 0
            ElseIf intCtrlRetrans = 1 Then
                pintFaixa = 0
                pintReferencia = 1
            ElseIf intCtrlRetrans = 2 Then
                pintFaixa = 1
                pintReferencia = 0
            ElseIf intCtrlRetrans = 3 Then
                pintFaixa = 1
                pintReferencia = 1
            End If

            If cmbTRFaixaS1.SelectedIndex <> pintFaixa Or cmbTRReferenciaS1.SelectedIndex <> pintReferencia Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub frmWUC401_Config_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus

    End Sub

    ''' <summary>
    ''' Output 2 counterpart of the output 1 range handler, with the same lock for index 2.
    ''' </summary>
    Private Sub cmbTRFaixaS2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTRFaixaS2.SelectedIndexChanged
        Dim pintFaixa As Integer = 0
        Dim pintReferencia As Integer = 0

        Dim intEqId As Integer = 0
        Dim strEqName As String = ""
        Call Sub_GetIDandNomeEqui(intEqId, strEqName)


        Dim strSQL As String
        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'TR01' ;"
        Dim intCtrlRetrans As Integer
        intCtrlRetrans = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If cmbTRFaixaS2.SelectedIndex = 2 Then
            cmbTRReferenciaS2.Enabled = False
            nUpDwnLHighS2.Enabled = False
            nUpDwnLLowS2.Enabled = False
        Else
            cmbTRReferenciaS2.Enabled = True
            If cmbTRReferenciaS2.SelectedIndex = 1 Then
                nUpDwnLHighS2.Enabled = True
                nUpDwnLLowS2.Enabled = True
            Else
                nUpDwnLHighS2.Enabled = False
                nUpDwnLLowS2.Enabled = False
            End If

        End If

        ' The baseline is decoded from the output 2 nibble of the stored TR01 value as for output 1.
        If cmbTRFaixaS2.Focused Then
            ' Integer division moves the high nibble down: 33 \ 16 = 2, and 2 And &HF = 2, which
            ' gives range 1 and reference 0 as the baseline.
            intCtrlRetrans = (intCtrlRetrans \ 16) And &HF
            If intCtrlRetrans = 0 Then
                pintFaixa = 0
                pintReferencia = 0
            ElseIf intCtrlRetrans = 1 Then
                pintFaixa = 0
                pintReferencia = 1
            ElseIf intCtrlRetrans = 2 Then
                pintFaixa = 1
                pintReferencia = 0
            ElseIf intCtrlRetrans = 3 Then
                pintFaixa = 1
                pintReferencia = 1
            End If

            If cmbTRFaixaS2.SelectedIndex <> pintFaixa Or cmbTRReferenciaS2.SelectedIndex <> pintReferencia Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Output 2 counterpart of the output 1 reference handler, unlocking the limits only for
    ''' reference index 1.
    ''' </summary>
    Private Sub cmbTRReferenciaS2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTRReferenciaS2.SelectedIndexChanged
        If cmbTRReferenciaS2.SelectedIndex = 1 Then
            nUpDwnLHighS2.Enabled = True
            nUpDwnLLowS2.Enabled = True
        Else
            nUpDwnLHighS2.Enabled = False
            nUpDwnLLowS2.Enabled = False
        End If

        Dim pintFaixa As Integer = 0
        Dim pintReferencia As Integer = 0

        Dim intEqId As Integer = 0
        Dim strEqName As String = ""
        Call Sub_GetIDandNomeEqui(intEqId, strEqName)


        Dim strSQL As String
        strSQL = "SELECT * FROM [" & strEqName & "_Config] WHERE Mnemonico = 'TR01' ;"
        Dim intCtrlRetrans As Integer
        intCtrlRetrans = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If cmbTRReferenciaS2.Focused Then
            ' Same high-nibble decoding as in the output 2 range handler.
            intCtrlRetrans = (intCtrlRetrans \ 16) And &HF
            If intCtrlRetrans = 0 Then
                pintFaixa = 0
                pintReferencia = 0
            ElseIf intCtrlRetrans = 1 Then
                pintFaixa = 0
                pintReferencia = 1
            ElseIf intCtrlRetrans = 2 Then
                pintFaixa = 1
                pintReferencia = 0
            ElseIf intCtrlRetrans = 3 Then
                pintFaixa = 1
                pintReferencia = 1
            End If

            If cmbTRFaixaS2.SelectedIndex <> pintFaixa Or cmbTRReferenciaS2.SelectedIndex <> pintReferencia Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub nUpDwnLHighS1_ValueChanged(sender As Object, e As EventArgs) Handles nUpDwnLHighS1.ValueChanged
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the grid from showing its default error
    ''' dialog when a cell value fails to format or parse.
    ''' </summary>
    Private Sub dgViewSaida_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgViewSaida.DataError
    End Sub

    Sub dgViewSaida_Validated(sender As Object, e As EventArgs) Handles dgViewSaida.Validated
    End Sub
End Class
