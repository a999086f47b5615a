' Scales the equipment's stored indicator limits into the ranges, steps and decimal places of this
' form's numeric inputs, keeps the range and reference combos in step with the stored RTTYP1
' setting, queues Modbus write commands for tare and weight reset, and shows an alarm status bit
' on a status bulb. Each method that queries a database first calls Sub_GetIDandNomeEqui to get
' the current equipment index and name. These select the Equip_Detail row or build the bracketed
' [name_Config] and [name_Modbus] table names. The click handlers do not send anything: they
' append a filled slot to the shared gAsyncCmmdSend array, and only while bit 0 of
' gintOnLineStatus is set. Status display runs through funblnUpdateStatusALarm, which reads the
' SALAR, SRELE and SGERA rows through funbln_GetStatusAlarm and passes them to AtualizaLeds.
' Option Compare Text makes string comparisons here case-insensitive, including the Select Case on
' mnemonics.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports GraphicsServer.GSNet.Widgets

Partial Public Class frmWCC201_Config

    Inherits System.Windows.Forms.Form

    Public Structure LinAux
        Public sintLinIn As Integer
        Public sintLinOut As Integer
    End Structure

    ''' <summary>
    ''' Reads IndMax and IndMin from the Equip_Detail row for the current equipment in gdbConst and
    ''' scales them by gintENGDP_WCC201. It then applies the resulting limits, step and decimal
    ''' places to the high, low and unstable-weight inputs and to entries 1 to 16 of the hysteresis,
    ''' pre-mass and set-point arrays.
    ''' </summary>
    Public Sub Sub_AtualizaPontoDecimal()

        Dim intIndex As Integer
        Dim rstWC_Config As DAO.Recordset
        Dim strCmd As String
        Dim MaxIndValue As Decimal
        Dim MinIndValue As Decimal
        Dim auxMaxIndValue As Integer
        Dim ValueIncremnt As Single
        Dim DecPlaceNumber As Integer
        Dim intNumEqui As Integer
        Dim Item As Integer
        Dim StrNomeEqui As String
        Dim blnFora As Boolean

        Try
            intNumEqui = 0
            StrNomeEqui = ""

            ' intNumEqui is filled by reference here and becomes the Index value in the query
            ' below.
            Sub_GetIDandNomeEqui(intNumEqui, StrNomeEqui)

            MaxIndValue = 0
            MinIndValue = 0
            ValueIncremnt = 0
            DecPlaceNumber = 0
            auxMaxIndValue = 0

            ' Item is fixed at 0, so only the TipoSensor 0 row is read.
            Item = 0
            strCmd = "SELECT * FROM Equip_Detail WHERE Index = " _
          & intNumEqui & " AND TipoSensor = " & Item & ";"

            rstWC_Config = gdbConst.OpenRecordset(strCmd, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' When no row matches, both limits stay 0, and every control below gets the range 0 to
            ' 0 with the scaling still applied.
            If (rstWC_Config.EOF) = False Then

                ' A null in either limit closes the recordset and returns before any control is
                ' touched, so all ranges keep their previous values.
                If IsDBNull((rstWC_Config.Fields("IndMax").Value)) Then
                    rstWC_Config.Close()
                    Exit Sub
                Else
                    ' CInt rounds a fractional field value to the nearest integer before it is
                    ' stored in the Decimal, so the limits start as whole counts.
                    MaxIndValue = CInt(rstWC_Config.Fields("IndMax").Value)
                End If

                If IsDBNull((rstWC_Config.Fields("IndMin").Value)) Then
                    rstWC_Config.Close()
                    Exit Sub
                Else
                    MinIndValue = CInt(rstWC_Config.Fields("IndMin").Value)
                End If

            End If
            rstWC_Config.Close()

            ' The stored IndMax and IndMin are in raw counts. They are divided by 10^decimals, and
            ' the step becomes 1/10^decimals. For example, IndMax 30000 with 2 decimals gives a
            ' maximum of 300 and a step of 0.01. The quotient keeps its fractional part: 12345
            ' with 2 decimals gives 123.45. Any other value keeps the unscaled limits, a zero
            ' step and no decimals.
            Select Case gintENGDP_WCC201
                Case 0
                    auxMaxIndValue = 1
                    MaxIndValue = MaxIndValue / auxMaxIndValue
                    MinIndValue = MinIndValue / auxMaxIndValue
                    ValueIncremnt = 1 / auxMaxIndValue
                    DecPlaceNumber = 0
                Case 1
                    auxMaxIndValue = 10
                    MaxIndValue = MaxIndValue / auxMaxIndValue
                    MinIndValue = MinIndValue / auxMaxIndValue
                    ValueIncremnt = 1 / auxMaxIndValue
                    DecPlaceNumber = 1
                Case 2
                    auxMaxIndValue = 100
                    MaxIndValue = MaxIndValue / auxMaxIndValue
                    MinIndValue = MinIndValue / auxMaxIndValue
                    ValueIncremnt = 1 / auxMaxIndValue
                    DecPlaceNumber = 2
                Case 3
                    auxMaxIndValue = 1000
                    MaxIndValue = MaxIndValue / auxMaxIndValue
                    MinIndValue = MinIndValue / auxMaxIndValue
                    ValueIncremnt = 1 / auxMaxIndValue
                    DecPlaceNumber = 3
            End Select

            ' An out-of-range value is moved to the new maximum, not the nearest limit. This
            ' check is made before the limits change, and the value is set once the new range applies.
            blnFora = (nUpDwnLHigh1.Value > MaxIndValue Or nUpDwnLHigh1.Value < MinIndValue)
            ' Assigning Maximum and Minimum makes a NumericUpDown clamp its Value into the new
            ' range. Because of that clamping, blnFora must be taken first; after the assignments
            ' an out-of-range value could no longer be told apart.
            nUpDwnLHigh1.Maximum = MaxIndValue
            nUpDwnLHigh1.Minimum = MinIndValue
            If blnFora Then nUpDwnLHigh1.Value = MaxIndValue
            ' Increment and DecimalPlaces follow the scaling together. With 2 decimals the arrows
            ' step by 0.01 and the value shows two digits, e.g. 123.45.
            nUpDwnLHigh1.Increment = ValueIncremnt
            nUpDwnLHigh1.DecimalPlaces = DecPlaceNumber

            blnFora = (nUpDwnLLow1.Value > MaxIndValue Or nUpDwnLLow1.Value < MinIndValue)
            nUpDwnLLow1.Maximum = MaxIndValue
            nUpDwnLLow1.Minimum = MinIndValue
            If blnFora Then nUpDwnLLow1.Value = MaxIndValue
            nUpDwnLLow1.Increment = ValueIncremnt
            nUpDwnLLow1.DecimalPlaces = DecPlaceNumber

            blnFora = (nUDPesoInstavel.Value > MaxIndValue Or nUDPesoInstavel.Value < MinIndValue)
            nUDPesoInstavel.Maximum = MaxIndValue
            nUDPesoInstavel.Minimum = MinIndValue
            If blnFora Then nUDPesoInstavel.Value = MaxIndValue
            nUDPesoInstavel.Increment = ValueIncremnt
            nUDPesoInstavel.DecimalPlaces = DecPlaceNumber

            ' The arrays are walked from 1 to 16, so element 0 is never updated here.
            For intIndex = 1 To 16
                ' Hysteresis entries get the same out-of-range check as the single inputs, and a
                ' value outside the new limits is set to the new maximum.
                blnFora = (fUpDowHisterese(intIndex).Value > MaxIndValue Or fUpDowHisterese(intIndex).Value < MinIndValue)
                fUpDowHisterese(intIndex).Maximum = MaxIndValue
                fUpDowHisterese(intIndex).Minimum = MinIndValue
                If blnFora Then fUpDowHisterese(intIndex).Value = MaxIndValue
                fUpDowHisterese(intIndex).Increment = ValueIncremnt
                fUpDowHisterese(intIndex).DecimalPlaces = DecPlaceNumber

                ' Pre-mass and set-point entries receive only the new limits, step and decimals,
                ' with no out-of-range check before the limits change.
                fUpDowPreMassa(intIndex).Maximum = MaxIndValue
                fUpDowPreMassa(intIndex).Minimum = MinIndValue
                fUpDowPreMassa(intIndex).Increment = ValueIncremnt
                fUpDowPreMassa(intIndex).DecimalPlaces = DecPlaceNumber

                fUpDowSetPoint(intIndex).Maximum = MaxIndValue
                fUpDowSetPoint(intIndex).Minimum = MinIndValue
                fUpDowSetPoint(intIndex).Increment = ValueIncremnt
                fUpDowSetPoint(intIndex).DecimalPlaces = DecPlaceNumber
            Next

        Catch excp As Exception
            ' Any failure, including a database error, is only written to debug output and not
            ' rethrown, so controls updated before the failure keep their new settings.
            Debug.Print("cmbPontoDecimal_SelectedIndexChanged. " & Err.Description)
        End Try

    End Sub

#Region "Transmissao Remota"
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

#Region "Combos Alarme"
    ''' <summary>
    ''' Assigning String.Empty to KeyChar converts to the null character, so the typed key is not
    ''' entered into the combo.
    ''' </summary>
    Private Sub cmbAlarme1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "TABELA LINEARIZAÇÃO"

    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    ''' <summary>
    ''' Enables the high and low limit inputs only when reference index 1 is selected. It then
    ''' compares both combos with the stored RTTYP1 value and reports a change to the main form.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged
        Dim index As Integer
        Dim indexref As Integer
        Dim intNumEqui As Integer
        Dim StrNomeEqui As String
        Dim strSQL As String
        Dim VarIni As Integer

        index = 0
        indexref = 0
        StrNomeEqui = ""

        Call Sub_GetIDandNomeEqui(intNumEqui, StrNomeEqui)

        strSQL = "SELECT * " & "FROM [" & StrNomeEqui & "_Config]" & " WHERE Mnemonico = 'RTTYP1' ;"
        ' The stored value is read from Trab.mdb on every selection change, so the comparison
        ' always uses the saved setting and not an earlier selection.
        VarIni = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        cmbTRReferencia1.Enabled = True
        If (cmbTRReferencia1.SelectedIndex = 1) Then
            nUpDwnLHigh1.Enabled = True
            nUpDwnLLow1.Enabled = True
        Else
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
        End If

        ' The comparison runs only while this combo has focus, so a selection set from code while
        ' focus is elsewhere does not mark the document changed.
        If cmbTRFaixa1.Focused Then
            ' VarIni packs both selections: range index is VarIni \ 2 and reference index is
            ' VarIni Mod 2. For example, VarIni 3 expects range 1 and reference 1. A value outside
            ' 0 to 3 leaves both expected indexes at 0.
            If VarIni = 0 Then
                index = 0
                indexref = 0
            ElseIf VarIni = 1 Then
                index = 0
                indexref = 1
            ElseIf VarIni = 2 Then
                index = 1
                indexref = 0
            ElseIf VarIni = 3 Then
                index = 1
                indexref = 1
            End If

            If cmbTRFaixa1.SelectedIndex <> index Or cmbTRReferencia1.SelectedIndex <> indexref Then
                ' A difference in either combo marks a change, but only while gobjFileStatus
                ' reports the file as opened or saved.
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors cmbTRFaixa_SelectedIndexChanged, except that the limit inputs are enabled or
    ''' disabled before the configuration is read. Changes to the mapping should be made in both
    ''' handlers.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia1.SelectedIndexChanged
        Dim index As Integer
        Dim indexref As Integer
        Dim intNumEqui As Integer
        Dim StrNomeEqui As String
        Dim strSQL As String
        Dim VarIni As Integer

        If (cmbTRReferencia1.SelectedIndex = 1) Then
            nUpDwnLHigh1.Enabled = True
            nUpDwnLLow1.Enabled = True
        Else
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False
        End If

        index = 0
        indexref = 0
        StrNomeEqui = ""

        Call Sub_GetIDandNomeEqui(intNumEqui, StrNomeEqui)

        strSQL = "SELECT * " & "FROM [" & StrNomeEqui & "_Config]" & " WHERE Mnemonico = 'RTTYP1' ;"
        VarIni = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If cmbTRReferencia1.Focused Then
            If VarIni = 0 Then
                index = 0
                indexref = 0
            ElseIf VarIni = 1 Then
                index = 0
                indexref = 1
            ElseIf VarIni = 2 Then
                index = 1
                indexref = 0
            ElseIf VarIni = 3 Then
                index = 1
                indexref = 1
            End If

            If cmbTRFaixa1.SelectedIndex <> index Or cmbTRReferencia1.SelectedIndex <> indexref Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Accepts values from -30000 to 30000 inclusive. Anything else shows string 225 + gintLanguage
    ''' and resets the input to 0. That reset raises this event again, and 0 passes the check, so
    ''' the handler does not loop.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh1.ValueChanged
        Dim Value As Single

        Value = Convert.ToSingle(nUpDwnLHigh1.Value)
        If (Value <= 30000 And Value >= -30000) Then
            Exit Sub
        End If

        MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
        nUpDwnLHigh1.Value = 0
    End Sub

    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

#End Region

    Private Sub frmWCC201_Config_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub dgViewLin_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Queues a Modbus write of the selected tare option to the register that the TARA row gives
    ''' for the current equipment, using command index 1526 and a 1000 timeout.
    ''' </summary>
    Private Sub cmdEnviarTara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarTara.Click

        Dim Command As Long
        Dim strBuff As String
        strBuff = ""

        ' The command is queued only while bit 0 of the online status is set and a tare option is
        ' selected. Otherwise the click does nothing.
        If (gintOnLineStatus And 1) <> 0 AndAlso cmbTaraDestara.SelectedIndex >= 0 Then

            ' The slot is reserved before the register lookup, so the lookup failure path below
            ' must shrink the array back to Command - 1 to remove the empty slot before showing
            ' string 233 + gintLanguage.
            Command = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(Command)

            Dim X As Integer
            Dim StrNomeEqui As String
            Dim Strquery As String
            X = 0
            StrNomeEqui = ""
            Strquery = ""
            Sub_GetIDandNomeEqui(X, StrNomeEqui)
            Strquery = "SELECT * FROM [" & StrNomeEqui & "_Modbus] Where Mnemonico = 'TARA' ; "

            Dim rstTabelaModbusAir As DAO.Recordset
            rstTabelaModbusAir = gdbTrab.OpenRecordset(Strquery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim Offset As Integer
            Offset = 0
            If (rstTabelaModbusAir.EOF = False) Then
                Offset = rstTabelaModbusAir.Fields("Offset").Value
            Else
                rstTabelaModbusAir.Close()
                ReDim Preserve gAsyncCmmdSend(Command - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rstTabelaModbusAir.Close()

            ' This frame is a Modbus write-single-register (function 6): slave ID, register
            ' address high and low bytes, then value high byte 0 and the selected index as low
            ' byte. For example, offset 300 gives address bytes 1 and 44. The offset must fit in 0
            ' to 65535. This runs only when a tare option is selected.
            strBuff = Chr(gbytID) & Chr(6) & Chr(Offset \ 256) & Chr(Offset Mod 256) & Chr(0) & Chr(cmbTaraDestara.SelectedIndex)

            ' The filled slot stays in gAsyncCmmdSend for whatever consumes the queue.
            ' CommandIndex tells this tare write apart from the reset write, which uses 1527.
            gAsyncCmmdSend(Command).Buffer = strBuff
            gAsyncCmmdSend(Command).TimeOut = 1000
            gAsyncCmmdSend(Command).CommandIndex = 1526
        End If
    End Sub


    ''' <summary>
    ''' Follows the same queue pattern as cmdEnviarTara_Click, but reads the register offset from
    ''' the RMAMI row, sends the cmbResetPeso index as the value and tags the slot with command
    ''' index 1527.
    ''' </summary>
    Private Sub cmdEnviarResetPeso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarResetPeso.Click

        Dim Command As Long
        Dim strBuff As String

        strBuff = ""

        If (gintOnLineStatus And 1) <> 0 AndAlso cmbResetPeso.SelectedIndex >= 0 Then

            ' The slot is queued only while bit 0 of the online status is set and a reset option
            ' is selected.
            Command = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(Command)

            Dim X As Integer
            Dim StrNomeEqui As String
            Dim Strquery As String
            X = 0
            StrNomeEqui = ""
            Strquery = ""
            Sub_GetIDandNomeEqui(X, StrNomeEqui)
            Strquery = "SELECT * FROM [" & StrNomeEqui & "_Modbus] Where Mnemonico = 'RMAMI' ; "

            Dim rstTabelaModbusReset As DAO.Recordset
            rstTabelaModbusReset = gdbTrab.OpenRecordset(Strquery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim Offset As Integer
            Offset = 0
            If (rstTabelaModbusReset.EOF = False) Then
                Offset = rstTabelaModbusReset.Fields("Offset").Value
            Else
                rstTabelaModbusReset.Close()
                ' Removes the slot reserved above, so a missing RMAMI row leaves the queue length
                ' unchanged.
                ReDim Preserve gAsyncCmmdSend(Command - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rstTabelaModbusReset.Close()

            ' Uses the same frame layout as the tare command. For example, offset 512 with option
            ' 1 gives bytes gbytID, 6, 2, 0, 0, 1, because 512 \ 256 is 2 and 512 Mod 256 is 0.
            strBuff = Chr(gbytID) & Chr(6) & Chr(Offset \ 256) & Chr(Offset Mod 256) & Chr(0) & Chr(cmbResetPeso.SelectedIndex)

            gAsyncCmmdSend(Command).Buffer = strBuff
            gAsyncCmmdSend(Command).TimeOut = 1000
            gAsyncCmmdSend(Command).CommandIndex = 1527
        End If
    End Sub

    ''' <summary>
    ''' Only pintSGERA decides the bulb. When its bit with mask 2 is set, bulb 0 of the first device
    ''' in VbStatusBalTarada becomes active: SGERA 6 lights it, SGERA 5 turns it off.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrSALAR As Integer, ByVal pintSRELE As Integer, ByVal pintSGERA As Integer)

        Dim intNumEqui As Integer
        Dim StrNomeEqui As String
        Dim objStopLight As StopLight
        Dim bulbo As Bulb

        intNumEqui = 0
        StrNomeEqui = ""

        Call Sub_GetIDandNomeEqui(intNumEqui, StrNomeEqui)

        objStopLight = VbStatusBalTarada.Widget.DeviceList(0)

        'Tara
        bulbo = objStopLight.BulbList.GetBulb(0)
        If (pintSGERA And 2) = 2 Then
            bulbo.IsActive() = True
        Else
            bulbo.IsActive() = False
        End If

        ' Refresh repaints the form at once, so the new bulb state shows without waiting for the
        ' next paint.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Returns True only when the status rows were read and the bulb was updated. A failed read or
    ''' any exception returns False and leaves the bulb unchanged.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean


        Dim intSALAR As Integer
        Dim intSRELE As Integer
        Dim intSGERA As Integer

        Try

            If funbln_GetStatusAlarm(intSALAR, intSRELE, intSGERA) Then
                Call AtualizaLeds(intSALAR, intSRELE, intSGERA)
                funblnUpdateStatusALarm = True
            Else
                funblnUpdateStatusALarm = False
            End If

        Catch ex As Exception
            funblnUpdateStatusALarm = False
        End Try

    End Function

    ''' <summary>
    ''' Copies the Valor of each SALAR, SRELE and SGERA row into the matching ByRef argument. It
    ''' returns True when at least one of these rows exists. An argument with no matching row keeps
    ''' the caller's value, and if a mnemonic appears more than once, the last row read wins.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrSALAR As Integer, _
                                     ByRef pintSRELE As Integer, _
                                     ByRef pintSGERA As Integer) As Boolean
        Dim strSQL As String
        Dim rstTabelaModbus As DAO.Recordset
        Dim intNumEqui As Integer
        Dim StrNomeEqui As String

        Try

            strSQL = ""
            intNumEqui = 0
            StrNomeEqui = ""

            Call Sub_GetIDandNomeEqui(intNumEqui, StrNomeEqui)

            strSQL = "SELECT * " & "FROM [" & StrNomeEqui & "_Modbus]" & " Where Mnemonico = 'SALAR' or Mnemonico = 'SRELE' or Mnemonico = 'SGERA' ; "
            rstTabelaModbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not (rstTabelaModbus.EOF) Then

                While Not rstTabelaModbus.EOF

                    ' Under Option Compare Text these cases match mnemonics regardless of letter
                    ' case, and a row with any other mnemonic is skipped.
                    Select Case (rstTabelaModbus.Fields("Mnemonico").Value)
                        Case "SALAR" : pintVlrSALAR = rstTabelaModbus.Fields("Valor").Value
                        Case "SRELE" : pintSRELE = rstTabelaModbus.Fields("Valor").Value
                        Case "SGERA" : pintSGERA = rstTabelaModbus.Fields("Valor").Value
                    End Select

                    rstTabelaModbus.MoveNext()
                End While

            Else
                rstTabelaModbus.Close()
                funbln_GetStatusAlarm = False

                Exit Function
            End If

            rstTabelaModbus.Close()

            funbln_GetStatusAlarm = True

        Catch excp As Exception
            ' rstTabelaModbus is still Nothing when opening the recordset threw, so it is closed
            ' only if it was assigned.
            If Not rstTabelaModbus Is Nothing Then rstTabelaModbus.Close()
            funbln_GetStatusAlarm = False
        End Try

    End Function

    Private Sub cmbReleAss_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReleAss.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged
        ' Selecting entry 4 only shows a firmware-requirement notice; the selection itself is
        ' kept.
        If cmbAlarme1.SelectedIndex = 4 Then
            MsgBox("Esta funcionalidade está disponível apenas nas versões de firmware igual ou superior a 1.4.3.", MsgBoxStyle.Information)
        End If

    End Sub
End Class
