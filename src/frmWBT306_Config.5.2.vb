' Edits a device configuration that is kept in the Jet database Trab.mdb, in a table named after
' the current equipment with the suffix _Config, where each row is looked up by its Mnemonico
' column. Relay assignments are unpacked from one stored byte into two combos, and two 50-point
' linearization tables are loaded into the grids dgViewLinXS and dgViewLinRS. Grid edits are
' checked and rounded, and a later save writes the grids back with negative numbers stored as
' 16-bit two's complement. Changing the decimal-place combo rescales the indication limits, and
' those limits in turn bound the alarm setpoints and the linearization outputs. Changes made
' through the form are flagged to frmMain through gobjFileStatus.
Imports System
Imports System.Data
Imports System.Data.OleDb

Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    'mudança do ponto decimal das linearizações

#Region "sub"
    ''' <summary>
    ''' Reads the MASRL byte and splits it into two 2-bit fields: bits 0-1 select the relay for
    ''' alarm 1 and bits 2-3 select the relay for alarm 2. For example, 9 (binary 1001) gives index
    ''' 1 for cmbAl1Rele and index 2 for cmbAl2Rele. A null Valor leaves both combos as they were.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeWBT306()
        On Error GoTo errSQL
        Dim xconnAux As OleDbConnection
        Dim objCmdAux As OleDbCommand
        Dim strSQL As String
        Dim enumEstado As ConnectionState

        Dim xDr As OleDbDataReader   'cria um novo DtaReader
        Dim X As Byte

        xconnAux = New OleDbConnection
        objCmdAux = New OleDbCommand
        ' gstrAppPathDB is joined directly to the file name, so it must already end with a path
        ' separator.
        xconnAux.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

        ' The state is captured before Open so the error handler can tell whether this routine is
        ' the one that opened the connection.
        enumEstado = xconnAux.State
        If xconnAux.State = ConnectionState.Closed Then
            xconnAux.Open()
        End If
        objCmdAux.Connection = xconnAux
        'carrega o ultimo valor
        Dim intID As Integer = 0
        Dim strEq As String = ""
        Call Sub_GetIDandNomeEqui(intID, strEq)

        ' Only the first row returned by the reader is used, and there is one reader per call.
        strSQL = "SELECT * FROM [" & strEq & "_Config] WHERE Mnemonico =  'MASRL' ;"
        objCmdAux.CommandText = strSQL
        xDr = objCmdAux.ExecuteReader
        xDr.Read()
        If IsDBNull((xDr.Item("Valor"))) = False Then

            X = CByte(xDr.Item("Valor"))

            Dim Y As Byte
            Y = CByte(X And 3)
            If Y = 0 Then
                GetStrings(89 + gintLanguage)
            ElseIf Y = 1 Then
                GetStrings(90 + gintLanguage)
            ElseIf Y = 2 Then
                GetStrings(91 + gintLanguage)
            End If
            Me.cmbAl1Rele.SelectedIndex = Y

            ' X And 12 is always a multiple of 4, so dividing by 4 is exact and shifts bits 2-3
            ' down to 0-3 before CByte.
            Y = CByte(((X And 12) / 4))
            If Y = 0 Then
                GetStrings(89 + gintLanguage)
            ElseIf Y = 1 Then
                GetStrings(90 + gintLanguage)
            ElseIf Y = 2 Then
                GetStrings(91 + gintLanguage)
            End If
            Me.cmbAl2Rele.SelectedIndex = Y
        Else
            GetStrings(89 + gintLanguage)
            GetStrings(89 + gintLanguage)
        End If
        xDr.Close()
        xconnAux.Close()
        xconnAux.Dispose()
        objCmdAux.Dispose()
        Exit Sub
