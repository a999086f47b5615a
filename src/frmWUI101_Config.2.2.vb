' Configuration form for the WUI101 equipment that loads option lists and setpoint values from the
' Access databases and writes the retransmission settings back to them. The constructor first
' binds the alarm, hysteresis, wait-time and setpoint controls into the 1-based arrays
' fcmbCondAlarme, fUpDowHisterese, fUpDowTEspera and fUpDowSetPoint. It then runs
' Sub_InicializaWUI101 to fill the combo boxes, and after that FunBlnUpdateControlsWUI101 to load
' the values. SubUpdateCtrlRetrans and FunblnSaveDBCtrlRetrans are paired: they read and write the
' same five retransmission mnemonics plus RTTYP, using the same 16-bit two's-complement mapping in
' opposite directions. Sub_UPDTotControlsWUI101T loads the totalizer radio buttons and numeric
' fields from the same per-equipment Config table.
Partial Public Class frmWUI101_Config
    Inherits System.Windows.Forms.Form


    Private Sub frmWUI101_Config_Load(sender As Object, e As System.EventArgs)

    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'define frmMain como formulario Pai
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Only indices 1 and 2 are filled. These must be set before Sub_InicializaWUI101 runs,
        ' because that method clears and fills fcmbCondAlarme(1) and fcmbCondAlarme(2).
        fcmbCondAlarme(1) = Me.cmbAlarme1
        fcmbCondAlarme(2) = Me.cmbAlarme2

        fUpDowHisterese(1) = Me.nUpDowHisterese1
        fUpDowHisterese(2) = Me.nUpDowHisterese2

        fUpDowTEspera(1) = Me.nUpDowA1TEspera1
        fUpDowTEspera(2) = Me.nUpDowA2TEspera1

        fUpDowSetPoint(1) = Me.nUpDowSetPoint1
        fUpDowSetPoint(2) = Me.nUpDowSetPoint2

        Call Sub_InicializaWUI101()

        Call FunBlnUpdateControlsWUI101()
    End Sub

    ''' <summary>
    ''' Writes the retransmission settings through MDBFunInt_UpdateConfigWUI101. A result of zero or
    ''' less only marks an error, so the remaining mnemonics are still written. The function returns
    ''' False if any write failed or an exception was raised, and True otherwise.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        Dim blnReturn As Boolean = True
        Dim sngValue As Single = 0

        Dim blnDBError As Boolean = False
        Try
            ' Encodes the two combo selections as Faixa * 2 + Referencia. For example, Faixa 1
            ' with Referencia 0 gives 2. If either combo has no selection, no branch matches and
            ' RTTYP is written as 0.
            If cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0 Then 'Faixa = 0 Referencia =0
                sngValue = 0
            ElseIf cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1 Then 'Faixa = 0 Referencia =1
                sngValue = 1
            ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0 Then 'Faixa = 1 Referencia =0
                sngValue = 2
            ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1 Then 'Faixa = 1 Referencia =1
                sngValue = 3
            End If

            If MDBFunInt_UpdateConfigWUI101("RTTYP", sngValue) <= 0 Then
                blnDBError = True
            End If

            ' Rounds to pintPDecimal places. A negative result is stored as 65536 minus its
            ' magnitude, which is the 16-bit two's-complement form; for example, -100 is stored as
            ' 65436. SubUpdateCtrlRetrans reverses this mapping.
            sngValue = CSng(Math.Round(nUpDwnLHigh.Value, pintPDecimal))
            If sngValue < 0 Then
                sngValue = (65536 - (sngValue * -1))

            End If

            If MDBFunInt_UpdateConfigWUI101("RTMAX", sngValue) <= 0 Then
                blnDBError = True
            End If

            sngValue = CSng(Math.Round(nUpDwnLLow.Value, pintPDecimal))

            If sngValue < 0 Then
                sngValue = (65536 - (sngValue * -1))

            End If

            If MDBFunInt_UpdateConfigWUI101("RTMIN", sngValue) <= 0 Then
                blnDBError = True
            End If

            sngValue = CSng(Math.Round(nUpDwnVSeg.Value, pintPDecimal))

            If sngValue < 0 Then
                sngValue = (65536 - (sngValue * -1))

            End If

            If MDBFunInt_UpdateConfigWUI101("BURVAL", sngValue) <= 0 Then
                blnDBError = True
            End If

            sngValue = CSng(Math.Round(nUpDwnZero.Value, pintPDecimal))

            If sngValue < 0 Then
                sngValue = (65536 - (sngValue * -1))

            End If

            If MDBFunInt_UpdateConfigWUI101("OUTZRADJ", sngValue) <= 0 Then
                blnDBError = True
            End If

            sngValue = CSng(Math.Round(nUpDwnSpan.Value, pintPDecimal))

            If sngValue < 0 Then
                sngValue = (65536 - (sngValue * -1))
            End If

            If MDBFunInt_UpdateConfigWUI101("OUTSPADJ", sngValue) <= 0 Then
                blnDBError = True
            End If
            If blnDBError Then
                blnReturn = False
            End If
        Catch ex As Exception
            blnReturn = False
        End Try
        Return blnReturn

    End Function


    ''' <summary>
    ''' Loads RTTYP and the five retransmission values from the equipment's _Config table in
    ''' Trab.mdb into the controls. A value of -1 from MDBFunSng_GetValueFromConfig is treated as
    ''' absent, so that control is left unchanged. The high and low limit controls are enabled again
    ''' here because Sub_InicializaWUI101 disables them.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim lngEqId As Integer = 0
        Dim strTabela As String = ""
        Dim pstrSQL As String = ""

        Sub_GetIDandNomeEqui(lngEqId, strTabela)

        nUpDwnLHigh.Enabled = True
        nUpDwnLLow.Enabled = True

        Dim sngValue As Single
        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'RTTYP' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        ' Decodes RTTYP with the inverse of the encoding in FunblnSaveDBCtrlRetrans. For example,
        ' 3 selects index 1 in both combos. Values outside 0 to 3 leave both combos as they were.
        If sngValue <> -1 Then
            If sngValue = 0 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 0
            ElseIf sngValue = 1 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 1
            ElseIf sngValue = 2 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 0
            ElseIf sngValue = 3 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 1
            End If

        End If

        Dim pintValue As Integer = 0
        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'RTMAX' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            ' The clamp to 65535 only affects the bit-15 test; the displayed value is still
            ' computed from sngValue. When bit 15 (&H8000) is set, the stored word is read as
            ' negative. For example, 65436 has the bit set and is displayed as -(65536 - 65436) =
            ' -100, while 500 is shown unchanged.
            If sngValue > 65535 Then
                pintValue = 65535
            Else
                pintValue = CInt(sngValue)
            End If

            If (pintValue And &H8000) = &H8000 Then
                nUpDwnLHigh.Value = CDec((-1 * (65536 - sngValue)))
            Else
                nUpDwnLHigh.Value = CDec(sngValue)
            End If
        End If

        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'RTMIN' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        Dim pintValue1 As Integer = 0
        If sngValue <> -1 Then
            If sngValue > 65535 Then
                pintValue1 = 65535
            Else
                pintValue1 = CInt(sngValue)
            End If
            ' Uses the same decode as RTMAX. Assigning a Value outside the control's
            ' Minimum/Maximum raises an exception, and this method has no handler for it.
            With nUpDwnLLow
                If (pintValue1 And &H8000) = &H8000 Then
                    .Value = CDec((-1 * (65536 - sngValue)))
                Else
                    .Value = CDec(sngValue)
                End If
            End With
        End If

        Dim pintValue2 As Integer = 0
        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'BURVAL' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            If sngValue > 65535 Then
                pintValue2 = 65535
            Else
                pintValue2 = CInt(sngValue)
            End If
            With nUpDwnVSeg
                If (pintValue2 And &H8000) = &H8000 Then
                    .Value = CDec((-1 * (65536 - sngValue)))
                Else
                    .Value = CDec(sngValue)
                End If
            End With
        End If

        Dim pintValue3 As Integer = 0
        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'OUTZRADJ' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            If sngValue > 65535 Then
                pintValue3 = 65535
            Else
                pintValue3 = CInt(sngValue)
            End If
            With nUpDwnZero
                If (pintValue3 And &H8000) = &H8000 Then
                    .Value = CDec((-1 * (65536 - sngValue)))
                Else
                    .Value = CDec(sngValue)
                End If
            End With
        End If

        Dim pintValue4 As Integer = 0
        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'OUTSPADJ' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            If sngValue > 65535 Then
                pintValue4 = 65535
            Else
                pintValue4 = CInt(sngValue)
            End If
            With nUpDwnSpan
                If (pintValue4 And &H8000) = &H8000 Then
                    .Value = CDec((-1 * (65536 - sngValue)))
                Else
                    .Value = CDec(sngValue)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form's lists. It reads the equipment identity from Trab.mdb, then reuses the
    ''' same connection on Constante.mdb to fill the sensor, decimal-format and alarm-condition
    ''' combos. Alarm options are trimmed according to firmware version when online. Errors are
    ''' shown in a message box. The menu and toolbar adjustments at the end run whether or not an
    ''' error occurred.
    ''' </summary>
    Public Sub Sub_InicializaWUI101()
        Dim dbConnstr As New OleDb.OleDbConnection
        Dim dbCMD As New OleDb.OleDbCommand
        Try
            Dim pstrStringsLang As String = GetStrings((392 + gintLanguage))
            Dim pstrSQL As String = vbNullString
            dbConnstr.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            If dbConnstr.State = ConnectionState.Closed Then dbConnstr.Open()
            dbCMD.Connection = dbConnstr
            Dim pstrTabela As String = ""
            Dim lngEqId As Integer = 0
            Sub_GetIDandNomeEqui(lngEqId, pstrTabela)
            pstrSQL = "SELECT * FROM Equipamento ; "
            dbCMD.CommandText = pstrSQL
            Dim DBRead As OleDb.OleDbDataReader
            DBRead = dbCMD.ExecuteReader
            ' Only the first Equipamento row is read. Its EqId and Nome replace the values
            ' returned by Sub_GetIDandNomeEqui. gstrEquip becomes the name followed by "/V" and
            ' the version as an integer. If the table has no rows, reading the fields throws and
            ' the catch block reports it.
            DBRead.Read()
            lngEqId = DBRead("EqId")
            pstrTabela = DBRead("Nome")
            gstrEquip = DBRead("Nome") & "/V" & CInt(DBRead("Versao"))
            DBRead.Close()
            dbConnstr.Close()

            dbConnstr.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            If dbConnstr.State = ConnectionState.Closed Then dbConnstr.Open()
            dbCMD.Connection = dbConnstr

            Dim pstrTabCanais As String
            pstrTabCanais = ""
            pstrTabCanais = pstrTabela & "_Modbus"
            ' The _Modbus table is copied only when the monitoring toolbar button is unchecked and
            ' gintOnLineStatus is exactly 0.
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
                ModSub_CopiaTabela(pstrTabCanais, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", pstrTabCanais)
            End If

            ' *****************UPD*********************
            'cmbTipoSensor (2 e 3)
            cmbTipoSensor.Items.Clear()
            pstrSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & lngEqId & " ORDER BY TipoSensor ASC "
            dbCMD.CommandText = pstrSQL
            Dim DBReadTipoSensor As OleDb.OleDbDataReader
            DBReadTipoSensor = dbCMD.ExecuteReader
            Do While DBReadTipoSensor.Read
                If Not IsDBNull(DBReadTipoSensor("NomeSensor")) Then
                    cmbTipoSensor.Items.Add(DBReadTipoSensor("NomeSensor"))
                End If
            Loop
            DBReadTipoSensor.Close()

            'cmbPontoDecimal
            cmbPontoDecimal.Items.Clear()
            pstrSQL = "SELECT * FROM Ponto_Decimal ; "
            dbCMD.CommandText = pstrSQL
            Dim DBReadPoDecimal As OleDb.OleDbDataReader
            DBReadPoDecimal = dbCMD.ExecuteReader
            Do While DBReadPoDecimal.Read
                If Not IsDBNull(DBReadPoDecimal("Formato")) Then
                    cmbPontoDecimal.Items.Add(DBReadPoDecimal("Formato"))
                End If
            Loop
            DBReadPoDecimal.Close()

            'cmbAlarmeCOnt(1) (1 e 2)
            pstrSQL = "SELECT * FROM " & pstrTabela & "_CAlarme ORDER BY [INDEX] ASC ; "
            dbCMD.CommandText = pstrSQL
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            Dim DBReadCondAlar As OleDb.OleDbDataReader
            DBReadCondAlar = dbCMD.ExecuteReader
            Do While DBReadCondAlar.Read
                If Not IsDBNull(DBReadCondAlar("CondAlarme" & pstrStringsLang)) Then fcmbCondAlarme(1).Items.Add(DBReadCondAlar("CondAlarme" & pstrStringsLang))
                If Not IsDBNull(DBReadCondAlar("CondAlarme" & pstrStringsLang)) Then fcmbCondAlarme(2).Items.Add(DBReadCondAlar("CondAlarme" & pstrStringsLang))
            Loop


            ' Applies only when bit 0 of gintOnLineStatus is set and the equipment id is 22. The
            ' version check runs while the alarm reader is still open, after both combos are fully
            ' filled.
            If (gintOnLineStatus And 1) <> 0 And lngEqId = 22 Then
                Dim lngIndexV1 As Integer = 0
                Dim lngIndexV2 As Integer = 0
                Dim lngIndexRev As Integer = 0
                Call FunGetFirmwareVersion(lngIndexV1, lngIndexV2, lngIndexRev)
                ' Items are removed from the highest index downward so that the lower indices
                ' still point at the same entries. For example, version 1.2.25 fails the 1.2.26
                ' test: items 9, 8 and 7 are removed and both relay configuration groups are
                ' unchecked and hidden, but it passes the 1.2.25 test, so items 4 to 6 stay.
                ' Version 1.2.24 also loses items 6, 5 and 4.
                If Not (lngIndexV1 > 1 Or (lngIndexV1 = 1 And lngIndexV2 > 2) Or (lngIndexV1 = 1 And lngIndexV2 = 2 And lngIndexRev >= 26)) Then
                    fcmbCondAlarme(1).Items.RemoveAt(9)
                    fcmbCondAlarme(1).Items.RemoveAt(8)
                    fcmbCondAlarme(1).Items.RemoveAt(7)
                    fcmbCondAlarme(2).Items.RemoveAt(9)
                    fcmbCondAlarme(2).Items.RemoveAt(8)
                    fcmbCondAlarme(2).Items.RemoveAt(7)

                    configRele1.CheckState = CheckState.Unchecked
                    configRele2.CheckState = CheckState.Unchecked

                    gbConfigRele1.Visible = False
                    gbConfigRele2.Visible = False
                    If Not (lngIndexV1 > 1 Or (lngIndexV1 = 1 And lngIndexV2 > 2) Or (lngIndexV1 = 1 And lngIndexV2 = 2 And lngIndexRev >= 25)) Then
                        fcmbCondAlarme(1).Items.RemoveAt(6)
                        fcmbCondAlarme(1).Items.RemoveAt(5)
                        fcmbCondAlarme(1).Items.RemoveAt(4)
                        fcmbCondAlarme(2).Items.RemoveAt(6)
                        fcmbCondAlarme(2).Items.RemoveAt(5)
                        fcmbCondAlarme(2).Items.RemoveAt(4)
                    End If
                End If
            End If

            DBReadCondAlar.Close()

            'cmbTipoBurnOut()
            cmbTipoBurnOut.Items.Add("Off")
            cmbTipoBurnOut.Items.Add("Low")
            cmbTipoBurnOut.Items.Add("High")
            cmbTipoBurnOut.Items.Add("Low e High")

            'COMBOS DA TRANSMISSÃO DE RETRANSMISSÃO
            'cmbTRFaixa
            cmbTRFaixa.Items.Clear()
            ' The order of these items is what gives the index values used by the RTTYP encoding:
            ' index 0 is the first range and index 1 the second.
            cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa.Items.Add("4-20 mA/2-10 V")

            'cmbTRReferencia
            cmbTRReferencia.Items.Clear()
            cmbTRReferencia.Items.Add(GetStrings((18 + gintLanguage)))
            cmbTRReferencia.Items.Add(GetStrings((19 + gintLanguage)))

            ' The limit controls stay disabled until SubUpdateCtrlRetrans enables them.
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False

            dbConnstr.Close()

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message)
        Finally
            dbCMD.Dispose()
            dbConnstr.Dispose()
        End Try
        ' Turns on the configuration menu and toolbar entries, then the alarm-monitoring menu.
        ' Both calls sit outside the Try, so they run even when loading failed.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True) 'menu e toolbar ligados

        'liga botao de monitoracao de alarmes
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Loads the totalizer settings from the equipment's _Config table in Trab.mdb. A value of -1
    ''' means the mnemonic was not found, and the matching control is then left unchanged.
    ''' </summary>
    Public Sub Sub_UPDTotControlsWUI101T()


        Dim lngEqId As Integer = 0
        Dim strTabela As String = ""
        Dim pstrSQL As String = ""

        Sub_GetIDandNomeEqui(lngEqId, strTabela)

        Dim sngValue As Single
        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'ENABLE' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            ' Bit 0 takes priority over bit 1. For example, ENABLE = 3 selects optHabilitaTot, 2
            ' selects optDesabilitaTotDig, and 0 or 4 selects optDesabilitaTot.
            If (CLng(sngValue) And &H1) = &H1 Then
                optHabilitaTot.Checked = True
            ElseIf (CLng(sngValue) And &H2) = &H2 Then
                optDesabilitaTotDig.Checked = True
            Else
                optDesabilitaTot.Checked = True
            End If
        End If

        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'PREDET' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            ' Only bit 0 is tested: odd values select automatic preset and even values select
            ' manual.
            If (CLng(sngValue) And &H1) = &H1 Then
                optPreDeterAuto.Checked = True
            Else
                optPreDeterManual.Checked = True
            End If
        End If

        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'TOTCOUNT' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            nUD_TOT_COUNT.Value = CDec(sngValue)
        End If

        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'TOTTEMP' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            nUD_Tot_Tempo.Value = CDec(sngValue)
        End If

        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'RESET' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            ' The stored value is used directly as the list index, so it must fall within the
            ' items already in cbbResetaTot.
            cbbResetaTot.SelectedIndex = CInt(sngValue)
        End If

        'Ver saber se que condição é MODO COUNT ou TIME
        pstrSQL = "SELECT * FROM [" + strTabela + "_Config] WHERE Mnemonico = 'MODO' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQL, "Mnemonico")
        If sngValue <> -1 Then
            ' MODO 0 selects totalizer mode and 1 selects counter mode. Any other value leaves
            ' both radio buttons as they were.
            If sngValue = 0 Then
                optModoTotalizador.Checked = True
            ElseIf sngValue = 1 Then
                optModoContador.Checked = True
            End If
        End If
    End Sub

End Class
