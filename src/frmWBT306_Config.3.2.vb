' Edits the retransmission and other settings of a configurable instrument, held as numeric values
' keyed by mnemonic in a "<equipment name>_Config" table of Trab.mdb. Sub_InicializaWBT306 fills
' the combo lists from Constante.mdb and the string table, and shows or hides groups by equipment
' ID, online status and firmware version. SubUpdateCtrlRetrans then loads the stored TRET, CRET
' and limit values into those controls, and FunblnSaveDBCtrlRetrans encodes the controls back into
' the same values. Loading must follow initialisation, because setting SelectedIndex past the end
' of an unfilled list throws. sub_UpdateLanguage_frmWBT306_Config relabels the form from the
' string table at the current language offset.
Option Strict Off
Option Explicit On

Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relabels each control by adding gintLanguage to a fixed base index for GetStrings. Any
    ''' exception is swallowed, so a failure part way leaves the remaining controls with their
    ''' previous text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_Config()

        Try

            Dim lintIDEqui As Integer = 0
            Dim lstrNomeEqui As String = ""
            ' The ID decides the window title. Only IDs 19 and 34 set one; any other ID keeps the
            ' current title.
            Call Mod_Comm.Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            If lintIDEqui = 19 Then
                Me.Text = GetStrings(417 + gintLanguage)
            ElseIf lintIDEqui = 34 Then
                Me.Text = GetStrings(647 + gintLanguage)
            End If

            tabEntrada.Text = GetStrings(418 + gintLanguage)
            tabAlarmSaida.Text = GetStrings(419 + gintLanguage)
            tabRetrans.Text = GetStrings(420 + gintLanguage)
            tabLin.Text = GetStrings(421 + gintLanguage)
            tabControle.Text = GetStrings(422 + gintLanguage)
            fraInput.Text = GetStrings(424 + gintLanguage)
            lblOffset.Text = GetStrings(425 + gintLanguage)
            lblPontoDecimal.Text = GetStrings(426 + gintLanguage)
            lblIndicMax.Text = GetStrings(427 + gintLanguage)
            lblIndicacaoMin.Text = GetStrings(428 + gintLanguage)
            gbAlarme1.Text = GetStrings(429 + gintLanguage)
            gbAlarm1Var.Text = GetStrings(430 + gintLanguage)
            lblCondAlarme1.Text = GetStrings(431 + gintLanguage)
            lblHisterese1.Text = GetStrings(432 + gintLanguage)
            lblTempoEspera1.Text = GetStrings(433 + gintLanguage)
            lblSetPoint1.Text = GetStrings(434 + gintLanguage)
            lblAl1Rele.Text = GetStrings(435 + gintLanguage)
            gbAlarme2.Text = GetStrings(436 + gintLanguage)
            gbAlarm2Var.Text = GetStrings(437 + gintLanguage)
            lblCondAlarme2.Text = GetStrings(438 + gintLanguage)
            lblHisterese2.Text = GetStrings(439 + gintLanguage)
            lblTempoEspera2.Text = GetStrings(440 + gintLanguage)
            lblSetPoint2.Text = GetStrings(441 + gintLanguage)
            lblAl2Rele.Text = GetStrings(442 + gintLanguage)
            cmdfechar.Text = GetStrings(443 + gintLanguage)

            gbTipoRetransmissao1.Text = GetStrings(444 + gintLanguage)
            gbRetr1Var.Text = GetStrings(445 + gintLanguage)
            lblTRHighXS.Text = GetStrings(446 + gintLanguage)
            lblTRHigh.Text = GetStrings(447 + gintLanguage)
            gbTipoRetransmissao2.Text = GetStrings(448 + gintLanguage)
            gbRetr2Var.Text = GetStrings(449 + gintLanguage)
            lblHighRS.Text = GetStrings(450 + gintLanguage)
            lbllowRS.Text = GetStrings(451 + gintLanguage)
            ' Columns(0) throws if the grid has no columns yet. The exception is caught, and every
            ' label after this line keeps its old text.
            dgViewLinRS.Columns(0).HeaderText = GetStrings(452 + gintLanguage)
            dgViewLinXS.Columns(0).HeaderText = GetStrings(453 + gintLanguage)
            gbLinMonit.Text = GetStrings(454 + gintLanguage)
            lblLinCanalXS.Text = GetStrings(455 + gintLanguage)
            lblLinCanalRS.Text = GetStrings(456 + gintLanguage)
            gbCtrlLin.Text = GetStrings(457 + gintLanguage)
            optCtrlLinHabilita.Text = GetStrings(458 + gintLanguage)
            optCtrlLinDesabi.Text = GetStrings(459 + gintLanguage)
            gbFatorMulXS.Text = GetStrings(460 + gintLanguage)
            cmdFatorMulXS.Text = GetStrings(461 + gintLanguage)
            gbFatorMulRS.Text = GetStrings(462 + gintLanguage)
            cmdFatorMulRS.Text = GetStrings(463 + gintLanguage)
            gbLinAnaGrafico.Text = GetStrings(464 + gintLanguage)
            cmdLinAnaGrafico.Text = GetStrings(465 + gintLanguage)
            lblMetaXS.Text = GetStrings(466 + gintLanguage)
            lblFiltroDefasagem.Text = GetStrings(467 + gintLanguage)
            lblErroDefasagem.Text = GetStrings(468 + gintLanguage)

            ' Sub_InicializaWBT306 also sets these cleaning-group texts. Index 635 serves both the
            ' interval labels, and 636 both the injection labels.
            gbLimp.Text = GetStrings(634 + gintLanguage)
            lbIntervalo.Text = GetStrings(635 + gintLanguage)
            lbInje.Text = GetStrings(636 + gintLanguage)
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

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes six mnemonics (TRET, CRET, LLR1, LHR1, LHR2, LLR2) from the retransmission controls.
    ''' It returns True only if every update returned a positive value and no exception occurred.
    ''' Every write is still attempted after an earlier one fails. pintPDecimal is not read here.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(pintPDecimal As Integer) As Boolean

        ' Single holds every integer up to 65535 exactly, so the 16-bit values below pass through
        ' without loss.
        Dim llngMnemonico As Single = 0
        Dim blnRetorno As Boolean = True
        Dim blnSaveSuccess As Boolean = False
        Try

            Dim llngFaixa2 As Integer

            Dim llngFaixa1 As Integer

            ' Range and reference together give a 2-bit code, range index * 2 + reference index.
            ' For example, range 1 with reference 0 gives 2. If either combo has no selection, no
            ' branch matches and the code stays 0.
            If cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 0 Then
                llngFaixa1 = 0
            ElseIf cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 1 Then
                llngFaixa1 = 1
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 0 Then
                llngFaixa1 = 2
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 1 Then
                llngFaixa1 = 3
            End If

            If cmbTRFaixa2.SelectedIndex = 0 And cmbTRReferencia2.SelectedIndex = 0 Then
                llngFaixa2 = 0
            ElseIf cmbTRFaixa2.SelectedIndex = 0 And cmbTRReferencia2.SelectedIndex = 1 Then
                llngFaixa2 = 1
            ElseIf cmbTRFaixa2.SelectedIndex = 1 And cmbTRReferencia2.SelectedIndex = 0 Then
                llngFaixa2 = 2
            ElseIf cmbTRFaixa2.SelectedIndex = 1 And cmbTRReferencia2.SelectedIndex = 1 Then
                llngFaixa2 = 3
            End If

            ' Multiplying by 16 moves channel 2 into the upper nibble. For example, channel 1 code
            ' 2 with channel 2 code 1 gives 2 Or 16 = 18.
            llngFaixa2 = CInt(llngFaixa2 * (2 ^ 4))

            llngMnemonico = CSng(llngFaixa1 Or llngFaixa2)

            ' A result of zero or less sets blnSaveSuccess, and the function then returns False.
            ' The same test follows each write.
            If MDBFunInt_UpdateConfigWBT306("TRET", llngMnemonico) <= 0 Then
                blnSaveSuccess = True
            End If

            llngFaixa1 = 0
            llngFaixa2 = 0

            ' CRET packs the selected retransmission variable of each channel the same way:
            ' channel 1 in bits 0-3 and channel 2 in bits 4-7. For example, indices 3 and 6 give 3
            ' Or 96 = 99.
            llngFaixa1 = cmbVarRetr1.SelectedIndex
            llngFaixa2 = cmbVarRetr2.SelectedIndex

            llngFaixa2 = CInt(llngFaixa2 * (2 ^ 4))

            llngMnemonico = CSng(llngFaixa1 Or llngFaixa2)

            If MDBFunInt_UpdateConfigWBT306("CRET", llngMnemonico) <= 0 Then
                blnSaveSuccess = True
            End If

            ' The NumericUpDown Decimal converts implicitly under Option Strict Off.
            llngMnemonico = nUDLowR1.Value

            ' Negative limits are stored as 16-bit two's complement: -250 becomes 65536 - 250 =
            ' 65286. SubUpdateCtrlRetrans reverses this when bit 15 is set.
            If llngMnemonico < 0 Then
                llngMnemonico = 65536 - (llngMnemonico * -1)
            End If

            If MDBFunInt_UpdateConfigWBT306("LLR1", llngMnemonico) <= 0 Then
                blnSaveSuccess = True
            End If

            llngMnemonico = nUDHighR1.Value

            If llngMnemonico < 0 Then
                llngMnemonico = 65536 - (llngMnemonico * -1)
            End If

            If MDBFunInt_UpdateConfigWBT306("LHR1", llngMnemonico) <= 0 Then
                blnSaveSuccess = True
            End If

            llngMnemonico = nUDHighR2.Value

            If llngMnemonico < 0 Then
                llngMnemonico = 65536 - (llngMnemonico * -1)
            End If

            If MDBFunInt_UpdateConfigWBT306("LHR2", llngMnemonico) <= 0 Then
                blnSaveSuccess = True
            End If

            llngMnemonico = nUDLowR2.Value

            If llngMnemonico < 0 Then
                llngMnemonico = 65536 - (llngMnemonico * -1)
            End If

            If MDBFunInt_UpdateConfigWBT306("LLR2", llngMnemonico) <= 0 Then
                blnSaveSuccess = True
            End If

            ' Any failed write turns the result into False. A True result therefore means all six
            ' updates reported success.
            If blnSaveSuccess = True Then
                blnRetorno = False
            End If

        Catch ex As Exception
            blnRetorno = False
        End Try

        Return blnRetorno

    End Function

    ''' <summary>
    ''' Loads the six retransmission mnemonics into the controls. A value of -1 from
    ''' MDBFunSng_GetValueFromConfig is treated as "no value", and that control keeps its current
    ''' setting.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim lintIDEqui As Integer = 0
        Dim lstrNomeEqui As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        ' The equipment name becomes part of the bracketed table name, so the table
        ' "<name>_Config" must exist in Trab.mdb.
        Dim lstrSQL As String = "SELECT * FROM [" & lstrNomeEqui & "_Config]" & " WHERE Mnemonico = 'TRET' ;"

        Dim gsngData As Single
        gsngData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
        Dim llngFaixa1 As Integer = 0 'Retransmissao 1 - Faixa SP
        Dim llngFaixa2 As Integer = 0 'Retransmissao 2 - Faixa SP

        ' The low nibble holds channel 1's range/reference code. Codes other than 0 to 3 match no
        ' branch and leave both combos unchanged.
        llngFaixa1 = CLng(gsngData) And 15

        If gsngData <> -1 Then

            If llngFaixa1 = 0 Then
                cmbTRFaixa1.SelectedIndex = 0
                cmbTRReferencia1.SelectedIndex = 0
            ElseIf llngFaixa1 = 1 Then
                cmbTRFaixa1.SelectedIndex = 0
                cmbTRReferencia1.SelectedIndex = 1
            ElseIf llngFaixa1 = 2 Then
                cmbTRFaixa1.SelectedIndex = 1
                cmbTRReferencia1.SelectedIndex = 0
            ElseIf llngFaixa1 = 3 Then
                cmbTRFaixa1.SelectedIndex = 1
                cmbTRReferencia1.SelectedIndex = 1
            End If

            ' The upper nibble is extracted by dividing by 16 and then rounding with CLng, not
            ' truncating. This gives the right result only while the low nibble stays below 8. For
            ' example, 18 / 16 = 1.125 rounds to 1.
            gsngData /= (2 ^ 4)
            llngFaixa2 = CLng(gsngData) And 15

            If llngFaixa2 = 0 Then
                cmbTRFaixa2.SelectedIndex = 0
                cmbTRReferencia2.SelectedIndex = 0
            ElseIf llngFaixa2 = 1 Then
                cmbTRFaixa2.SelectedIndex = 0
                cmbTRReferencia2.SelectedIndex = 1
            ElseIf llngFaixa2 = 2 Then
                cmbTRFaixa2.SelectedIndex = 1
                cmbTRReferencia2.SelectedIndex = 0
            ElseIf llngFaixa2 = 3 Then
                cmbTRFaixa2.SelectedIndex = 1
                cmbTRReferencia2.SelectedIndex = 1
            End If

        End If

        lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config]" & " WHERE Mnemonico = 'CRET' ;"

        gsngData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
        llngFaixa1 = 0 'Retransmissao 1 - Faixa SP
        llngFaixa2 = 0 'Retransmissao 2 - Faixa SP

        ' For a stored 99, the low nibble gives index 3. Then 99 / 16 = 6.1875 rounds to 6, which
        ' selects index 6 on channel 2.
        If gsngData <> -1 Then
            llngFaixa1 = CLng(gsngData) And 15
            ' An index past the end of the list (6 once Sensores has been removed at start-up)
            ' falls back to 0, as the start-up moves a Sensores selection.
            If llngFaixa1 < cmbVarRetr1.Items.Count Then cmbVarRetr1.SelectedIndex = llngFaixa1 Else cmbVarRetr1.SelectedIndex = 0

            gsngData /= (2 ^ 4)
            llngFaixa2 = CLng(gsngData) And 15
            If llngFaixa2 < cmbVarRetr2.Items.Count Then cmbVarRetr2.SelectedIndex = llngFaixa2 Else cmbVarRetr2.SelectedIndex = 0

        End If


        Dim llngData As Integer = 0

        lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config]" & " WHERE Mnemonico = 'LHR1' ;"
        gsngData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

        If gsngData <> -1 Then
            ' Values above 65535 are clamped only for the sign test, so CInt stays in range. The
            ' control itself receives the unclamped value.
            If gsngData > 65535 Then
                llngData = 65535
            Else
                llngData = CInt(gsngData)
            End If

            ' Bit 15 marks a negative value stored as two's complement. For example, 65286 has it
            ' set and shows as -(65536 - 65286) = -250, while 1000 shows as 1000. The three limits
            ' below are decoded the same way.
            If (llngData And &H8000) = &H8000 Then
                nUDHighR1.Value = (-1 * (65536 - gsngData))
            Else
                nUDHighR1.Value = (gsngData)
            End If

        End If

        lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config]" & " WHERE Mnemonico = 'LLR1' ;"
        gsngData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

        If gsngData <> -1 Then
            If gsngData > 65535 Then
                llngData = 65535
            Else
                llngData = CInt(gsngData)
            End If

            If (llngData And &H8000) = &H8000 Then
                nUDLowR1.Value = (-1 * (65536 - gsngData))
            Else
                nUDLowR1.Value = (gsngData)
            End If

        End If

        lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config]" & " WHERE Mnemonico = 'LHR2' ;"
        gsngData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

        If gsngData <> -1 Then
            If gsngData > 65535 Then
                llngData = 65535
            Else
                llngData = CInt(gsngData)
            End If

            If (llngData And &H8000) = &H8000 Then
                nUDHighR2.Value = (-1 * (65536 - gsngData))
            Else
                nUDHighR2.Value = (gsngData)
            End If

        End If

        lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config]" & " WHERE Mnemonico = 'LLR2' ;"
        gsngData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

        If gsngData <> -1 Then
            If gsngData > 65535 Then
                llngData = 65535
            Else
                llngData = CInt(gsngData)
            End If

            If (llngData And &H8000) = &H8000 Then
                nUDLowR2.Value = (-1 * (65536 - gsngData))
            Else
                nUDLowR2.Value = (gsngData)
            End If

        End If
    End Sub