' Any failure above lands here, and the handler releases whatever the routine had created by then.
errSQL:
        MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        If Not IsNothing(xDr) Then xDr.Close()
        objCmdAux.Dispose()
        If enumEstado = ConnectionState.Closed Then
            xconnAux.Close()
        End If
        xconnAux.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Rebuilds both grids from scratch with one row per point, 1 to 50. Each row holds the point
    ''' number, its input and its output, and each value is fetched with its own database query.
    ''' </summary>
    Public Sub Sub_PopulateGridLin()
        Dim strSql As String = ""
        Dim strFieldIXS As String = ""
        Dim strFieldOXS As String = ""
        Dim strFieldIRS As String = ""
        Dim strFieldORS As String = ""
        Dim sngOXS As Single = 0
        Dim sngIXS As Single = 0
        Dim sngIRS As Single = 0
        Dim sngORS As Single = 0
        Dim sng As Single = 0
        Dim X As Integer = 0
        Dim strEq As String = ""
        Call Sub_GetIDandNomeEqui(X, strEq)
        'limpa as tabelas pra popular
        dgViewLinXS.Rows.Clear()
        dgViewLinRS.Rows.Clear()
        'x é o indice para o gride e representa o ponto da linearização
        Dim i As Byte
        For i = 1 To 50
            'IXS
            If i < 10 Then
                ' Points below 10 are padded to two digits, so point 5 reads LINIXS05 and point 12
                ' reads LINIXS12. The save routine builds the same names.
                strFieldIXS = "LINIXS0" & i
            Else
                strFieldIXS = "LINIXS" & i
            End If
            strSql = "SELECT * FROM [" & strEq & "_Config] WHERE Mnemonico = '" & strFieldIXS & "' ;"
            ' A result of -1 is treated as a missing entry and shown as 0.
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sng <> -1 Then
                ' Stored values are unsigned 16-bit, and anything above 32768 is read back as
                ' negative. For example, 65526 becomes -(65536-65526) = -10, while 32768 itself
                ' stays positive.
                If sng > 32768 Then
                    sng = (-1 * (65536 - sng))
                Else
                    Try
                        sng = CSng(sng)
                    Catch ex As Exception
                        sng = 0
                    End Try
                End If
                sngIXS = sng
            Else
                sngIXS = 0
            End If

            'OXS
            If i < 10 Then
                strFieldOXS = "LINOXS0" & i
            Else
                strFieldOXS = "LINOXS" & i
            End If
            strSql = "SELECT * FROM [" & strEq & "_Config] WHERE Mnemonico = '" & strFieldOXS & "' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    sng = (-1 * (65536 - sng))
                Else
                    Try
                        sng = CSng(sng)
                    Catch ex As Exception
                        sng = 0
                    End Try
                End If
                sngOXS = sng
            Else
                sngOXS = 0
            End If

#Region "saida externa"
            ' The point number goes in column 0, and the save routine later rebuilds the mnemonic
            ' names from that column.
            Dim strArrayIXS() As String = {CStr(i), CStr(sngIXS), CStr(sngOXS)}
            dgViewLinXS.Rows.Add(strArrayIXS)
#End Region

            'IRS
            If i < 10 Then
                strFieldIRS = "LINIRS0" & i
            Else
                strFieldIRS = "LINIRS" & i
            End If
            strSql = "SELECT * FROM [" & strEq & "_Config] WHERE Mnemonico = '" & strFieldIRS & "' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    sng = (-1 * (65536 - sng))
                Else
                    Try
                        sng = CSng(sng)
                    Catch ex As Exception
                        sng = 0
                    End Try
                End If
                sngIRS = sng
            Else
                sngIRS = 0
            End If

            'ORS
            If i < 10 Then
                strFieldORS = "LINORS0" & i
            Else
                strFieldORS = "LINORS" & i
            End If
            strSql = "SELECT * FROM [" & strEq & "_Config] WHERE Mnemonico = '" & strFieldORS & "' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    sng = (-1 * (65536 - sng))
                Else
                    Try
                        sng = CSng(sng)
                    Catch ex As Exception
                        sng = 0
                    End Try
                End If
                sngORS = sng
            Else
                sngORS = 0
            End If

#Region "saida remota"
            Dim strArrayIRS() As String = {CStr(i), CStr(sngIRS), CStr(sngORS)}
            dgViewLinRS.Rows.Add(strArrayIRS)
