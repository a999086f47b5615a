' Handles a device configuration form's setup and linearization tables, working against a
' per-equipment "<name>_Config" table in Trab.mdb whose name prefix comes from
' Mod_Comm.Sub_GetIDandNomeEqui before each database access. Alarm relay choices are decoded from
' the MASRL byte. The XS and RS grids are filled with 50 rows each, with stored unsigned 16-bit
' values turned into signed numbers, and FunBln_SaveDBGridValueLin writes them back in the reverse
' encoding. The decimal-point combo rescales the indication min/max spinners, which in turn bound
' the set-point spinners and drive Sub_AjustaMaxMinLin to clamp grid values. Several handlers mark
' the main form as modified through frmMain.Sub_IndicarMudanca when a file is open or saved.
Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

#Region "Função Desativa Menu Popup"
    ''' <summary>
    ''' Shows or hides all four XS context-menu items together: True shows every one of them and
    ''' False hides every one.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUpXS(ByVal pblnControl As Boolean)
        Dim r As Integer

        MnuWBT306_AddLineXS.Items("MnuAddLineDownXS").Visible = pblnControl
        MnuWBT306_AddLineXS.Items("MnuAddValorXS").Visible = pblnControl
        MnuWBT306_AddLineXS.Items("MnuDelLineXS").Visible = pblnControl
        MnuWBT306_AddLineXS.Items("MnuOrdenarCrescenteLIN_XS").Visible = pblnControl
    End Sub

    ''' <summary>
    ''' RS counterpart of the XS version, but it toggles only the single "add line down" item.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUpRS(ByVal pblnControl As Boolean)
        Dim r As Integer

        MnuWBT306_AddLineRS.Items("MnuAddLineDownRS").Visible = pblnControl
    End Sub
#End Region
#Region "Funçao Atualiza Grid Alarme"
    ''' <summary>
    ''' Reads the MASRL byte and splits it into two 2-bit fields: bits 0–1 pick the alarm 1 relay
    ''' and bits 2–3 the alarm 2 relay. Example: Valor = 9 (binary 1001) gives 9 And 3 = 1 for
    ''' cmbAl1Rele and (9 And 12) / 4 = 8 / 4 = 2 for cmbAl2Rele.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeWBT306()
        Dim logico As String = ""
        Dim i As Integer = 0
        Dim MyRec2 As DAO.Recordset
        Dim MyRecNew As DAO.Recordset
        Dim rcd As Integer = 0
        Dim rowCont As Integer = 0
        Dim id As String = ""
        Dim wval3 As Integer = 0
        Dim phrase As String = ""
        Dim valueCmbAl1Rele As String = ""
        Dim valueCmbAl2Rele As String = ""
        Dim data As Byte = 0

        rowCont = 16

        ' Any runtime error from here on jumps to the label at the end, which shows a message and
        ' releases the reader, command and connection.
        On Error GoTo Err_dgViewConfigVarAnalog_CellValueChanged

        Dim sqlConnection1 As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim ConnectionState As ConnectionState

        sqlConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " + Mod_General.gstrAppPathDB + "Trab.mdb"
        ' The state is captured before Open, so the error handler can tell whether this method
        ' opened the connection itself.
        ConnectionState = sqlConnection1.State
        If sqlConnection1.State = ConnectionState.Closed Then
            sqlConnection1.Open()
        End If

        cmd.Connection = sqlConnection1

        'Carrega o ID do Equipamento Aberto do DB Principal para Conectar ao DB Temporário.
        Dim gintFileNumber As Integer = 0
        Dim gstrFileName As String = ""

        ' Both arguments are filled by reference. The name becomes the table prefix, so MASRL is
        ' read from "<name>_Config".
        Call Mod_Comm.Sub_GetIDandNomeEqui(gintFileNumber, gstrFileName)

        Dim SQLString As String = "SELECT * FROM [" + gstrFileName + "_Config] WHERE Mnemonico =  'MASRL' ;"

        cmd.CommandText = SQLString

        reader = cmd.ExecuteReader

        ' The result of Read is not tested. If no MASRL row exists, accessing Valor fails and
        ' control passes to the error handler.
        reader.Read()

        ' When Valor is null, both relay texts fall back to string 89 and the two combos keep
        ' their current selection.
        If Not IsDBNull(reader.Item("Valor")) Then

            ' The conversion to Byte raises an error for values outside 0–255, which routes to the
            ' error handler.
            data = CType(reader.Item("Valor"), Byte)

            ' A field value of 3 matches no Case, so the text stays empty. The combo index is
            ' still set to 3.
            Select Case (data And &H3)
                Case 0
                    valueCmbAl1Rele = GetStrings(89 + gintLanguage) 'wbt306
                Case 1
                    valueCmbAl1Rele = GetStrings(90 + gintLanguage) 'wbt306
                Case 2
                    valueCmbAl1Rele = GetStrings(91 + gintLanguage) 'wbt306
            End Select

            cmbAl1Rele.SelectedIndex = (data And &H3)

            ' "/" is floating division, but the masked value is always 0, 4, 8 or 12, so the
            ' quotient is exactly 0–3.
            Select Case ((data And &HC) / 4)
                Case 0
                    valueCmbAl2Rele = GetStrings(89 + gintLanguage) 'wbt306
                Case 1
                    valueCmbAl2Rele = GetStrings(90 + gintLanguage) 'wbt306
                Case 2
                    valueCmbAl2Rele = GetStrings(91 + gintLanguage) 'wbt306
            End Select

            cmbAl2Rele.SelectedIndex = ((data And &HC) / 4)
        Else
            valueCmbAl1Rele = GetStrings(89 + gintLanguage) 'wbt306
            valueCmbAl2Rele = GetStrings(89 + gintLanguage) 'wbt306
        End If

        ' The reader is closed before the connection that it reads from.
        reader.Close()
        sqlConnection1.Close()
        sqlConnection1.Dispose()
        cmd.Dispose()

        Exit Sub

' Error path: it shows a generic message and then cleans up whatever objects exist.
Err_dgViewConfigVarAnalog_CellValueChanged:
        MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        If reader IsNot Nothing Then reader.Close()
        cmd.Dispose()
        ' Closes the connection only when it was closed before this method opened it.
        If ConnectionState = ConnectionState.Closed Then sqlConnection1.Close()
        sqlConnection1.Dispose()
    End Sub
#End Region
#Region "Sub_PopulateGridLin"
    ''' <summary>
    ''' Clears both linearization grids and rebuilds 50 rows in each. Every row needs four lookups:
    ''' LINIXS and LINOXS feed dgViewLinXS, and LINIRS and LINORS feed dgViewLinRS. A lookup result
    ''' of -1 is treated as no value and shown as 0.
    ''' </summary>
    Sub Sub_PopulateGridLin()
        Dim strSQL As String
        Dim mstrMnemonicoAnalog As String = ""
        Dim mstrMnemonicoAnalogOXS As String = ""
        Dim mstrMnemonicoAnalogIRS As String = ""
        Dim mstrMnemonicoAnalogORS As String = ""
        Dim valLoadXSI As Single = 0
        Dim valLoadRSI As Single = 0
        Dim valLoadXSO As Single = 0
        Dim valLoadRSO As Single = 0
        Dim valLoadXSRatio As Single = 0
        Dim fintFileNumber As Integer = 0
        Dim fstrFileName As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(fintFileNumber, fstrFileName)

        dgViewLinXS.Rows.Clear()
        dgViewLinRS.Rows.Clear()

        ' i is both the row number shown in column 0 and the numeric suffix of all four mnemonics
        ' for that row.
        For i As Byte = 1 To 50

            ' The suffix is padded to two digits: i = 7 gives "LINIXS07" and i = 12 gives
            ' "LINIXS12".
            If i < 10 Then
                mstrMnemonicoAnalog = "LINIXS0" & CStr(i)
            Else
                mstrMnemonicoAnalog = "LINIXS" & CStr(i)
            End If

            strSQL = "SELECT * FROM [" & fstrFileName & "_Config] WHERE Mnemonico = '" & mstrMnemonicoAnalog & "' ;"
            ' The value is looked up by mnemonic in the equipment's _Config table of Trab.mdb.
            valLoadXSRatio = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If valLoadXSRatio <> -1 Then
                ' Decodes a two's-complement 16-bit value: a stored 65000 becomes -(65536 - 65000)
                ' = -536. Exactly 32768 is not greater than 32768, so it stays positive.
                If valLoadXSRatio > 32768 Then
                    valLoadXSRatio = -1 * (65536 - valLoadXSRatio)
                Else
                    Try
                        valLoadXSRatio = valLoadXSRatio
                    Catch ex As Exception
                        valLoadXSRatio = 0
                    End Try
                End If
                valLoadXSI = valLoadXSRatio
            Else
                valLoadXSI = 0 * 1
            End If

            If i < 10 Then
                mstrMnemonicoAnalogOXS = "LINOXS0" & CStr(i)
            Else
                mstrMnemonicoAnalogOXS = "LINOXS" & CStr(i)
            End If

            strSQL = "SELECT * FROM [" & fstrFileName & "_Config] WHERE Mnemonico = '" & mstrMnemonicoAnalogOXS & "' ;"
            valLoadXSRatio = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If valLoadXSRatio <> -1 Then
                If valLoadXSRatio > 32768 Then
                    valLoadXSRatio = -1 * (65536 - valLoadXSRatio)
                Else
                    Try
                        valLoadXSRatio = valLoadXSRatio
                    Catch ex As Exception
                        valLoadXSRatio = 0
                    End Try
                End If
                valLoadXSO = valLoadXSRatio
            Else
                valLoadXSO = 0 * 1
            End If

            ' Column order is the row number, then the LINI value, then the LINO value.
            ' FunBln_SaveDBGridValueLin reads the columns back in this same order.
            Dim rowXS As String() = New String() {CStr(i), CStr(valLoadXSI), CStr(valLoadXSO)}

            dgViewLinXS.Rows.Add(rowXS)

            ' The same lookup and sign decoding repeats for the RS grid, using the LINIRS and
            ' LINORS mnemonics.
            If i < 10 Then
                mstrMnemonicoAnalogIRS = "LINIRS0" & CStr(i)
            Else
                mstrMnemonicoAnalogIRS = "LINIRS" & CStr(i)
            End If

            strSQL = "SELECT * FROM [" & fstrFileName & "_Config] WHERE Mnemonico = '" & mstrMnemonicoAnalogIRS & "' ;"
            valLoadXSRatio = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If valLoadXSRatio <> -1 Then
                If valLoadXSRatio > 32768 Then
                    valLoadXSRatio = -1 * (65536 - valLoadXSRatio)
                Else
                    Try
                        valLoadXSRatio = valLoadXSRatio
                    Catch ex As Exception
                        valLoadXSRatio = 0
                    End Try
                End If
                valLoadRSI = valLoadXSRatio
            Else
                valLoadRSI = 0 * 1
            End If

            If i < 10 Then
                mstrMnemonicoAnalogORS = "LINORS0" & CStr(i)
            Else
                mstrMnemonicoAnalogORS = "LINORS" & CStr(i)
            End If

            strSQL = "SELECT * FROM [" & fstrFileName & "_Config] WHERE Mnemonico = '" & mstrMnemonicoAnalogORS & "' ;"
            valLoadXSRatio = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If valLoadXSRatio <> -1 Then
                If valLoadXSRatio > 32768 Then
                    valLoadXSRatio = -1 * (65536 - valLoadXSRatio)
                Else
                    Try
                        valLoadXSRatio = valLoadXSRatio
                    Catch ex As Exception
                        valLoadXSRatio = 0
                    End Try
                End If
                valLoadRSO = valLoadXSRatio
            Else
                valLoadRSO = 0 * 1
            End If

            Dim rowRS As String() = New String() {CStr(i), CStr(valLoadRSI), CStr(valLoadRSO)}

            dgViewLinRS.Rows.Add(rowRS)

        Next
    End Sub