#Region "Draw Source - Português"
    '''''''''''<summary>
    '''''''''''  Realiza inicialização do Equipamento WBT306
    '''''''''''</summary>
#End Region

    ''' <summary>
    ''' Prepares the form once per instance. It reads the equipment row, optionally copies the
    ''' Modbus table, and fills the lists from Constante.mdb and the string table. It then adapts
    ''' the visible groups to the equipment ID and firmware. After the Try block it refreshes the
    ''' alarm grid and adjusts the main menu, and this happens even if an exception was swallowed.
    ''' </summary>
    Public Sub Sub_InicializaWBT306()
        'DAO Connection
        Dim objDAOConnection As New OleDb.OleDbConnection

        'DAO Command
        Dim objDAOCommand As New OleDb.OleDbCommand

        Try

            Dim StrNumber As String
            ' The string at this index selects which language column of WBT306_CAlarme is read, as
            ' the suffix of "CondAlarme".
            StrNumber = GetStrings(392 + gintLanguage)

            Dim lstrSqlCmdString As String = Nothing 'Sql command to carryout sql string

            'DAO DataReader
            Dim objDAODataReader As OleDb.OleDbDataReader
            '===============================================================================


            'monta string e abre conexao com arquivo de banco de dados
            '===============================================================================
            'DAO Connection
            objDAOConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            If objDAOConnection.State = ConnectionState.Closed Then
                objDAOConnection.Open()
            End If

            'DAO Command
            objDAOCommand.Connection = objDAOConnection

            Dim lintIDEqui As Integer = 0
            Dim lstrNomeEqui As String = ""
            Call Mod_Comm.Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            lstrSqlCmdString = "SELECT * FROM Equipamento ; "
            objDAOCommand.CommandText = lstrSqlCmdString ' set sql command under DAO command

            'DAO DataReader
            objDAODataReader = objDAOCommand.ExecuteReader

            objDAODataReader.Read()

            ' Only the first row of Equipamento is read. Its EqId replaces the ID from
            ' Sub_GetIDandNomeEqui, and that ID drives the visibility branches below.
            lintIDEqui = objDAODataReader("EqId")
            Dim lstrNomeEquiGeral As String = objDAODataReader("Nome")

            ' The global equipment label has the form "<Nome>/V<Versao>", with the version
            ' converted to an integer.
            gstrEquip = objDAODataReader("Nome") & "/V" & CInt(objDAODataReader("Versao"))
            objDAODataReader.Close()
            objDAOConnection.Close()

            ' The connection is reused against Constante.mdb. Every later query reads the constant
            ' tables.
            objDAOConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            If objDAOConnection.State = ConnectionState.Closed Then
                objDAOConnection.Open()
            End If
            'DAO Command
            objDAOCommand.Connection = objDAOConnection


            Dim lstrTabelaConst As String = ""
            lstrTabelaConst = lstrNomeEquiGeral & "_Modbus"


            'Monta tabelass a ser utilizada em tempo de projeto
            '===============================================================================
            'suporte ao portatil
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
                ' Only when monitoring is unchecked and the status is 0 is the "<Nome>_Modbus"
                ' table copied from the constant database into Trab.mdb under the same name.
                Call ModSub_CopiaTabela(lstrTabelaConst, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", lstrTabelaConst)
            End If

            Dim objDAODataReader1 As OleDb.OleDbDataReader
            Dim objDAODataReader2 As OleDb.OleDbDataReader

            'Pontos decimais
            '===============================================================================
            cmbPontoDecimal.Items.Clear()
            lstrSqlCmdString = "SELECT * FROM Ponto_Decimal ; "
            objDAOCommand.CommandText = lstrSqlCmdString ' set sql command under DAO command
            objDAODataReader1 = objDAOCommand.ExecuteReader
            Do While objDAODataReader1.Read
                ' Null Formato entries are skipped, so list positions follow only the non-null
                ' rows.
                If Not IsDBNull(objDAODataReader1("Formato")) Then
                    cmbPontoDecimal.Items.Add(objDAODataReader1("Formato"))
                End If
            Loop
            objDAODataReader1.Close()
            '===============================================================================

            lstrSqlCmdString = "SELECT * FROM WBT306_CAlarme ; "
            objDAOCommand.CommandText = lstrSqlCmdString ' set sql command under DAO command
            ' Both alarm condition lists get identical items in table order, so an index means the
            ' same condition on either alarm.
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            objDAODataReader2 = objDAOCommand.ExecuteReader
            Do While objDAODataReader2.Read
                If Not IsDBNull(objDAODataReader2("CondAlarme" & StrNumber)) Then
                    fcmbCondAlarme(1).Items.Add(objDAODataReader2("CondAlarme" & StrNumber))
                    fcmbCondAlarme(2).Items.Add(objDAODataReader2("CondAlarme" & StrNumber))
                End If
            Loop
            objDAODataReader2.Close()

            ' These lists are appended without being cleared first, so each extra call adds
            ' another copy of every entry.
            cmbVarAlarm1.Items.Add(GetStrings(487 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(488 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(489 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(490 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(491 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(492 + gintLanguage))

            cmbVarAlarm2.Items.Add(GetStrings(494 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(495 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(496 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(497 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(498 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(499 + gintLanguage))

            cmbAl1Rele.Items.Add(GetStrings(501 + gintLanguage))
            cmbAl1Rele.Items.Add(GetStrings(502 + gintLanguage))
            cmbAl1Rele.Items.Add(GetStrings(503 + gintLanguage))

            cmbAl2Rele.Items.Add(GetStrings(504 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(505 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(506 + gintLanguage))

            cmbTRFaixa1.Items.Clear()
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")

            cmbTRReferencia1.Items.Clear()
            cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))

            ' Only the channel 1 limit spinners are disabled here. The channel 2 spinners keep
            ' their designer state.
            nUDLowR1.Enabled = False
            nUDHighR1.Enabled = False

            ' Both variable lists get seven entries. Entry 6 (string 648) is removed below for
            ' older firmware, and SubUpdateCtrlRetrans then maps a stored index 6 to 0.
            cmbVarRetr1.Items.Add(GetStrings(507 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(508 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(509 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(510 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(511 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(512 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(648 + gintLanguage))

            cmbTRFaixa2.Items.Clear()
            cmbTRFaixa2.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa2.Items.Add("4-20 mA/2-10 V")

            cmbTRReferencia2.Items.Clear()
            cmbTRReferencia2.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia2.Items.Add(GetStrings(19 + gintLanguage))

            cmbVarRetr2.Items.Add(GetStrings(514 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(515 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(516 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(517 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(518 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(519 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(648 + gintLanguage))

            gbRetVal.Visible = True
            gbRetVal.Text = GetStrings(649 + gintLanguage)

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

            ' ID 34 hides alarm 2 and the alarm-1 relay selector, and shows the cleaning groups
            ' and relay labels. ID 19 does the reverse. Any other ID changes none of these.
            If lintIDEqui = 34 Then

                gbAlarme2.Visible = False

                gbLimp.Visible = True
                gbBrixLimp.Visible = True
                gbTempLimpeza.Visible = True

                cmbAl1Rele.Visible = False
                lblAl1Rele.Visible = False

                lbRele1.Visible = True
                lbRele2.Visible = True

                'Bit 0: On-line / Off-line 
                If (gintOnLineStatus And 1) Then
                    Dim intFWVersion As Integer = 0
                    Dim intFWSubversion As Integer = 0
                    Dim intFWRevision As Integer = 0
                    Call Mod_Comm.FunGetFirmwareVersion(intFWVersion, intFWSubversion, intFWRevision)
                    ' For ID 34 the extra variable is kept from firmware 1.1 on. For example,
                    ' 1.0.x removes it, while 1.1.0 and 2.0.0 keep it. Offline, the list always
                    ' keeps all seven entries.
                    If Not (((intFWVersion > 1) Or ((intFWVersion = 1) And (intFWSubversion >= 1)))) Then
                        ' Selection is moved to 0 before the item is removed, so no combo is left
                        ' pointing at a deleted entry.
                        If cmbVarRetr1.SelectedIndex = 6 Then cmbVarRetr1.SelectedIndex = 0
                        If cmbVarRetr2.SelectedIndex = 6 Then cmbVarRetr2.SelectedIndex = 0
                        cmbVarRetr1.Items.RemoveAt(6)
                        cmbVarRetr2.Items.RemoveAt(6)
                        gbRetVal.Visible = False
                    End If
                End If

            ElseIf lintIDEqui = 19 Then

                gbAlarme2.Visible = True

                gbLimp.Visible = False
                gbBrixLimp.Visible = False
                gbTempLimpeza.Visible = False

                cmbAl1Rele.Visible = True
                lblAl1Rele.Visible = True

                lbRele1.Visible = False
                lbRele2.Visible = False

                'Bit 0: On-line / Off-line 
                If (gintOnLineStatus And 1) Then
                    Dim intFWVersion As Integer = 0
                    Dim intFWSubversion As Integer = 0
                    Dim intFWRevision As Integer = 0
                    Call Mod_Comm.FunGetFirmwareVersion(intFWVersion, intFWSubversion, intFWRevision)
                    ' For ID 19 the threshold is 1.0.24. For example, 1.0.23 removes entry 6 and
                    ' hides gbRetVal, while 1.0.24, 1.1.0 and 2.x keep it.
                    If Not (((intFWVersion > 1) Or ((intFWVersion = 1) And (intFWSubversion > 0)) Or ((intFWVersion = 1) And (intFWSubversion = 0) And (intFWRevision >= 24)))) Then
                        If cmbVarRetr1.SelectedIndex = 6 Then cmbVarRetr1.SelectedIndex = 0
                        If cmbVarRetr2.SelectedIndex = 6 Then cmbVarRetr2.SelectedIndex = 0
                        cmbVarRetr1.Items.RemoveAt(6)
                        cmbVarRetr2.Items.RemoveAt(6)
                        gbRetVal.Visible = False
                    End If
                End If
            End If

            ' Finally disposes both objects again, so they are released even when an exception
            ' skips these lines. The data readers are not closed on that path.
            objDAOConnection.Close()

            objDAOConnection.Dispose()

            objDAOCommand.Dispose()

        Catch ex As Exception
        Finally
            objDAOCommand.Dispose()
            objDAOConnection.Dispose()
        End Try

        '===============================================================================

        '================ Código de inicialização aqui

        Sub_AtualizaGridAlarmeWBT306()


        ' These menu and toolbar adjustments run whether or not the initialisation above
        ' succeeded.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

End Class