#End Region
        Next
    End Sub

    ''' <summary>
    ''' Writes every row of both grids back as mnemonic/value pairs. Any update that reports zero or
    ''' fewer affected rows makes the result False, but the remaining points are still written.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean
        Dim blnRetval As Boolean = True
        Dim X As Integer = 0
        Dim strEq As String = ""
        Call Sub_GetIDandNomeEqui(X, strEq)

        'saidas externas
        For i As Byte = 1 To CByte(dgViewLinXS.Rows.Count)
            Dim strFieldINA As String = ""
            Dim strFieldONA As String = ""

            If i < 10 Then
                ' The zero padding depends on the row position i, while the number itself comes
                ' from cell 0. The names therefore match the ones read in Sub_PopulateGridLin only
                ' while the rows stay in the order that routine added them.
                strFieldINA = "LINIXS0" & dgViewLinXS.Rows(i - 1).Cells(0).Value
                strFieldONA = "LINOXS0" & dgViewLinXS.Rows(i - 1).Cells(0).Value
            Else
                strFieldINA = "LINIXS" & dgViewLinXS.Rows(i - 1).Cells(0).Value
                strFieldONA = "LINOXS" & dgViewLinXS.Rows(i - 1).Cells(0).Value
            End If
            Dim sngINA As Single = CSng(dgViewLinXS.Rows(i - 1).Cells(1).Value)
            Dim sngONA As Single = CSng(dgViewLinXS.Rows(i - 1).Cells(2).Value)
            ' This reverses the decoding done when reading: -10 is stored as 65536-10 = 65526.
            If sngINA < 0 Then
                sngINA = 65536 - (sngINA * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306(strFieldINA, sngINA) <= 0 Then
                blnRetval = False
            End If
            If sngONA < 0 Then
                sngONA = 65536 - (sngONA * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306(strFieldONA, sngONA) <= 0 Then
                blnRetval = False
            End If
        Next
        'saidas remotas
        For i As Byte = 1 To CByte(dgViewLinRS.Rows.Count)
            Dim strFieldINA As String = ""
            Dim strFieldONA As String = ""

            If i < 10 Then
                strFieldINA = "LINIRS0" & dgViewLinRS.Rows(i - 1).Cells(0).Value
                strFieldONA = "LINORS0" & dgViewLinRS.Rows(i - 1).Cells(0).Value
            Else
                strFieldINA = "LINIRS" & dgViewLinRS.Rows(i - 1).Cells(0).Value
                strFieldONA = "LINORS" & dgViewLinRS.Rows(i - 1).Cells(0).Value
            End If
            Dim sngINA As Single = CSng(dgViewLinRS.Rows(i - 1).Cells(1).Value)
            Dim sngONA As Single = CSng(dgViewLinRS.Rows(i - 1).Cells(2).Value)
            If sngINA < 0 Then
                sngINA = 65536 - (sngINA * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306(strFieldINA, sngINA) <= 0 Then
                blnRetval = False
            End If
            If sngONA < 0 Then
                sngONA = 65536 - (sngONA * -1)
            End If
            If MDBFunInt_UpdateConfigWBT306(strFieldONA, sngONA) <= 0 Then
                blnRetval = False
            End If
        Next
        Return blnRetval
    End Function
#End Region

#Region "campos fixos"
    ''' <summary>
    ''' Saves the configuration and then closes the form, whatever the save returns.
    ''' </summary>
    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        FunBlnSalvarConfigDB_WBT306()
        Me.Close()
    End Sub
#End Region