#End Region
#Region "Sub_GridSaveDBValueLin"
    ''' <summary>
    ''' Writes every row of both grids back to the database, mirroring Sub_PopulateGridLin. Negative
    ''' values are stored as 65536 + value, so -536 is saved as 65000. A failed update does not stop
    ''' the loops, and the result is True only if every update returned a positive count.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean
        Dim rst As Boolean = True
        Dim strSQL As String
        Dim valLoad As Single = 0
        Dim gintFileNumber As Integer = 0
        Dim gstrFileName As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(gintFileNumber, gstrFileName)
        ' The mnemonic suffix comes from column 0, while the padding is decided by the loop
        ' position. The two agree because Sub_PopulateGridLin writes i into column 0: row 7 gives
        ' "LINIXS0" + "7".
        For i As Byte = 1 To dgViewLinXS.Rows.Count
            Dim mstrMnemonico As String = ""
            Dim mstrMnemonicoOXS As String = ""
            If i < 10 Then
                mstrMnemonico = "LINIXS0" + CStr(dgViewLinXS.Rows(i - 1).Cells(0).Value)
                mstrMnemonicoOXS = "LINOXS0" + CStr(dgViewLinXS.Rows(i - 1).Cells(0).Value)
            Else
                mstrMnemonico = "LINIXS" + CStr(dgViewLinXS.Rows(i - 1).Cells(0).Value)
                mstrMnemonicoOXS = "LINOXS" + CStr(dgViewLinXS.Rows(i - 1).Cells(0).Value)
            End If
            Dim valIXS As Single = CSng(dgViewLinXS.Rows(i - 1).Cells(1).Value)
            Dim valOXS As Single = CSng(dgViewLinXS.Rows(i - 1).Cells(2).Value)

            ' Inverse of the decode in Sub_PopulateGridLin: -1 becomes 65536 - 1 = 65535.
            If valIXS < 0 Then
                valIXS = 65536 - (valIXS * -1)
            End If

            ' The empty Then branch means any positive return counts as success, while zero or
            ' less clears the overall result.
            If MDBFunInt_UpdateConfigWBT306(mstrMnemonico, valIXS) > 0 Then
            Else
                rst = False
            End If

            If valOXS < 0 Then
                valOXS = 65536 - (valOXS * -1)
            End If

            If MDBFunInt_UpdateConfigWBT306(mstrMnemonicoOXS, valOXS) > 0 Then
            Else
                rst = False
            End If
        Next

        ' The RS grid goes through the same encoding and update steps as the XS grid above.
        For i As Byte = 1 To dgViewLinRS.Rows.Count
            Dim mstrMnemonico As String = ""
            Dim mstrMnemonicoORS As String = ""

            If i < 10 Then
                mstrMnemonico = "LINIRS0" + CStr(dgViewLinRS.Rows(i - 1).Cells(0).Value)
                mstrMnemonicoORS = "LINORS0" + CStr(dgViewLinRS.Rows(i - 1).Cells(0).Value)
            Else
                mstrMnemonico = "LINIRS" + CStr(dgViewLinRS.Rows(i - 1).Cells(0).Value)
                mstrMnemonicoORS = "LINORS" + CStr(dgViewLinRS.Rows(i - 1).Cells(0).Value)
            End If

            Dim valIRS As Single = CSng(dgViewLinRS.Rows(i - 1).Cells(1).Value)
            Dim valORS As Single = CSng(dgViewLinRS.Rows(i - 1).Cells(2).Value)

            If valIRS < 0 Then
                valIRS = 65536 - (valIRS * -1)
            End If

            If MDBFunInt_UpdateConfigWBT306(mstrMnemonico, valIRS) > 0 Then
            Else
                rst = False
            End If

            If valORS < 0 Then
                valORS = 65536 - (valORS * -1)
            End If

            If MDBFunInt_UpdateConfigWBT306(mstrMnemonicoORS, valORS) > 0 Then
            Else
                rst = False
            End If
        Next
        Return rst
    End Function
