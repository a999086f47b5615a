' Loads and saves one device's configuration, stored in the Jet database Trab.mdb as rows of the
' <name>_Config table that the queries look up by Mnemonico. Sub_InicializaWCC201 must run first:
' it fills the combo boxes from Constante.mdb and from fixed lists, and the loaders then set
' SelectedIndex straight from stored numbers, which throws if the lists are empty.
' FunBlnUpdateControlsWCC201 reads the decimal places, the relay, sixteen alarms and the general
' settings, and ends with SubUpdateCtrlRetrans. FunBlnSalvarConfigDB_WCC201 writes the same
' mnemonics back, ends with FunblnSaveDBCtrlRetrans, and runs whenever the close button is
' clicked. Negative numbers are stored as 65536 minus their magnitude (16-bit two's complement),
' and the ENGDP decimal places set the rounding when values are loaded and when they are saved.
Partial Public Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#End Region

#Region "Métodos Públicos"
    'BANCO DE DADOS
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        ' sngAuxiliar carries each value to be written in turn: first the RTTYP1 code, then each
        ' encoded limit.
        Dim sngAuxiliar As Single
        ' blnErro records a failure of any of the three writes without stopping the others, so
        ' every write is still attempted and the result turns False only at the end.
        Dim blnErro As Boolean
        Dim intIdEqui As Integer = 0
        Dim strNomeEqui As String = ""
        '
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
        '
        FunblnSaveDBCtrlRetrans = True
        '
        sngAuxiliar = 0
        blnErro = False
        '
        Try
            ' RTTYP1 packs both combos into one number, range index times 2 plus reference index:
            ' range 1 with reference 0 gives 2, and range 1 with reference 1 gives 3. If either
            ' combo has no selection (-1), no branch matches and 0 is written.
            If cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 0 Then
                sngAuxiliar = 0
            ElseIf cmbTRFaixa1.SelectedIndex = 0 And cmbTRReferencia1.SelectedIndex = 1 Then
                sngAuxiliar = 1
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 0 Then
                sngAuxiliar = 2
            ElseIf cmbTRFaixa1.SelectedIndex = 1 And cmbTRReferencia1.SelectedIndex = 1 Then
                sngAuxiliar = 3
            End If
            '
            If MDBFunInt_UpdateConfigWCC201("RTTYP1", sngAuxiliar) > 0 Then

            Else
                ' A write counts as successful only when MDBFunInt_UpdateConfigWCC201 returns more
                ' than zero, so the empty Then branch is the success path.
                blnErro = True
            End If
            '
            sngAuxiliar = Math.Round(nUpDwnLHigh1.Value, pintPDecimal)
            '
            If sngAuxiliar < 0 Then
                ' The limit was first rounded to pintPDecimal places. A negative result is stored
                ' as 16-bit two's complement: -5 becomes 65536 - 5 = 65531, which
                ' SubUpdateCtrlRetrans turns back into -5 because bit 15 is set.
                sngAuxiliar = 65536 - (sngAuxiliar * -1)
            End If
            '
            If MDBFunInt_UpdateConfigWCC201("RTMAX1", sngAuxiliar) > 0 Then

            Else
                blnErro = True
            End If
            '
            sngAuxiliar = Math.Round(nUpDwnLLow1.Value, pintPDecimal)
            '
            If sngAuxiliar < 0 Then
                ' The lower limit uses the same encoding; a fractional value such as -2.5 is
                ' stored as 65533.5.
                sngAuxiliar = 65536 - (sngAuxiliar * -1)
            End If
            '
            If MDBFunInt_UpdateConfigWCC201("RTMIN1", sngAuxiliar) > 0 Then

            Else
                blnErro = True
            End If
            '
            If blnErro Then
                FunblnSaveDBCtrlRetrans = False
            End If
            '
        Catch ex As Exception
            ' An exception, for example from the database helper, skips the writes that remain and
            ' returns False.
            FunblnSaveDBCtrlRetrans = False
        End Try
        '
    End Function
    '
    Public Sub SubUpdateCtrlRetrans()
        ' Loads RTTYP1, RTMAX1 and RTMIN1 into the retransmission controls. An RTMAX1 outside the
        ' control's range is shown in a message and RTMIN1 is still loaded. Any other exception
        ' only prints to the debug output and leaves the remaining controls unchanged.
        Try
            Dim intIdEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Dim sngValorSNG As Single
            Dim strSql As String
            '
            Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
            ' A result of -1 from MDBFunSng_GetValueFromConfig is treated as "no value", and each
            ' block leaves its controls untouched in that case. Saved negatives never reach the
            ' table as -1, because -1 is stored as 65535.
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                ' This reverses the packing in FunblnSaveDBCtrlRetrans; a stored number outside 0
                ' to 3 leaves both combos as they were.
                If sngValorSNG = 0 Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf sngValorSNG = 1 Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 1
                ElseIf sngValorSNG = 2 Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf sngValorSNG = 3 Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 1
                End If
            Else
            End If
            '
            Dim intNum As Integer = 0
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'RTMAX1' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                ' intNum only feeds the sign test. Clamping at 65535 keeps CInt and the bit test
                ' within 16 bits, while the control still receives the raw sngValorSNG.
                If sngValorSNG > 65535 Then
                    intNum = 65535
                Else
                    intNum = CInt(sngValorSNG)
                End If
                '
                Try
                    ' Bit 15 (32768) marks a negative value: 65531 gives -(65536 - 65531) = -5,
                    ' while 1200 is shown as is. Here 32768 itself decodes to -32768, whereas the
                    ' alarm loops in FunBlnUpdateControlsWCC201 treat only values above 32768 as
                    ' negative.
                    If (intNum And 32768) = 32768 Then
                        nUpDwnLHigh1.Value = (-1 * (65536 - sngValorSNG))
                    Else
                        nUpDwnLHigh1.Value = sngValorSNG
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
            End If
            '
            Dim intNum1 As Integer = 0
            ' Only the lower-limit control is inside the With block; the query and the decoding
            ' mirror RTMAX1, without a Try of their own.
            With nUpDwnLLow1
                strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'RTMIN1' ;"
                sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                If sngValorSNG <> -1 Then
                    If sngValorSNG > 65535 Then
                        intNum1 = 65535
                    Else
                        intNum1 = CInt(sngValorSNG)
                    End If
                    '
                    If (intNum1 And 32768) = 32768 Then
                        .Value = (-1 * (65536 - sngValorSNG))
                    Else
                        .Value = sngValorSNG
                    End If
                Else
                End If
            End With
        Catch ex As Exception
            Debug.Print("Erro rotina: SubUpdateCtrlRetrans")
        End Try
    End Sub