#Region "campos dinamicos"
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Each typed character is replaced with an empty character, so the entry can only change
        ' by picking a list item.
        e.KeyChar = CStr(String.Empty)
    End Sub
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub
    End Sub
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = CStr(String.Empty)
    End Sub
    ''' <summary>
    ''' Keeps the output column of dgViewLinXS inside limits, and rows alternate in how this is
    ''' done. On odd rows (1, 3, ...) column 2 must lie within the rounded psngMin..psngMax, and a
    ''' value outside that range is replaced by psngMin. On even rows a fixed range chosen by
    ''' fintPDecimal is written into columns 3 and 4, and column 2 is held within it.
    ''' </summary>
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)
        Dim blnAdjusted As Boolean = False
        ' Both limits are rounded to fintPDecimal places first, so a value that equals a limit
        ' once rounded is not treated as out of range.
        psngMax = Math.Round(psngMax, fintPDecimal)
        psngMin = Math.Round(psngMin, fintPDecimal)
        For i As Integer = 1 To dgViewLinXS.Rows.Count
            Dim sngSaidaExt As Single = CSng(dgViewLinXS.Rows(i - 1).Cells(2).Value)
            Dim sngMaxInd As Single = Convert.ToSingle(nUpDowIndMin.Value)
            Dim sngMinInd As Single = Convert.ToSingle(nUpDowIndMax.Value)
            If (i Mod 2) <> 0 Then
                If sngSaidaExt > psngMax Or sngSaidaExt < psngMin Then
                    blnAdjusted = True
                    sngSaidaExt = psngMin
                End If
                ' The flag is raised before every cell write, but it is cleared only when some
                ' value was actually replaced, which is also the only case that shows the warning.
                fblnCameFromAjustaMaxMinLin = True
                dgViewLinXS.Rows(i - 1).Cells(2).Value = sngSaidaExt
            Else
                Dim sngMinExt As Single = CSng(dgViewLinXS.Rows(i - 1).Cells(3).Value)
                Dim sngMaxExt As Single = CSng(dgViewLinXS.Rows(i - 1).Cells(4).Value)
                ' The range shrinks by ten for each decimal place. With fintPDecimal = 2 the range
                ' is -300..300, so 450 is replaced by -300. A value of fintPDecimal outside 0 to 3
                ' keeps the limits already read from columns 3 and 4.
                Select Case fintPDecimal
                    Case 0
                        sngMinExt = -30000
                        sngMaxExt = 30000
                    Case 1
                        sngMinExt = -3000
                        sngMaxExt = 3000
                    Case 2
                        sngMinExt = -300
                        sngMaxExt = 300
                    Case 3
                        sngMinExt = -30
                        sngMaxExt = 30
                End Select
                If sngSaidaExt > sngMaxExt Or sngSaidaExt < sngMinExt Then
                    blnAdjusted = True
                    sngSaidaExt = sngMinExt
                End If
                fblnCameFromAjustaMaxMinLin = True
                dgViewLinXS.Rows(i - 1).Cells(3).Value = sngMinExt
                dgViewLinXS.Rows(i - 1).Cells(4).Value = sngMaxExt
                ' The grid is repainted after columns 3 and 4 are written and before column 2 is
                ' set.
                dgViewLinXS.Refresh()
                dgViewLinXS.Rows(i - 1).Cells(2).Value = sngSaidaExt
            End If
        Next
        If blnAdjusted Then
            fblnCameFromAjustaMaxMinLin = False
            MsgBox(GetStrings(522 + gintLanguage), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Maps the decimal-place index to a divisor of 1, 10, 100 or 1000 and scales the ±30000 range
    ''' by it. For example, index 2 gives ±300 with a step of 0.01 and 2 decimal places.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim sngMaxVal As Int32 = 30000
        Dim sngMinVal As Int32 = -30000
        Dim sngDiv As Single = 0
        Dim intPDec As Integer = 0
        Dim intDiv As Integer = 0

        Dim X As Integer = 0
        Dim strEq As String = ""
        Call Sub_GetIDandNomeEqui(X, strEq)
        Try

            ' An index outside 0 to 3 leaves intDiv at 0, so the decimal division below throws and
            ' the Catch ends the handler without any changes.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    intDiv = 1
                    sngMaxVal = CInt(sngMaxVal / intDiv)
                    sngMinVal = CInt(sngMinVal / intDiv)
                    sngDiv = CSng(1 / intDiv)
                    intPDec = 0
                Case 1
                    intDiv = 10
                    sngMaxVal = CInt(sngMaxVal / intDiv)
                    sngMinVal = CInt(sngMinVal / intDiv)
                    sngDiv = CSng(1 / intDiv)
                    intPDec = 1
                Case 2
                    intDiv = 100
                    sngMaxVal = CInt(sngMaxVal / intDiv)
                    sngMinVal = CInt(sngMinVal / intDiv)
                    sngDiv = CSng(1 / intDiv)
                    intPDec = 2
                Case 3
                    intDiv = 1000
                    sngMaxVal = CInt(sngMaxVal / intDiv)
                    sngMinVal = CInt(sngMinVal / intDiv)
                    sngDiv = CSng(1 / intDiv)
                    intPDec = 3
            End Select

            '----------------------indicacao------------------------------------------------
            Dim decIndMax As Decimal = nUpDowIndMax.Value * CDec(10 ^ nUpDowIndMax.DecimalPlaces) / intDiv
            Dim decIndMin As Decimal = nUpDowIndMin.Value * CDec(10 ^ nUpDowIndMin.DecimalPlaces) / intDiv
            nUpDowIndMax.Increment = sngDiv
            nUpDowIndMax.DecimalPlaces = intPDec
            ' The new limits are set before Value, so the rescaled value is checked against the
            ' new range. A value outside that range throws and ends the handler through the Catch.
            nUpDowIndMax.Maximum = sngMaxVal
            nUpDowIndMax.Minimum = sngMinVal
            nUpDowIndMax.Value = decIndMax

            nUpDowIndMin.Increment = sngDiv
            nUpDowIndMin.DecimalPlaces = intPDec
            nUpDowIndMin.Maximum = sngMaxVal
            nUpDowIndMin.Minimum = sngMinVal
            nUpDowIndMin.Value = decIndMin

            ' The change is flagged only for a file that has been opened or saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' When alarm 1 uses variable index 5, both setpoints are limited to the span between the
        ' indication limits, in either order. For example, Max 100 with Min 500 gives setpoints
        ' from 100 to 500.
        If Me.cmbVarAlarm1.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
            End If
            Call Sub_AjustaMaxMinLin(Convert.ToSingle(Me.nUpDowIndMax.Value), Convert.ToSingle(Me.nUpDowIndMin.Value))
        End If
    End Sub

    ''' <summary>
    ''' Re-bounds both setpoints whatever alarm variable is selected, then re-clamps the grid. It
    ''' also copies the indication minimum into the ColValor cell of the first linearization row.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
            Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
            Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
            Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
            Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
        Else
            Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
            Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
            Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
            Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
        End If
        Call Sub_AjustaMaxMinLin(Convert.ToSingle(Me.nUpDowIndMax.Value), Convert.ToSingle(Me.nUpDowIndMin.Value))
        If dgViewLinXS.Rows.Count > 0 Then
            dgViewLinXS.Rows(0).Cells("ColValor").Value = (Me.nUpDowIndMin.Value)
        End If
    End Sub

    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged

    End Sub

    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia1.SelectedIndexChanged
        ' Index 1 lets the user type the retransmission limits. Any other index locks them, and
        ' when cmbVarRetr1 is index 5 they copy the indication limits, range and decimal places
        ' included.
        If cmbTRReferencia1.SelectedIndex = 1 Then
            'enable textboxes
            nUDLowR1.Enabled = True
            nUDHighR1.Enabled = True
        Else
            'disable textboxes
            nUDLowR1.Enabled = False
            nUDHighR1.Enabled = False
            If cmbVarRetr1.SelectedIndex = 5 Then
                nUDLowR1.Maximum = nUpDowIndMin.Maximum
                nUDLowR1.Minimum = nUpDowIndMin.Minimum
                nUDLowR1.DecimalPlaces = nUpDowIndMin.DecimalPlaces
                nUDLowR1.Value = nUpDowIndMin.Value

                nUDHighR1.Maximum = nUpDowIndMax.Maximum
                nUDHighR1.Minimum = nUpDowIndMax.Minimum
                nUDHighR1.DecimalPlaces = nUpDowIndMax.DecimalPlaces
                nUDHighR1.Value = nUpDowIndMax.Value
            End If
        End If

        Dim intIndFaixaDB As Integer = 0
        Dim intIndRefDB As Integer = 0
        Dim intTrCalc As Integer = 0

        Dim X As Integer = 0
        Dim strEq As String = ""
        Call Sub_GetIDandNomeEqui(X, strEq)

        Dim strSQL As String = "SELECT * FROM [" & strEq & "_Config] WHERE Mnemonico = 'TRET' ;"
        ' TRET packs two selections into one number: bit 1 is the range index and bit 0 is the
        ' reference index. So 0 gives (0,0), 1 gives (0,1), 2 gives (1,0) and 3 gives (1,1).
        intTrCalc = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))

        ' The check runs only when the combo has focus, so a selection set from code does not flag
        ' the file as changed.
        If cmbTRReferencia1.Focused = True Then
            If intTrCalc = 0 Then
                intIndFaixaDB = 0
                intIndRefDB = 0
            ElseIf intTrCalc = 1 Then
                intIndFaixaDB = 0
                intIndRefDB = 1
            ElseIf intTrCalc = 2 Then
                intIndFaixaDB = 1
                intIndRefDB = 0
            ElseIf intTrCalc = 3 Then
                intIndFaixaDB = 1
                intIndRefDB = 1
            End If

            ' The file is marked as changed when either combo differs from the stored TRET pair.
            If cmbTRFaixa1.SelectedIndex <> intIndFaixaDB _
                Or cmbTRReferencia1.SelectedIndex <> intIndRefDB _
                Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDLowR1.ValueChanged
        Dim sngVal As Single = Convert.ToSingle(nUDLowR1.Value)
        ' A value outside ±30000 brings up a message and resets the low limit to 0.
        If Not (sngVal <= 30000.0F And sngVal >= -30000.0F) Then
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            nUDLowR1.Value = 0
        End If
    End Sub

    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHighR1.ValueChanged
        Dim sngVal As Single = Convert.ToSingle(nUDHighR1.Value)
        If Not (sngVal <= 30000.0F And sngVal >= -30000.0F) Then
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            ' A value outside ±30000 resets the high limit to the indication minimum, not to 0.
            nUDHighR1.Value = nUpDowIndMin.Value
        End If
    End Sub