#End Region
#Region "Sub_GetSaveConfigurationToDB"
    ''' <summary>
    ''' Saves the configuration before closing. The save result is not checked, so the form closes
    ''' either way.
    ''' </summary>
    Private Sub cmdfechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        FunBlnSalvarConfigDB_WBT306()
        Me.Close()
    End Sub
#End Region

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Overwrites the typed character, so keystrokes cannot edit the combo's text and selection
    ''' only happens through the list.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Walks dgViewLinXS and forces column 2 into range. On alternate rows the range is the given
    ''' max/min. On the other rows it is a fixed range chosen by fintPDecimal, which is also written
    ''' into columns 3 and 4. An out-of-range value is replaced by the lower bound, not the nearer
    ''' one. One warning is shown if anything changed.
    ''' </summary>
    Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)
        Dim blnHouveAcerto As Boolean = False

        psngMax = Math.Round(psngMax, fintPDecimal)   'Redefinimos esse ponto decimal em apenas duas casas para que < 3 (X) =< 3,< 3(X). porém 3.01 em função do maximo de 3 se tornava 3,01 nesses casos seta-se maximo para 3. 
        psngMin = Math.Round(psngMin, fintPDecimal)

        Dim CurrentRowCount As Integer = dgViewLinXS.Rows.Count
        For i As Integer = 1 To CurrentRowCount
            Dim linXS As Single = dgViewLinXS.Rows(i - 1).Cells(2).Value
            Dim indMin As Single = nUpDowIndMin.Value
            Dim indMax As Single = nUpDowIndMax.Value

            ' i is 1-based, so this branch takes grid rows 0, 2, 4 and so on.
            If ((i Mod 2) <> 0) Then  'linha par o valor do valor máximo é verificado
                If ((linXS > psngMax) Or (linXS < psngMin)) Then
                    blnHouveAcerto = True
                    ' Example with max 100 and min 0: a value of 150 becomes 0, not 100.
                    linXS = psngMin
                End If
                ' The flag is set to True before each write and reset to False only after a pass
                ' that adjusted a value.
                fblnCameFromAjustaMaxMinLin = True
                dgViewLinXS.Rows(i - 1).Cells(2).Value = linXS
            Else
                ' If fintPDecimal is outside 0–3, no Case below applies and the bounds stay as
                ' read from columns 3 and 4.
                Dim linRS As Single = dgViewLinXS.Rows(i - 1).Cells(3).Value
                Dim linRig As Single = dgViewLinXS.Rows(i - 1).Cells(4).Value

                Dim sRefFonte As String = ""

                ' The fixed range for each decimal-point setting: 0 gives ±30000, 1 gives ±3000, 2
                ' gives ±300 and 3 gives ±30.
                Select Case fintPDecimal
                    Case 0
                        linRS = -30000
                        linRig = 30000
                        sRefFonte = ""
                    Case 1
                        linRS = -3000
                        linRig = 3000
                        sRefFonte = ".0"
                    Case 2
                        linRS = -300
                        linRig = 300
                        sRefFonte = ".00"
                    Case 3
                        linRS = -30
                        linRig = 30
                        sRefFonte = ".000"
                End Select

                ' Example with fintPDecimal = 1: the range is -3000 to 3000, so 3500 becomes
                ' -3000.
                If ((linXS > linRig) Or (linXS < linRS)) Then
                    blnHouveAcerto = True
                    linXS = linRS
                End If

                fblnCameFromAjustaMaxMinLin = True
                dgViewLinXS.Rows(i - 1).Cells(3).Value = linRS
                dgViewLinXS.Rows(i - 1).Cells(4).Value = linRig
                dgViewLinXS.Refresh()
                dgViewLinXS.Rows(i - 1).Cells(2).Value = linXS
            End If
        Next
        ' The message is shown once, after all rows are processed, and only when at least one
        ' value was replaced.
        If blnHouveAcerto Then
            fblnCameFromAjustaMaxMinLin = False
            MsgBox(GetStrings(522 + gintLanguage), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Maps the decimal-point choice to a divisor of 1, 10, 100 or 1000. The spinner range becomes
    ''' ±30000 divided by the divisor, and the increment becomes 1 divided by the divisor. Example
    ''' with Dois: divisor 100, range -300 to 300, increment 0.01 and 2 decimal places. Both
    ''' indication spinners are reconfigured the same way.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim maximo As Integer = 0
        Dim minimo As Integer = 0
        Dim MyRec As DAO.Recordset
        Dim valorDoEnterLin As String = ""
        ' The base range is divided by the divisor in each case below.
        Dim mdblMax As Integer = 30000
        Dim mdblMin As Integer = -30000
        Dim ms As Single = 0
        Dim mintPDecimal As Integer = 0
        Dim mdbldiviso As Integer = 0
        Dim fintFileNumber As Integer = 0
        Dim fstrFileName As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(fintFileNumber, fstrFileName)

        Try
            Select Case cmbPontoDecimal.SelectedIndex
                Case indexsPointKepFormat.Zero
                    mdbldiviso = 1
                    mdblMax = mdblMax / mdbldiviso
                    mdblMin = mdblMin / mdbldiviso
                    ms = 1 / mdbldiviso
                    mintPDecimal = 0
                Case indexsPointKepFormat.Um
                    mdbldiviso = 10
                    mdblMax = mdblMax / mdbldiviso
                    mdblMin = mdblMin / mdbldiviso
                    ms = 1 / mdbldiviso
                    mintPDecimal = 1
                Case indexsPointKepFormat.Dois
                    mdbldiviso = 100
                    mdblMax = mdblMax / mdbldiviso
                    mdblMin = mdblMin / mdbldiviso
                    ms = 1 / mdbldiviso
                    mintPDecimal = 2
                Case indexsPointKepFormat.Tres
                    mdbldiviso = 1000
                    mdblMax = mdblMax / mdbldiviso
                    mdblMin = mdblMin / mdbldiviso
                    ms = 1 / mdbldiviso
                    mintPDecimal = 3
            End Select

            ' The digits stay and only the decimal point moves, from the previous setting: going
            ' from 0 to 2 decimals turns 1234 into 12.34, and from 1 to 2 turns 123.4 into 12.34.
            Dim decIndMax As Decimal = nUpDowIndMax.Value * CDec(10 ^ nUpDowIndMax.DecimalPlaces) / mdbldiviso
            Dim decIndMin As Decimal = nUpDowIndMin.Value * CDec(10 ^ nUpDowIndMin.DecimalPlaces) / mdbldiviso
            ' Both new values are computed above while DecimalPlaces still holds the old setting,
            ' which they need as a multiplier. Maximum and Minimum are set before Value so the new
            ' value falls inside the new range.
            nUpDowIndMax.Increment = ms
            nUpDowIndMax.DecimalPlaces = mintPDecimal
            nUpDowIndMax.Maximum = mdblMax
            nUpDowIndMax.Minimum = mdblMin
            nUpDowIndMax.Value = decIndMax
            nUpDowIndMin.Increment = ms
            nUpDowIndMin.DecimalPlaces = mintPDecimal
            nUpDowIndMin.Maximum = mdblMax
            nUpDowIndMin.Minimum = mdblMin
            nUpDowIndMin.Value = decIndMin
            ' A decimal-point change counts as an edit only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        Catch ex As Exception
            ' Errors are only printed to debug output, so the spinners may be left partly
            ' reconfigured.
            Debug.Print("cmbPontoDecimal_SelectedIndexChanged. " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' When alarm 1 uses variable index 5, both set-point spinners take the indication range, then
    ''' the linearization grid is clamped to it. The range is built in whichever order keeps Minimum
    ''' at or below Maximum.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cmbVarAlarm1.SelectedIndex = 5 Then
            ' Example: indication max 10 and min 50 give set points a range of 10 to 50.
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
            Sub_AjustaMaxMinLin(CSng(nUpDowIndMax.Value), CSng(nUpDowIndMin.Value))
        End If
    End Sub

    ''' <summary>
    ''' Like the max version, but it applies the range without checking the alarm variable. It also
    ''' copies the minimum into row 0's ColValor cell so the first table row matches the indication
    ''' minimum.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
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
        Sub_AjustaMaxMinLin(CSng(nUpDowIndMax.Value), CSng(nUpDowIndMin.Value))
        'Sincronismo com tabela.
        If dgViewLinXS.Rows.Count > 0 Then
            dgViewLinXS.Rows(0).Cells("ColValor").Value = nUpDowIndMin.Value
        End If
    End Sub

    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Index 1 enables manual low/high entry. Any other index disables it and, when retransmission
    ''' variable index 5 is selected, copies range, decimals and value from the indication spinners.
    ''' Afterwards the stored TRET value is compared with the two combos to decide whether to mark a
    ''' change.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRReferencia1.SelectedIndexChanged
        Dim mValReferencia As Integer = 0
        Dim mValFaixa As Integer = 0
        If cmbTRReferencia1.SelectedIndex = 1 Then
            nUDLowR1.Enabled = True
            nUDHighR1.Enabled = True
        Else
            nUDLowR1.Enabled = False
            nUDHighR1.Enabled = False
            If cmbVarRetr1.SelectedIndex = 5 Then
                nUDLowR1.Maximum = nUpDowIndMin.Maximum
                nUDLowR1.Minimum = nUpDowIndMin.Minimum
                ' Range and decimals are copied before Value so the copied value fits the target
                ' spinner.
                nUDLowR1.DecimalPlaces = nUpDowIndMin.DecimalPlaces
                nUDLowR1.Value = nUpDowIndMin.Value
                nUDHighR1.Maximum = nUpDowIndMax.Maximum
                nUDHighR1.Minimum = nUpDowIndMax.Minimum
                nUDHighR1.DecimalPlaces = nUpDowIndMax.DecimalPlaces
                nUDHighR1.Value = nUpDowIndMax.Value
            End If
        End If

        Dim strSQL As String
        Dim wval3 As Integer
        Dim fintFileNumber As Integer = 0
        Dim fstrFileName As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(fintFileNumber, fstrFileName)

        strSQL = "SELECT * FROM [" & fstrFileName & "_Config] WHERE Mnemonico = 'TRET' ;"

        ' The Single result is stored in an Integer. A -1 (no value) matches no branch below, so
        ' both expected indices stay 0.
        wval3 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        ' Only a selection made while this combo has focus can mark the file as modified, so
        ' changes made with focus elsewhere do not.
        If cmbTRReferencia1.Focused Then

            ' TRET packs faixa in bit 1 and referência in bit 0: a value of 2 means faixa 1 and
            ' referência 0, and 3 means both are 1.
            If wval3 = 0 Then
                mValFaixa = 0
                mValReferencia = 0
            ElseIf wval3 = 1 Then
                mValFaixa = 0
                mValReferencia = 1
            ElseIf wval3 = 2 Then
                mValFaixa = 1
                mValReferencia = 0
            ElseIf wval3 = 3 Then
                mValFaixa = 1
                mValReferencia = 1
            End If
            If cmbTRFaixa1.SelectedIndex <> mValFaixa Or cmbTRReferencia1.SelectedIndex <> mValReferencia Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps nUDLowR1 within ±30000. An out-of-range value triggers message 225 and a reset to 0.
    ''' The reset raises ValueChanged again, but 0 passes the check.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDLowR1.ValueChanged
        Dim mValor As Single = nUDLowR1.Value
        If mValor <= 30000 And mValor >= -30000 Then
            'rotina setado com ok
        Else
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            nUDLowR1.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Keeps nUDHighR1 within ±30000. An out-of-range value triggers message 226 and a reset to the
    ''' current indication minimum.
    ''' </summary>
    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHighR1.ValueChanged
        Dim mValor As Single = nUDHighR1.Value
        If mValor <= 30000 And mValor >= -30000 Then
            'rotina setado com ok
        Else
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            nUDHighR1.Value = nUpDowIndMin.Value
        End If
    End Sub

    Private Sub frmWBT306_Config_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    ''' <summary>
    ''' Each alarm is checked separately: set point 1 follows the indication range only when alarm 1
    ''' uses variable index 5, and set point 2 only when alarm 2 does. Minimum and Maximum are
    ''' ordered as in the other handlers.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        If cmbVarAlarm1.SelectedIndex = 5 Then
            If nUpDowIndMax.Value < nUpDowIndMin.Value Then
                nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
                nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            Else
                nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
                nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            End If
        End If
        If cmbVarAlarm2.SelectedIndex = 5 Then
            If nUpDowIndMax.Value < nUpDowIndMin.Value Then
                nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
                nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
            Else
                nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
                nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same set-point range update as the minimum handler, run when the indication maximum changes.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        If cmbVarAlarm1.SelectedIndex = 5 Then
            If nUpDowIndMax.Value < nUpDowIndMin.Value Then
                nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
                nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            Else
                nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
                nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            End If
        End If
        If cmbVarAlarm2.SelectedIndex = 5 Then
            If nUpDowIndMax.Value < nUpDowIndMin.Value Then
                nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
                nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
            Else
                nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
                nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
            End If
        End If
    End Sub

    Private Sub dgViewLinXS_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgViewLinXS.CellMouseDown

    End Sub

    ''' <summary>
    ''' Validates edits in the XS grid's data columns, since column 0 holds the row number. A
    ''' non-numeric entry shows message 523, resets the cell to 0 and selects it. A value outside
    ''' ±30000 is reset to 0. An accepted value is rounded to the selected decimal places, so with
    ''' index 2, 12.3456 becomes 12.35.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinXS.CellValueChanged
        Dim valor As Single

        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLinXS.Refresh()
            ' The combo's index is used directly as the number of decimal places to round to.
            Dim pDecimal As Integer = cmbPontoDecimal.SelectedIndex

            If Not IsNumeric(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical) 'wbt306
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            Else
                valor = CSng(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

                Dim mValMin As Single = 0
                Dim mValMax As Single = 0

                ' Both branches use the same bounds, so every data column is limited to -30000
                ' through 30000.
                If e.ColumnIndex = 1 Then
                    mValMin = -30000
                    mValMax = 30000
                Else
                    mValMin = -30000
                    mValMax = 30000
                End If

                ' Resetting the cell to 0 raises this handler again. The second pass accepts 0 and
                ' stops there.
                If (valor > mValMax) Or (valor < mValMin) Then
                    MsgBox(GetStrings(524 + gintLanguage) & " " & dgViewLinXS.Rows(e.RowIndex).Cells(0).Value & " " & GetStrings(524 + gintLanguage), MsgBoxStyle.Critical) 'wbt306
                    dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                    Exit Sub
                Else
                    ' The rounded value is written back to the same cell.
                    ' Mono raises CellValueChanged for every write, equal or not: write back only a changed value.
                    If Not Object.Equals(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Math.Round(valor, pDecimal)) Then dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(valor, pDecimal)
                End If
            End If
        End If
    End Sub

End Class
