' Saves, restores and sets up the WBT-306 retransmission and alarm settings shown on this form.
' FunblnSaveDBCtrlRetrans packs the range, reference and variable selections of the two
' retransmission channels into one value per mnemonic, with channel 1 in the low nibble and
' channel 2 in the next. It stores those values, along with the four signed limits encoded as
' 16-bit words, through MDBFunInt_UpdateConfigWBT306. SubUpdateCtrlRetrans reads the same
' mnemonics back from the equipment's _Config table in Trab.mdb and reverses both encodings onto
' the controls. Sub_InicializaWBT306 fills the combo lists and may remove the Sensores entry, so
' it must run before SubUpdateCtrlRetrans selects indexes in those lists.
Imports System
Imports System.Data
Imports System.Data.OleDb


Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when each of the six updates reports a result above zero and no exception
    ''' occurs. A failed update does not stop the later ones, so a False result can leave some
    ''' mnemonics written and others not.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        Dim blnRet01 As Boolean
        Dim intTR1 As Integer
        Dim intTR2 As Integer
        Dim sngConfig As Single
        Dim blnErro As Boolean
        blnRet01 = True
        sngConfig = 0.0
        blnErro = False
        Try
            'Configuração dos Controle de Retransmissão

            intTR1 = 0
            ' The range index and the reference index form a 2-bit code, with the range in the
            ' high bit: range 1 with reference 0 gives 2. If either combo has no selection (index
            ' -1), no branch matches and the code stays 0.
            If cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 0 Then
                intTR1 = 0
            ElseIf cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 1 Then
                intTR1 = 1
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 0 Then
                intTR1 = 2
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 1 Then
                intTR1 = 3
            End If

            intTR2 = 0
            If cmbTRFaixa2.SelectedIndex = 0 And cmbTRReferencia2.SelectedIndex = 0 Then
                intTR2 = 0
            ElseIf cmbTRFaixa2.SelectedIndex = 0 And cmbTRReferencia2.SelectedIndex = 1 Then
                intTR2 = 1
            ElseIf cmbTRFaixa2.SelectedIndex = 1 And cmbTRReferencia2.SelectedIndex = 0 Then
                intTR2 = 2
            ElseIf cmbTRFaixa2.SelectedIndex = 1 And cmbTRReferencia2.SelectedIndex = 1 Then
                intTR2 = 3
            End If
            ' Multiplying by 16 moves channel 2's code into bits 4-7, so the Or below cannot
            ' collide with channel 1's bits 0-3. For example, channel 1 code 2 and channel 2 code
            ' 1 give 2 Or 16 = 18, which is stored under TRET.
            intTR2 = intTR2 * 16

            sngConfig = intTR1 Or intTR2

            ' The empty Then branch is the success path. Only a result of zero or less marks the
            ' error, and the method carries on with the next key.
            If MDBFunInt_UpdateConfigWBT306("TRET", sngConfig) > 0 Then
            Else
                blnErro = True
            End If

            intTR1 = 0
            intTR2 = 0
            ' The variable selections are stored as raw list indexes, with channel 2 again shifted
            ' by 16. The two lists order their entries differently (channel 1 starts with TC,
            ' channel 2 with SVF), so the same index names different variables on each channel.
            intTR1 = cmbVarRetr1.SelectedIndex
            intTR2 = cmbVarRetr2.SelectedIndex
            intTR2 = intTR2 * 16

            sngConfig = intTR1 Or intTR2
            If MDBFunInt_UpdateConfigWBT306("CRET", sngConfig) > 0 Then
            Else
                blnErro = True
            End If

            ' Limits are stored as unsigned 16-bit two's-complement words: -5 becomes 65536 - 5 =
            ' 65531, while 0 and positive values pass unchanged. SubUpdateCtrlRetrans treats bit
            ' 15 as the sign when decoding, so a stored value above 32767 reads back as negative.
            sngConfig = nUDLowR1.Value

            If sngConfig < 0 Then
                sngConfig = &H10000 - sngConfig * -1
            End If

            If MDBFunInt_UpdateConfigWBT306("LLR1", sngConfig) > 0 Then
            Else
                blnErro = True
            End If

            sngConfig = nUDHighR1.Value

            If sngConfig < 0 Then
                sngConfig = &H10000 - sngConfig * -1
            End If

            If MDBFunInt_UpdateConfigWBT306("LHR1", sngConfig) > 0 Then
            Else
                blnErro = True
            End If

            ' Channel 2 writes its high limit before its low one, the reverse of channel 1. Each
            ' key is written independently, so the order only decides which keys are already
            ' stored if a later update throws.
            sngConfig = nUDHighR2.Value

            If sngConfig < 0 Then
                sngConfig = &H10000 - sngConfig * -1
            End If

            If MDBFunInt_UpdateConfigWBT306("LHR2", sngConfig) > 0 Then
            Else
                blnErro = True
            End If

            sngConfig = nUDLowR2.Value

            If sngConfig < 0 Then
                sngConfig = &H10000 - sngConfig * -1
            End If

            If MDBFunInt_UpdateConfigWBT306("LLR2", sngConfig) > 0 Then
            Else
                blnErro = True
            End If

            If blnErro Then
                blnRet01 = False
                Return blnRet01
            End If

        Catch exc As Exception
            ' An exception abandons the remaining updates, and keys written before it stay in the
            ' table.
            blnRet01 = False
        End Try
        Return blnRet01
    End Function

    ''' <summary>
    ''' Reloads the retransmission controls from the TRET, CRET and four limit rows of the current
    ''' equipment's _Config table in Trab.mdb. A lookup result of -1 is treated as no stored value
    ''' and leaves that group of controls unchanged. Setting a limit outside a NumericUpDown's
    ''' Minimum..Maximum raises ArgumentOutOfRangeException, which this sub does not catch.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim sngProgramado As Single
        Dim strConsulta As String
        Dim intIdEqui As Integer
        Dim strNomeEqui As String

        intIdEqui = 0
        strNomeEqui = ""

        ' Only the equipment name is used here; it prefixes the table name in every query below.
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

        strConsulta = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TRET' ;"
        sngProgramado = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strConsulta, "Mnemonico")

        Dim intTR1 As Integer
        Dim intTR2 As Integer
        intTR1 = 0
        intTR2 = 0
        ' The low nibble holds channel 1's code and is decoded with the inverse of the save
        ' mapping: 2 selects range 1 and reference 0. Codes 4-15 match no branch and leave both
        ' combos unchanged.
        intTR1 = sngProgramado And &HF

        If sngProgramado <> -1 Then
            If intTR1 = 0 Then
                cmbTRFaixa1.SelectedIndex = 0
                cmbTRReferencia1.SelectedIndex = 0
            ElseIf intTR1 = 1 Then
                cmbTRFaixa1.SelectedIndex = 0
                cmbTRReferencia1.SelectedIndex = 1
            ElseIf intTR1 = 2 Then
                cmbTRFaixa1.SelectedIndex = 1
                cmbTRReferencia1.SelectedIndex = 0
            ElseIf intTR1 = 3 Then
                cmbTRFaixa1.SelectedIndex = 1
                cmbTRReferencia1.SelectedIndex = 1
            End If

            ' Dividing by 16 leaves a Single with a fraction, and the And below converts it to an
            ' integer by rounding: 18 / 16 = 1.125 becomes 1. Saved low nibbles are at most 3 here
            ' (6 for CRET), so the fraction stays below 0.5 and rounding yields the upper nibble.
            sngProgramado = sngProgramado / 16

            intTR2 = sngProgramado And &HF

            If intTR2 = 0 Then
                cmbTRFaixa2.SelectedIndex = 0
                cmbTRReferencia2.SelectedIndex = 0
            ElseIf intTR2 = 1 Then
                cmbTRFaixa2.SelectedIndex = 0
                cmbTRReferencia2.SelectedIndex = 1
            ElseIf intTR2 = 2 Then
                cmbTRFaixa2.SelectedIndex = 1
                cmbTRReferencia2.SelectedIndex = 0
            ElseIf intTR2 = 3 Then
                cmbTRFaixa2.SelectedIndex = 1
                cmbTRReferencia2.SelectedIndex = 1
            End If
        End If


        strConsulta = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CRET' ;"
        sngProgramado = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strConsulta, "Mnemonico")

        intTR1 = 0
        intTR2 = 0

        If sngProgramado <> -1 Then
            intTR1 = sngProgramado And &HF
            ' An index past the item count (6 once Sub_InicializaWBT306 has removed Sensores) falls
            ' back to 0, as Sub_InicializaWBT306 moves a Sensores selection.
            If intTR1 < cmbVarRetr1.Items.Count Then
                cmbVarRetr1.SelectedIndex = intTR1
            Else
                cmbVarRetr1.SelectedIndex = 0
            End If

            ' This is the same divide-and-round step as for TRET: a stored 4 Or 32 = 36 gives 36
            ' And 15 = 4 for channel 1, then 2.25 rounds to index 2 for channel 2.
            sngProgramado = sngProgramado / 16

            intTR2 = sngProgramado And &HF
            If intTR2 < cmbVarRetr2.Items.Count Then
                cmbVarRetr2.SelectedIndex = intTR2
            Else
                cmbVarRetr2.SelectedIndex = 0
            End If
        End If


        ' lngLHR and lngLLR are reassigned before use in every block below, so channel 1's values
        ' never carry into channel 2's sign tests.
        Dim lngLHR As Integer
        Dim lngLLR As Integer

        lngLHR = 0
        lngLLR = 0

        strConsulta = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'LHR1' ;"
        sngProgramado = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strConsulta, "Mnemonico")

        If sngProgramado <> -1 Then
            ' The clamp only feeds the sign test; the displayed value is computed from the
            ' unclamped sngProgramado. With bit 15 set, the word is read as negative: 65531 gives
            ' -(65536 - 65531) = -5, while 100 is shown as 100.
            If sngProgramado > &HFFFF Then
                lngLHR = &HFFFF
            Else
                lngLHR = sngProgramado
            End If
            If (lngLHR And &H8000) = &H8000 Then
                nUDHighR1.Value = -1 * (&H10000 - sngProgramado)
            Else
                nUDHighR1.Value = sngProgramado
            End If
        End If

        strConsulta = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'LLR1' ;"
        sngProgramado = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strConsulta, "Mnemonico")

        If sngProgramado <> -1 Then
            If sngProgramado > &HFFFF Then
                lngLLR = &HFFFF
            Else
                lngLLR = sngProgramado
            End If
            If (lngLLR And &H8000) = &H8000 Then
                nUDLowR1.Value = -1 * (&H10000 - sngProgramado)
            Else
                nUDLowR1.Value = sngProgramado
            End If
        End If


        ' Channel 2's limits repeat the channel 1 decoding, each guarded by its own -1 check.
        strConsulta = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'LHR2' ;"
        sngProgramado = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strConsulta, "Mnemonico")

        If sngProgramado <> -1 Then
            If sngProgramado > &HFFFF Then
                lngLHR = &HFFFF
            Else
                lngLHR = sngProgramado
            End If
            If (lngLHR And &H8000) = &H8000 Then
                nUDHighR2.Value = -1 * (&H10000 - sngProgramado)
            Else
                nUDHighR2.Value = sngProgramado
            End If
        End If

        strConsulta = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'LLR2' ;"
        sngProgramado = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strConsulta, "Mnemonico")

        If sngProgramado <> -1 Then
            If sngProgramado > &HFFFF Then
                lngLLR = &HFFFF
            Else
                lngLLR = sngProgramado
            End If
            If (lngLLR And &H8000) = &H8000 Then
                nUDLowR2.Value = -1 * (&H10000 - sngProgramado)
            Else
                nUDLowR2.Value = sngProgramado
            End If
        End If

    End Sub

    ''' <summary>
    ''' Identifies the equipment from Trab.mdb and fills the decimal-point and alarm-condition lists
    ''' from Constante.mdb. It then loads the fixed alarm, relay and retransmission lists and the
    ''' captions in the current language, and sets group visibility for equipment types 34 and 19.
    ''' Errors inside the Try are printed and swallowed.
    ''' </summary>
    Public Sub Sub_InicializaWBT306()
        Dim dbTrab As System.Data.OleDb.OleDbConnection = Nothing
        Dim reader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            Dim strComando As String
            Dim strTabela As String
            Dim strTabelaConst As String
            Dim cmdTrab As System.Data.OleDb.OleDbCommand

            Dim state As ConnectionState
            Dim intTipoEqui As Integer
            Dim strNomeEqui As String

            ' Every GetStrings index below is a base number plus gintLanguage. This one returns
            ' the suffix appended to the CondAlarme column name, which picks the current
            ' language's column.
            Dim strLingua As String = GetStrings(392 + gintLanguage)

            Dim strSQLite As String
            Dim strUnidade As String
            Dim intMod0 As Integer
            Dim intMod1 As Integer
            Dim intMod2 As Integer
            strTabela = Nothing
            Dim readerPD As System.Data.OleDb.OleDbDataReader

            Dim readerCAlarme As System.Data.OleDb.OleDbDataReader

            dbTrab = New System.Data.OleDb.OleDbConnection()
            cmdTrab = New System.Data.OleDb.OleDbCommand

            dbTrab.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            state = dbTrab.State
            If dbTrab.State = ConnectionState.Closed Then
                dbTrab.Open()
            End If
            cmdTrab.Connection = dbTrab

            intTipoEqui = 0
            strNomeEqui = ""

            ' The type filled in here is overwritten by EqId from the Equipamento table below, so
            ' only that row decides the layout.
            Call Sub_GetIDandNomeEqui(intTipoEqui, strNomeEqui)

            strTabela = "SELECT * FROM Equipamento ; "
            cmdTrab.CommandText = strTabela

            reader = cmdTrab.ExecuteReader()

            ' Only the first Equipamento row is read. Its Nome becomes the prefix of the Modbus
            ' table name, and gstrEquip receives Nome, "/V" and Versao converted with CInt.
            reader.Read()
            intTipoEqui = reader.Item("EqId")
            strUnidade = reader.Item("Nome")
            gstrEquip = reader.Item("Nome") & "/V" & CInt(reader.Item("Versao"))

            reader.Close()

            ' The same connection object is closed and reopened on Constante.mdb, so the lists
            ' below come from that file, not from Trab.mdb.
            dbTrab.Close()


            dbTrab.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            state = dbTrab.State
            If dbTrab.State = ConnectionState.Closed Then
                dbTrab.Open()
            End If
            cmdTrab.Connection = dbTrab

            strTabelaConst = ""
            strTabelaConst = strUnidade & "_Modbus"

            ' The equipment's _Modbus table is copied into Trab.mdb only while the monitoring
            ' toolbar button is unchecked and gintOnLineStatus is 0.
            If (Not frmMain._tbToolBar_Monitoracao.Checked) And gintOnLineStatus = 0 Then
                Call ModSub_CopiaTabela(strTabelaConst, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaConst)
            End If

            strSQLite = ""

            'Carga dos Pontos Decimais
            cmbPontoDecimal.Items.Clear()
            strTabela = "SELECT * FROM Ponto_Decimal ; "
            cmdTrab.CommandText = strTabela

            readerPD = cmdTrab.ExecuteReader
            While readerPD.Read
                ' Rows whose Formato is null are skipped, so the list indexes follow the non-null
                ' rows in the order the reader returns them.
                If IsDBNull(readerPD.Item("Formato")) = False Then
                    cmbPontoDecimal.Items.Add(readerPD.Item("Formato"))
                End If
            End While
            readerPD.Close()
            'Fim

            'Carga da Condicao de Alarmes WBT-306
            strTabela = "SELECT * FROM WBT306_CAlarme ; "
            cmdTrab.CommandText = strTabela

            ' Both alarm-condition combos receive identical lists, one entry per row that has a
            ' non-null value in the current language's column.
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            readerCAlarme = cmdTrab.ExecuteReader

            While readerCAlarme.Read
                If IsDBNull(readerCAlarme.Item("CondAlarme" & strLingua)) = False Then
                    fcmbCondAlarme(1).Items.Add(readerCAlarme.Item("CondAlarme" & strLingua))
                    fcmbCondAlarme(2).Items.Add(readerCAlarme.Item("CondAlarme" & strLingua))
                End If
            End While

            readerCAlarme.Close()

            'Carga dos dados padrões
            cmbVarAlarm1.Items.Add(GetStrings(487 + gintLanguage))  'TC 
            cmbVarAlarm1.Items.Add(GetStrings(488 + gintLanguage))  'SVF
            cmbVarAlarm1.Items.Add(GetStrings(489 + gintLanguage))  'SVP
            cmbVarAlarm1.Items.Add(GetStrings(490 + gintLanguage))  'US 
            cmbVarAlarm1.Items.Add(GetStrings(491 + gintLanguage))  'UI 
            cmbVarAlarm1.Items.Add(GetStrings(492 + gintLanguage))  'Expansão


            cmbVarAlarm2.Items.Add(GetStrings(494 + gintLanguage))  'SVF
            cmbVarAlarm2.Items.Add(GetStrings(495 + gintLanguage))  'SVP
            cmbVarAlarm2.Items.Add(GetStrings(496 + gintLanguage))  'US 
            cmbVarAlarm2.Items.Add(GetStrings(497 + gintLanguage))  'UI 
            cmbVarAlarm2.Items.Add(GetStrings(498 + gintLanguage))  'TC  
            cmbVarAlarm2.Items.Add(GetStrings(499 + gintLanguage))  'Expansão 

            cmbAl1Rele.Items.Add(GetStrings(501 + gintLanguage))
            cmbAl1Rele.Items.Add(GetStrings(502 + gintLanguage))
            cmbAl1Rele.Items.Add(GetStrings(503 + gintLanguage))

            cmbAl2Rele.Items.Add(GetStrings(504 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(505 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(506 + gintLanguage))


            'Inicial Constroles de Retransmisão
            cmbTRFaixa1.Items.Clear()
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")

            cmbTRReferencia1.Items.Clear()
            cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))

            nUDLowR1.Enabled = False
            nUDHighR1.Enabled = False

            ' Both retransmission lists end with Sensores at index 6, which the firmware checks
            ' below may remove. Channel 2 puts TC at index 4 instead of 0.
            cmbVarRetr1.Items.Add(GetStrings(507 + gintLanguage)) 'TC 
            cmbVarRetr1.Items.Add(GetStrings(508 + gintLanguage)) 'SVF
            cmbVarRetr1.Items.Add(GetStrings(509 + gintLanguage)) 'SVP
            cmbVarRetr1.Items.Add(GetStrings(510 + gintLanguage)) 'US 
            cmbVarRetr1.Items.Add(GetStrings(511 + gintLanguage)) 'UI 
            cmbVarRetr1.Items.Add(GetStrings(512 + gintLanguage)) 'Expansão
            cmbVarRetr1.Items.Add(GetStrings(648 + gintLanguage)) 'Sensores

            cmbTRFaixa2.Items.Clear()
            cmbTRFaixa2.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa2.Items.Add("4-20 mA/2-10 V")

            cmbTRReferencia2.Items.Clear()
            cmbTRReferencia2.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia2.Items.Add(GetStrings(19 + gintLanguage))

            cmbVarRetr2.Items.Add(GetStrings(514 + gintLanguage)) 'SVF
            cmbVarRetr2.Items.Add(GetStrings(515 + gintLanguage)) 'SVP
            cmbVarRetr2.Items.Add(GetStrings(516 + gintLanguage)) 'US 
            cmbVarRetr2.Items.Add(GetStrings(517 + gintLanguage)) 'UI 
            cmbVarRetr2.Items.Add(GetStrings(518 + gintLanguage)) 'TC
            cmbVarRetr2.Items.Add(GetStrings(519 + gintLanguage)) 'Expansão
            cmbVarRetr2.Items.Add(GetStrings(648 + gintLanguage)) 'Sensores

            gbRetVal.Visible = True

            gbRetVal.Text = GetStrings(649 + gintLanguage) 'Controle de Retransmissão

            gbLimp.Text = GetStrings(634 + gintLanguage)
            lbIntervalo.Text = GetStrings(635 + gintLanguage)
            lbInje.Text = GetStrings(636 + gintLanguage)

            cmbAutoManual.Items.Clear()
            cmbAutoManual.Items.Add("OFF")
            cmbAutoManual.Items.Add("Auto")
            cmbAutoManual.Items.Add("Manual")

            btnLiga.Text = GetStrings(637 + gintLanguage)
            btnDesliga.Text = GetStrings(638 + gintLanguage)

            gbBrixLimp.Text = GetStrings(641 + gintLanguage)
            lbTempDescongelar.Text = GetStrings(642 + gintLanguage)
            lbRele1.Text = GetStrings(643 + gintLanguage)
            lbRele2.Text = GetStrings(644 + gintLanguage)
            lbTempIntervalo.Text = GetStrings(635 + gintLanguage)
            lbTempInj.Text = GetStrings(636 + gintLanguage)
            lbTempDesc.Text = GetStrings(646 + gintLanguage)
            gbTempLimpeza.Text = GetStrings(645 + gintLanguage)

            ' Type 34 hides the second alarm group and the first relay selector and shows the
            ' cleaning groups; type 19 does the reverse. Any other type leaves these controls as
            ' they already are.
            If intTipoEqui = 34 Then
                gbAlarme2.Visible = False
                gbLimp.Visible = True
                gbBrixLimp.Visible = True
                gbTempLimpeza.Visible = True
                cmbAl1Rele.Visible = False
                lblAl1Rele.Visible = False
                lbRele1.Visible = True
                lbRele2.Visible = True

                ' The firmware gate runs only when bit 0 of gintOnLineStatus is set; otherwise
                ' Sensores stays in both lists.
                If (gintOnLineStatus And 1) Then
                    intMod0 = 0
                    intMod1 = 0
                    intMod2 = 0
                    FunGetFirmwareVersion(intMod0, intMod1, intMod2)

                    ' Type 34 keeps Sensores from firmware 1.1 onward: 1.0.x fails, while 1.1.0 or
                    ' 2.0.0 pass. On failure, a Sensores selection is first moved to index 0 so
                    ' the combo still holds a valid entry, then index 6 is removed from both lists
                    ' and the retransmission group is hidden.
                    If ((intMod0 > 1) Or ((intMod0 = 1) And (intMod1 >= 1))) Then
                    Else
                        If cmbVarRetr1.SelectedIndex = 6 Then
                            cmbVarRetr1.SelectedIndex = 0
                        End If
                        If cmbVarRetr2.SelectedIndex = 6 Then
                            cmbVarRetr2.SelectedIndex = 0
                        End If
                        cmbVarRetr1.Items.RemoveAt(6)
                        cmbVarRetr2.Items.RemoveAt(6)
                        gbRetVal.Visible = False
                    End If
                End If
            ElseIf intTipoEqui = 19 Then
                gbAlarme2.Visible = True
                gbLimp.Visible = False
                gbBrixLimp.Visible = False
                gbTempLimpeza.Visible = False
                cmbAl1Rele.Visible = True
                lblAl1Rele.Visible = True
                lbRele1.Visible = False
                lbRele2.Visible = False

                If (gintOnLineStatus And 1) Then
                    intMod0 = 0
                    intMod1 = 0
                    intMod2 = 0
                    FunGetFirmwareVersion(intMod0, intMod1, intMod2)

                    ' Type 19 needs firmware 1.0.24 or later: 1.0.23 loses Sensores, while 1.0.24
                    ' and 1.1.0 keep it.
                    If ((intMod0 > 1) Or ((intMod0 = 1) And (intMod1 > 0)) Or ((intMod0 = 1) And (intMod1 = 0) And (intMod2 >= 24))) Then
                    Else
                        If cmbVarRetr1.SelectedIndex = 6 Then
                            cmbVarRetr1.SelectedIndex = 0
                        End If
                        If cmbVarRetr2.SelectedIndex = 6 Then
                            cmbVarRetr2.SelectedIndex = 0
                        End If
                        cmbVarRetr1.Items.RemoveAt(6)
                        cmbVarRetr2.Items.RemoveAt(6)
                        gbRetVal.Visible = False
                    End If
                End If
            End If

            dbTrab.Close()
            dbTrab.Dispose()
            cmdTrab.Dispose()
        Catch exc As Exception
            Debug.Print("Erro: " & exc.Message)
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If dbTrab IsNot Nothing Then
                dbTrab.Dispose()
            End If
        End Try

        ' This call sits outside the Try, so it runs even when loading stopped on an exception,
        ' working with whatever lists were filled by then.
        Sub_AtualizaGridAlarmeWBT306()

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

End Class