#End Region
#Region "Métodos Privados"
    'OUTROS
    Public Sub Sub_InicializaWCC201()
        ' One connection and one command are reused, first on Trab.mdb and then on Constante.mdb.
        ' The Finally block closes and disposes both whether or not an error occurs.
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Try
            Dim i As Int16
            '
            Dim strGetStr As String
            ' This is language-dependent text from GetStrings, offset by gintLanguage. It becomes
            ' the suffix of the CondAlarme column name below, so each language reads its own
            ' column.
            strGetStr = GetStrings(392 + gintLanguage)
            '
            Dim strSQL As String = Nothing
            With cnn
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
                If .State = ConnectionState.Closed Then
                    .Open()
                End If
            End With
            With cmd
                .Connection = cnn
            End With
            '
            Dim intIdEqui As Integer = 0
            Dim strNomeEqui As String = ""
            ' strNomeEqui names the _CAlarme tables read below, while the Modbus table name is
            ' built from the Nome column of Equipamento.
            Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
            '
            strSQL = "SELECT * FROM Equipamento ; "
            With cmd
                .CommandText = strSQL
            End With
            Dim drd As OleDb.OleDbDataReader
            drd = cmd.ExecuteReader
            ' Only the first Equipamento row is used. If the table is empty, the Item access
            ' throws, the Catch shows the message, and all later list filling is skipped.
            drd.Read()
            intIdEqui = CInt(drd.Item("EqId"))
            Dim strNomeNoTrab As String = CStr(drd.Item("Nome"))
            ' gstrEquip joins the name and the version: Nome "WX" with Versao 3 gives "WX/V3".
            gstrEquip = drd.Item("Nome") & "/V" & CInt(drd.Item("Versao"))
            drd.Close()
            ' The connection is closed first because ConnectionString cannot be changed on an open
            ' OleDbConnection.
            cnn.Close()
            '
            With cnn
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
                If .State = ConnectionState.Closed Then
                    .Open()
                End If
            End With
            With cmd
                .Connection = cnn
            End With
            '
            Dim strNomeTabelaMODBUS As String = ""
            strNomeTabelaMODBUS = strNomeNoTrab & "_Modbus"
            ' The Modbus table is copied from the constants database into Trab.mdb only while the
            ' monitoring toolbar button is unchecked and gintOnLineStatus is 0.
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
                Call ModSub_CopiaTabela(strNomeTabelaMODBUS, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeTabelaMODBUS)
            End If
            '
            cmbPontoDecimal.Items.Clear()
            strSQL = "SELECT * FROM Ponto_Decimal ; "
            With cmd
                .CommandText = strSQL
            End With
            drd = cmd.ExecuteReader
            While drd.Read
                ' Rows with a null Formato are skipped, so an item's position can differ from its
                ' row position.
                If Not IsDBNull(drd.Item("Formato")) Then cmbPontoDecimal.Items.Add(drd.Item("Formato"))
            End While
            drd.Close()
            '
            'Condiçao Alarme
            For i = 1 To 16
                ' Alarm 1's combo lists every condition. Alarms 2 to 16 leave out the row with
                ' INDEX 4, so their items after that row sit one position lower than alarm 1's.
                If i <> 1 Then
                    strSQL = "SELECT * FROM [" & strNomeEqui & "_CAlarme] WHERE [INDEX] <> 4 ORDER BY [INDEX] ASC ; "
                Else
                    strSQL = "SELECT * FROM [" & strNomeEqui & "_CAlarme] ORDER BY [INDEX] ASC ; "
                End If
                '
                With cmd
                    .CommandText = strSQL
                End With
                ' fcmbCondAlarme is indexed 1 to 16 here and in the load and save loops. Each
                ' combo is cleared first, so running this again doesn't duplicate items.
                fcmbCondAlarme(i).Items.Clear()
                '
                drd = cmd.ExecuteReader
                While drd.Read
                    If Not IsDBNull(drd.Item("CondAlarme" & strGetStr)) Then fcmbCondAlarme(i).Items.Add(drd.Item("CondAlarme" & strGetStr))
                End While
                drd.Close()
            Next
            'Reles de Alarmes
            cmbReleAss.Items.Clear()
            For i = 0 To 16
                If i = 0 Then
                    ' Item 0 means no relay and item n means alarm n. The load and save methods
                    ' map item n to bit n-1 of ARELE, so this list needs its 17 entries in this
                    ' order.
                    cmbReleAss.Items.Add("Nenhum")
                Else
                    cmbReleAss.Items.Add("Alarme " & i)
                End If
            Next
            '
            cmbTRFaixa1.Items.Clear()
            ' The two ranges (index 0 and 1), combined with the two reference items, give the four
            ' RTTYP1 codes.
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")
            '
            cmbTRReferencia1.Items.Clear()
            cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))
            ' Both retransmission limit controls start disabled; nothing in these methods enables
            ' them.
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
            '
            cmbTaraDestara.Items.Clear()
            'Sem Ação 0, Tara 1, Destara 2
            cmbTaraDestara.Items.Add("Sem Ação")
            ' The positions of these items are the TARA values written and read directly by the
            ' save and load methods, and the same holds for RMAMI in cmbResetPeso.
            cmbTaraDestara.Items.Add("Tara")
            cmbTaraDestara.Items.Add("Destara")
            '
            cmbResetPeso.Items.Clear()
            'Sem Ação 0, Reset Peso Máx 1, Reset Peso Min 2, Reset Peso Máx e Min 3
            cmbResetPeso.Items.Add("Sem Ação")
            cmbResetPeso.Items.Add("Reset Peso Máx")
            cmbResetPeso.Items.Add("Reset Peso Min")
            cmbResetPeso.Items.Add("Reset Peso Máx e Min")
            '
            cnn.Close()
            cnn.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            ' The menu and toolbar adjustments after End Try still run when an error occurs here.
            MsgBox("Erro: " & ex.Message)
        Finally
            cnn.Close()
            cnn.Dispose()
            cmd.Dispose()
        End Try
        '
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, _
                                           frmMain._tbToolBar_Configuracao, Nothing, False, True)
        '
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, _
                                           Nothing, Nothing, Nothing, Nothing)
        '
    End Sub
    '
    Public Function FunBlnUpdateControlsWCC201() As Boolean
        Try
            ' The result starts True and is set False by any missing or rejected value. Such
            ' controls get a default, and loading continues, except where a Throw below ends it.
            FunBlnUpdateControlsWCC201 = True '
            Dim i As Int16
            '
            Dim strSql As String = Nothing
            Dim sngValorSNG As Single
            '
            Dim intIdEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'ENGDP' ;"
            ' ENGDP is read from the _Modbus table, not _Config. It sets both gintENGDP_WCC201,
            ' which the save method uses, and fintPDecimal, which rounds every alarm value below;
            ' 0 is used when it is absent.
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then gintENGDP_WCC201 = CInt(sngValorSNG) : fintPDecimal = CInt(sngValorSNG) Else fintPDecimal = 0 : gintENGDP_WCC201 = 0
            ' This runs after the decimal places are known and before any value is loaded.
            Call Sub_AtualizaPontoDecimal()
            '
            'Rele
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ARELE' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                ' ARELE holds a single relay bit: 8 gives Log(8)/Log(2) = 3, so index 4 ("Alarme
                ' 4"); 0 selects "Nenhum".
                If sngValorSNG = 0 Then cmbReleAss.SelectedIndex = 0 Else cmbReleAss.SelectedIndex = CInt(Math.Log(CInt(sngValorSNG)) / Math.Log(2)) + 1
            Else
                cmbReleAss.SelectedIndex = 0
            End If
            '
            For i = 1 To 16
                strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TPAL" & i & "' ;"
                sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                If sngValorSNG <> -1 Then
                    ' The stored number is used directly as the item position. A position past the
                    ' combo's items throws, and the outer Catch ends the whole load with False.
                    fcmbCondAlarme(i).SelectedIndex = CInt(sngValorSNG)
                Else
                    FunBlnUpdateControlsWCC201 = False
                    fcmbCondAlarme(i).SelectedIndex = 0
                End If
            Next i
            '
            For i = 1 To 16
                strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'HTAL" & i & "' ;"
                sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                ' Found values are decoded, placed and then rounded to fintPDecimal places (1.257
                ' with 2 places gives 1.26). A missing value resets the control to 0 and marks the
                ' result False.
                If sngValorSNG <> -1 Then
                    ' Values above 32768 are negatives saved by FunBlnSalvarConfigDB_WCC201: 65524
                    ' gives -(65536 - 65524) = -12. This branch has no Try, so an out-of-range
                    ' negative ends the whole load through the outer Catch.
                    If sngValorSNG > 32768 Then
                        fUpDowHisterese(i).Value = (-1 * (65536 - sngValorSNG))
                    Else
                        ' A positive value outside the control's range becomes 0 and marks the
                        ' result False, and the loop goes on.
                        Try
                            fUpDowHisterese(i).Value = sngValorSNG
                        Catch ex As Exception
                            FunBlnUpdateControlsWCC201 = False
                            fUpDowHisterese(i).Value = 0
                        End Try
                    End If
                    'Verifica Ponto Decimal
                    fUpDowHisterese(i).Value = Math.Round(fUpDowHisterese(i).Value, fintPDecimal)
                Else
                    FunBlnUpdateControlsWCC201 = False
                    fUpDowHisterese(i).Value = 0
                End If
            Next i
            '
            For i = 1 To 16
                ' The T1AL, T2AL, SPAL and PMAS loops repeat the HTAL decoding, fallback and
                ' rounding for their own controls.
                strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T1AL" & i & "' ;"
                sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                If sngValorSNG <> -1 Then
                    If sngValorSNG > 32768 Then
                        fUpDowTEspera1(i).Value = (-1 * (65536 - sngValorSNG))
                    Else
                        Try
                            fUpDowTEspera1(i).Value = sngValorSNG
                        Catch ex As Exception
                            fUpDowTEspera1(i).Value = 0
                            FunBlnUpdateControlsWCC201 = False
                        End Try
                    End If
                    'Verifica Ponto Decimal
                    fUpDowTEspera1(i).Value = Math.Round(fUpDowTEspera1(i).Value, fintPDecimal)
                Else
                    fUpDowTEspera1(i).Value = 0
                    FunBlnUpdateControlsWCC201 = False
                End If
            Next i
            '
            For i = 1 To 16
                strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T2AL" & i & "' ;"
                sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                If sngValorSNG <> -1 Then
                    If sngValorSNG > 32768 Then
                        fUpDowTEspera2(i).Value = (-1 * (65536 - sngValorSNG))
                    Else
                        Try
                            fUpDowTEspera2(i).Value = sngValorSNG
                        Catch ex As Exception
                            fUpDowTEspera2(i).Value = 0
                            FunBlnUpdateControlsWCC201 = False
                        End Try
                    End If
                    'Verifica Ponto Decimal
                    fUpDowTEspera2(i).Value = Math.Round(fUpDowTEspera2(i).Value, fintPDecimal)
                Else
                    fUpDowTEspera2(i).Value = 0
                    FunBlnUpdateControlsWCC201 = False
                End If
            Next i
            '
            For i = 1 To 16
                strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPAL" & i & "' ;"
                sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                If sngValorSNG <> -1 Then
                    If sngValorSNG > 32768 Then
                        fUpDowSetPoint(i).Value = (-1 * (65536 - sngValorSNG))
                    Else
                        Try
                            fUpDowSetPoint(i).Value = sngValorSNG
                        Catch ex As Exception
                            fUpDowSetPoint(i).Value = 0
                            FunBlnUpdateControlsWCC201 = False
                        End Try
                    End If
                    'Verifica Ponto Decimal
                    fUpDowSetPoint(i).Value = Math.Round(fUpDowSetPoint(i).Value, fintPDecimal)
                Else
                    fUpDowSetPoint(i).Value = 0
                    FunBlnUpdateControlsWCC201 = False
                End If
            Next i
            '
            For i = 1 To 16
                strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PMAS" & i & "' ;"
                sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                If sngValorSNG <> -1 Then
                    If sngValorSNG > 32768 Then
                        fUpDowPreMassa(i).Value = (-1 * (65536 - sngValorSNG))
                    Else
                        Try
                            fUpDowPreMassa(i).Value = sngValorSNG
                        Catch ex As Exception
                            fUpDowPreMassa(i).Value = 0
                            FunBlnUpdateControlsWCC201 = False
                        End Try
                    End If
                    'Verifica Ponto Decimal
                    fUpDowPreMassa(i).Value = Math.Round(fUpDowPreMassa(i).Value, fintPDecimal)
                Else
                    fUpDowPreMassa(i).Value = 0
                    FunBlnUpdateControlsWCC201 = False
                End If
            Next i
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FLTIN' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                nUDFiltroEntrada.Value = sngValorSNG
            Else
                nUDFiltroEntrada.Value = 1
                ' From here on, a missing value sets a default where one is given and then throws.
                ' The outer Catch returns False, and every later setting, including the
                ' retransmission controls, stays unloaded.
                Throw New Exception("An exception has occurred.")
            End If
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'RMAMI' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                ' The Single becomes the item position in the list filled by Sub_InicializaWCC201.
                cmbResetPeso.SelectedIndex = sngValorSNG
            Else
                cmbResetPeso.SelectedIndex = 1
                Throw New Exception("An exception has occurred.")
            End If
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PINSTA' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                ' PINSTA gets the same above-32768 negative decoding as the alarm values, but no
                ' rounding.
                If sngValorSNG > 32768 Then sngValorSNG = -1 * (65536 - sngValorSNG)
                nUDPesoInstavel.Value = sngValorSNG
            Else
                nUDPesoInstavel.Value = 1
                Throw New Exception("An exception has occurred.")
            End If
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TARA' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                cmbTaraDestara.SelectedIndex = sngValorSNG
            Else
                cmbTaraDestara.SelectedIndex = 1
                Throw New Exception("An exception has occurred.")
            End If
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'UNTMP' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                ' 0 is Celsius, 1 is Fahrenheit, and any other value is Kelvin; the save method
                ' writes 2 for Kelvin.
                Select Case sngValorSNG
                    Case 0
                        optTempC.Checked = True
                    Case 1
                        optTempF.Checked = True
                    Case Else
                        optTempK.Checked = True
                End Select
            Else
                Throw New Exception("An exception has occurred.")
            End If
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SOSTR' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                ' Only 0 and 1 select an item; any other stored number leaves cmbSSR unchanged
                ' without an error.
                If sngValorSNG = 1 Then
                    cmbSSR.SelectedIndex = sngValorSNG
                Else
                    If sngValorSNG = 0 Then cmbSSR.SelectedIndex = sngValorSNG
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If
            '
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPSAD' ;"
            sngValorSNG = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValorSNG <> -1 Then
                ' 1 selects 16 bits and 0 selects 18 bits; other values leave both options as they
                ' are.
                If sngValorSNG = 1 Then
                    opt16bits.Checked = True
                Else
                    If sngValorSNG = 0 Then
                        opt18bits.Checked = True
                    End If
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If
            '
            SubUpdateCtrlRetrans()
        Catch ex As Exception
            ' This Catch is reached by the Throw statements above and by any control or database
            ' error. SubUpdateCtrlRetrans handles its own errors, so they never change this
            ' result.
            Debug.Print("Erro: " & ex.Message)
            FunBlnUpdateControlsWCC201 = False
        End Try
    End Function
    '
    Public Function FunBlnSalvarConfigDB_WCC201() As Boolean
        Dim sngValor As Single
        Dim blnErro As Boolean
        Dim i As Int16
        sngValor = 0
        ' blnErro is inverted here: True means every write so far succeeded, and each failed write
        ' sets it False. The return value copies it at the end.
        blnErro = True '
        i = 0
        Dim intIdEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
        '
        Dim intInteiro As Integer = 0

        'Ponto Decimal
        intInteiro = gintENGDP_WCC201
        ' intInteiro holds the decimal places from gintENGDP_WCC201, set by
        ' FunBlnUpdateControlsWCC201. They round every alarm value and are passed to
        ' FunblnSaveDBCtrlRetrans.
        sngValor = intInteiro
        Call Sub_AtualizaPontoDecimal()
        '
        Dim intRele As Integer = cmbReleAss.SelectedIndex
        If intRele = 0 Then
            sngValor = 0
        Else
            ' This is the inverse of the load mapping: index 4 gives 2 ^ 3 = 8, so at most one
            ' relay bit is written.
            sngValor = 2 ^ (intRele - 1)
        End If
        If MDBFunInt_UpdateConfigWCC201("ARELE", sngValor) > 0 Then
        Else
            blnErro = False
        End If
        '
        For i = 1 To 16
            ' A combo with no selection writes -1.
            sngValor = fcmbCondAlarme(i).SelectedIndex
            If MDBFunInt_UpdateConfigWCC201("TPAL" & i, sngValor) > 0 Then
            Else
                blnErro = False
            End If
        Next i
        '
        For i = 1 To 16
            ' The value is rounded to intInteiro places and, if negative, stored as 65536 minus
            ' its magnitude: -12 becomes 65524 and -2.5 becomes 65533.5. The loader reverses this
            ' for values above 32768.
            sngValor = Math.Round(fUpDowHisterese(i).Value, intInteiro)
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWCC201("HTAL" & i, sngValor) > 0 Then
            Else
                blnErro = False
            End If
        Next i
        '
        For i = 1 To 16
            ' T1AL, T2AL, SPAL and PMAS use the same rounding and sign encoding as HTAL.
            sngValor = Math.Round(fUpDowTEspera1(i).Value, intInteiro)
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWCC201("T1AL" & i, sngValor) > 0 Then
            Else
                blnErro = False
            End If
        Next i
        '
        For i = 1 To 16
            sngValor = Math.Round(fUpDowTEspera2(i).Value, intInteiro)
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWCC201("T2AL" & i, sngValor) > 0 Then
            Else
                blnErro = False
            End If
        Next i
        '
        For i = 1 To 16
            sngValor = Math.Round(fUpDowSetPoint(i).Value, intInteiro)
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWCC201("SPAL" & i, sngValor) > 0 Then
            Else
                blnErro = False
            End If
        Next i
        '
        For i = 1 To 16
            sngValor = Math.Round(fUpDowPreMassa(i).Value, intInteiro)
            If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
            If MDBFunInt_UpdateConfigWCC201("PMAS" & i, sngValor) > 0 Then
            Else
                blnErro = False
            End If
        Next i
        '
        sngValor = nUDFiltroEntrada.Value
        ' FLTIN, TARA and RMAMI are written as they are, with no rounding or sign encoding.
        If MDBFunInt_UpdateConfigWCC201("FLTIN", sngValor) > 0 Then
        Else
            blnErro = False
        End If
        '
        sngValor = cmbTaraDestara.SelectedIndex
        If MDBFunInt_UpdateConfigWCC201("TARA", sngValor) > 0 Then
        Else
            blnErro = False
        End If
        '
        sngValor = cmbResetPeso.SelectedIndex
        If MDBFunInt_UpdateConfigWCC201("RMAMI", sngValor) > 0 Then
        Else
            blnErro = False
        End If
        '
        sngValor = nUDPesoInstavel.Value
        ' PINSTA gets the sign encoding but, unlike the alarm values, no rounding.
        If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
        If MDBFunInt_UpdateConfigWCC201("PINSTA", sngValor) > 0 Then
        Else
            blnErro = False
        End If
        '
        If Not FunblnSaveDBCtrlRetrans(intInteiro) Then blnErro = False
        '
        If optTempC.Checked Then
            sngValor = 0
        ElseIf optTempF.Checked Then
            sngValor = 1
        Else
            ' Kelvin, written as 2, is the fallback when neither Celsius nor Fahrenheit is
            ' checked.
            sngValor = 2
        End If
        If MDBFunInt_UpdateConfigWCC201("UNTMP", sngValor) > 0 Then
        Else
            blnErro = False
        End If
        '
        intInteiro = cmbSSR.SelectedIndex
        ' intInteiro is reused for the SSR index, so from here on it no longer holds the decimal
        ' places.
        If intInteiro = 0 Then
            sngValor = 0
        ElseIf intInteiro = 1 Then
            sngValor = 1
        End If
        ' OrElse short-circuits: with no valid selection, SOSTR isn't written and that doesn't
        ' count as a failure, while a failed write does count.
        If (intInteiro <> 0 AndAlso intInteiro <> 1) OrElse MDBFunInt_UpdateConfigWCC201("SOSTR", sngValor) > 0 Then
        Else
            blnErro = False
        End If
        '
        If opt16bits.Checked Then
            sngValor = 1
        ElseIf opt18bits.Checked Then
            sngValor = 0
        End If
        ' The same pattern applies here: SPSAD is written only when one of the two options is
        ' checked.
        If Not (opt16bits.Checked Or opt18bits.Checked) OrElse MDBFunInt_UpdateConfigWCC201("SPSAD", sngValor) > 0 Then
        Else
            blnErro = False
        End If
        '
        If blnErro = False Then
            FunBlnSalvarConfigDB_WCC201 = False
        Else
            FunBlnSalvarConfigDB_WCC201 = True
        End If
    End Function
#End Region
#Region "EventosForm"
    Private Sub frmWCC201_Config_Load_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intIdEqui As Integer = 0
        Dim strNomeEqui As String = ""
        ' Sets the title from the configured name, then ReDim without Preserve leaves
        ' gDwlStdModbus with one fresh element.
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
        Me.Text = strNomeEqui & " " & "Configuração"
        '
        ReDim gDwlStdModbus(0)
    End Sub
    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        ' Every close saves and ignores the returned flag, so the form closes even when some
        ' writes failed.
        Call FunBlnSalvarConfigDB_WCC201()
        Me.Close()
    End Sub
    '
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Neither KeyPress handler has a Handles clause, so each runs only when attached with
        ' AddHandler. When it runs, it overwrites KeyChar on every key press.
        e.KeyChar = String.Empty
    End Sub
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = String.Empty
    End Sub
#End Region
End Class