#End Region

#Region "Focus"
    Private Sub frmWBT306_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub
#End Region


    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    ''' <summary>
    ''' Re-bounds each setpoint separately, and only for the alarm whose variable combo is at index
    ''' 5. The range is ordered the same way as in the other handlers.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        If Me.cmbVarAlarm1.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
            End If
        End If

        If Me.cmbVarAlarm2.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same per-alarm rule as the minimum handler, so changing either limit gives the
    ''' same setpoint bounds.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        If Me.cmbVarAlarm1.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
            End If
        End If

        If Me.cmbVarAlarm2.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
            End If
        End If
    End Sub

    Private Sub dgViewLinXS_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgViewLinXS.CellMouseDown

    End Sub

    ''' <summary>
    ''' Checks each edited cell of dgViewLinXS. The header row (-1) and column 0, which holds the
    ''' point number, are skipped.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinXS.CellValueChanged

        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLinXS.Refresh()
            Dim pontoDecimal As Integer = cmbPontoDecimal.SelectedIndex
            ' Text that is not numeric is replaced with 0 and the cell is selected again so the
            ' user can correct it.
            If Not IsNumeric(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If
            Dim sngValata As Single = CSng(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            Dim sngMin As Single = 0
            Dim sngMax As Single = 0
            ' Both branches give ±30000, so every edited column currently shares the same range.
            Select Case e.ColumnIndex
                Case 1
                    sngMin = -30000
                    sngMax = 30000
                Case Else
                    sngMin = -30000
                    sngMax = 30000
            End Select

            If sngValata > sngMax Or sngValata < sngMin Then
                MsgBox(GetStrings(524 + gintLanguage) & " " & dgViewLinXS.Rows(e.RowIndex).Cells(0).Value & " " & GetStrings(524 + gintLanguage), MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Exit Sub
            End If
            ' Setting the cell raises this handler again. The rounded value is numeric, within
            ' range and already rounded, so the second pass writes the same value and stops. The
            ' number of decimal places is taken from the decimal-place combo index.
            dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngValata, pontoDecimal)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same checks and rounding as the dgViewLinXS handler to the dgViewLinRS grid.
    ''' </summary>
    Private Sub dgViewLinRS_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinRS.CellValueChanged
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLinRS.Refresh()
            Dim pontoDecimal As Integer = cmbPontoDecimal.SelectedIndex
            If Not IsNumeric(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If
            Dim sngValata As Single = CSng(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            Dim sngMin As Single = 0
            Dim sngMax As Single = 0
            Select Case e.ColumnIndex
                Case 1
                    sngMin = -30000
                    sngMax = 30000
                Case Else
                    sngMin = -30000
                    sngMax = 30000
            End Select
            ' A value outside the range is set back to 0 after the message, and the 0 then passes
            ' this handler on the event raised by that write.
            If sngValata > sngMax Or sngValata < sngMin Then
                MsgBox(GetStrings(524 + gintLanguage) & " " & dgViewLinRS.Rows(e.RowIndex).Cells(0).Value & " " & GetStrings(524 + gintLanguage), MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Exit Sub
            End If
            dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngValata, pontoDecimal)
        End If
    End Sub
End Class
