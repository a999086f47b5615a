' Calibration screen handlers that turn button clicks into command frames appended to the shared
' gAsyncCmmdSend queue, plus a routine that copies channel values from the working database into a
' grid. Each command handler first refuses to act while gblnIsCommPolling.IsCommPoll is set, then
' queues only when bit 0 of gintOnLineStatus is on, so a click while offline does nothing and
' shows nothing. Most frames share one layout: gbytID, "@", gintSenhaCalibWUI211 as high then low
' byte, a sub-command byte, a qualifier byte and two data bytes. Every queued entry gets a TimeOut
' of 1000 and its own CommandIndex. The read button toggles bit 64 of gintOnLineStatus, and
' fillDataGrid chooses which grid funBlnUpdateCanais fills.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports DAO
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues two frames in a fixed order: sub-command 13 with CommandIndex 78, then sub-command 21
    ''' with CommandIndex 80. Each is appended separately, so the second always sits right after the
    ''' first in the queue.
    ''' </summary>
    Private Sub cmdZeroPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_1.Click


        Dim lngItemtoPoll As Int64
        Dim strMessage As String

        lngItemtoPoll = 0
        strMessage = ""

        ' While a poll is in progress, the handler shows the busy message and queues nothing.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Tests only bit 0 of the status word. With Option Strict Off, any nonzero result counts
        ' as True.
        If (gintOnLineStatus And 1) Then

            ' Appends one slot past the current upper bound, and ReDim Preserve keeps the entries
            ' already waiting. For example, an upper bound of 3 gives new slot 4.
            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            ' gintSenhaCalibWUI211 is split with \ 256 for the high byte and Mod 256 for the low
            ' byte. For example, 4660 becomes Chr(18) & Chr(52). The last three bytes are zero
            ' because this command carries no data.
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(13) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 78
            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            ' Same layout as the frame above, with sub-command 21.
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(21) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 80

        End If

    End Sub

    ''' <summary>
    ''' One frame with sub-command 14 and no data, CommandIndex 79.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(14) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 79

        End If

    End Sub

    ''' <summary>
    ''' One frame with sub-command 22 and no data, CommandIndex 81.
    ''' </summary>
    Private Sub cmdSpanPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_1_Linha.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(22) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 81

        End If

    End Sub

    Private Sub txtSpanPT100_75mV_Linha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_75mV_Linha.TextChanged

    End Sub

    ''' <summary>
    ''' Sends a temperature typed by the user as sub-command 23, CommandIndex 82. The value travels
    ''' as a signed tenth-of-a-unit 16-bit word.
    ''' </summary>
    Private Sub cmdPT100_1Temp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then
            Dim strHexValue As String
            Dim tempSingle2 As Single
            Dim tempInt As Int32
            strHexValue = ""
            ' Empty text gets the same warning as non-numeric text, and nothing is queued in
            ' either case.
            If Me.txtPT100_1Temp_In.Text.Length > 0 Then
                If Not IsNumeric(Me.txtPT100_1Temp_In.Text) Then
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    tempSingle2 = CSng(Me.txtPT100_1Temp_In.Text)
                    ' Scales to tenths before rounding. For example, 25.3 becomes 253, sent as
                    ' Chr(0) & Chr(253).
                    tempSingle2 = tempSingle2 * 10
                    ' CInt rounds halves to even. The mask keeps 16 bits, so negatives become
                    ' two's complement: -5.0 gives -50, which becomes 65486, sent as high 255 and
                    ' low 206.
                    tempInt = CInt(tempSingle2) And &HFFFF
                    strHexValue = Chr(tempInt \ 256) & Chr(tempInt Mod 256)
                End If
            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            ' The qualifier byte is zero here, and the two temperature bytes take the data
            ' position.
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(23) & Chr(0) & strHexValue
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 82
            ' The output box is cleared once the frame is queued, so any earlier text is removed.
            Me.txtPT100_1Temp_Out.Text = String.Empty
        End If

    End Sub

    Private Sub txtPT100_1Temp_Out_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPT100_1Temp_Out.TextChanged

    End Sub

    ''' <summary>
    ''' Bound to cmdCorrPT100mAC13 despite its name. It sends sub-command 18 with qualifier 12 and
    ''' zero data, CommandIndex 56.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC13.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String
        Dim tempSingle As Single
        Dim strHexValue As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            ' The data bytes are always zero for the correction commands. Only the qualifier byte
            ' differs between them.
            strHexValue = Chr(0) & Chr(0)
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(12) & strHexValue
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 56

        End If

    End Sub

    ''' <summary>
    ''' Correction family: the buttons for suffixes 11 to 16 send sub-command 18 with qualifiers 10
    ''' to 15 and CommandIndex 54 to 59. Here suffix 11 gives qualifier 10 and index 54.
    ''' </summary>
    Private Sub cmdCorrPT100mAC11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC11.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String
        Dim tempSingle As Single
        Dim strHexValue As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            strHexValue = Chr(0) & Chr(0)
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(10) & strHexValue
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 54

        End If

    End Sub
    ''' <summary>
    ''' Suffix 12 sends qualifier 11, CommandIndex 55.
    ''' </summary>
    Private Sub cmdCorrPT100mAC12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC12.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String
        Dim tempSingle As Single
        Dim strHexValue As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            strHexValue = Chr(0) & Chr(0)
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(11) & strHexValue
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 55

        End If

    End Sub
    ''' <summary>
    ''' Suffix 14 sends qualifier 13, CommandIndex 57.
    ''' </summary>
    Private Sub cmdCorrPT100mAC14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC14.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String
        Dim tempSingle As Single
        Dim strHexValue As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            strHexValue = Chr(0) & Chr(0)
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(13) & strHexValue
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 57

        End If

    End Sub

    ''' <summary>
    ''' Suffix 15 sends qualifier 14, CommandIndex 58.
    ''' </summary>
    Private Sub cmdCorrPT100mAC15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC15.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String
        Dim tempSingle As Single
        Dim strHexValue As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            strHexValue = Chr(0) & Chr(0)
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(14) & strHexValue
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 58

        End If

    End Sub

    ''' <summary>
    ''' Suffix 16 sends qualifier 15, CommandIndex 59.
    ''' </summary>
    Private Sub cmdCorrPT100mAC16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC16.Click

        Dim lngItemtoPoll As Int64
        Dim strMessage As String
        Dim tempSingle As Single
        Dim strHexValue As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            strHexValue = Chr(0) & Chr(0)
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(15) & strHexValue
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 59

        End If

    End Sub

    ''' <summary>
    ''' On each tick, queues a read request (CommandIndex 83) for a block of values starting at
    ''' address 0. The block size depends on the equipment type.
    ''' </summary>
    Private Sub tmrLerCanais_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLerCanais.Tick

        Dim lngItemtoPoll As Int64
        Dim strMessage As String
        Dim tempSingle As Single
        Dim strHexValue As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            ' A busy poll stops the timer and sets the button back to "Ler", so reading has to be
            ' restarted by hand after the message.
            Me.tmrLerCanais.Stop()
            Me.tmrLerCanais.Enabled = False
            Me.cmdLerPT100_1.Text = "Ler"
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)


            Dim tempInt As Int32 = 0
            Dim totalVariables2Poll As Integer
            Dim gintId As Integer
            Dim gstrNome As String

            ' Fills gintId and gstrNome from the current equipment.
            Mod_Comm.Sub_GetIDandNomeEqui(gintId, gstrNome)

            ' Id 1 or 6 reads 10 values and id 5 reads 16. Any other id leaves the count at 0, so
            ' a zero-length request is queued.
            Select Case gintId
                Case 1
                    totalVariables2Poll = 10
                Case 5
                    totalVariables2Poll = 16
                Case 6
                    totalVariables2Poll = 10
            End Select

            ' Unlike the other frames, this one has no ID, "@" or password bytes, only the start
            ' and count as 16-bit words. For example, id 5 gives Chr(0) & Chr(0) & Chr(0) &
            ' Chr(16).
            strMessage = Chr(tempInt \ 256) & Chr(tempInt Mod 256) & Chr(totalVariables2Poll \ 256) & Chr(totalVariables2Poll Mod 256)

            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 83
        End If

    End Sub

    ''' <summary>
    ''' Toggles continuous reading by flipping bit 64 of gintOnLineStatus, and uses the button
    ''' caption as the on/off state.
    ''' </summary>
    Private Sub cmdLerPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerPT100_1.Click
        ' Points funBlnUpdateCanais at the PT100 grid, whichever way the toggle goes.
        fillDataGrid = 0
        If StrComp(Me.cmdLerPT100_1.Text, "Ler", CompareMethod.Text) = 0 Then
            gintOnLineStatus = gintOnLineStatus Or (64)
            Me.cmdLerPT100_1.Text = "Parar"
        Else ' stop
            Me.cmdLerPT100_1.Text = "Ler"
            ' The mask clears only bit 64 and leaves every other status bit as it was.
            gintOnLineStatus = gintOnLineStatus And &HFFFFFFBF
        End If

    End Sub

    ''' <summary>
    ''' Copies the stored values of the input channels into the grid chosen by fillDataGrid. It
    ''' returns False when there are no inputs or no matching rows, and True after filling and
    ''' refreshing.
    ''' </summary>
    Public Function funBlnUpdateCanais() As Boolean

        funBlnUpdateCanais = False

        Dim intOffSet As Integer = 0
        Dim intTotalVar As Integer = 0
        Dim gintId As Integer
        Dim gstrNome As String
        Dim strSQL As String


        Call Mod_Comm.Sub_GetIDandNomeEqui(gintId, gstrNome)

        ' The table name is built from the equipment name. The offset of the row with Mnemonico
        ' EAI1 marks the first input, and if that row is missing the offset stays 0.
        strSQL = "SELECT * FROM [" & gstrNome & "_Modbus" & "] WHERE Mnemonico = 'EAI1' ; "

        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If (Not rs.EOF) Then
            intOffSet = rs.Fields("Offset").Value
        End If
        rs.Close()

        ' A total of 0 ends the function with False before any range query is made.
        intTotalVar = MCO_FunInt_GetTotalInput(gintId)


        If intTotalVar <> 0 Then
            ' The range is inclusive. For example, offset 100 with 10 inputs selects offsets 100
            ' to 109.
            strSQL = "SELECT * FROM [" & gstrNome & "_Modbus" & "] WHERE Offset >= " & intOffSet & " AND Offset <= " & intOffSet + intTotalVar - 1 & ""
            rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If (Not rs.EOF) Then
                Dim i As Integer = 0
                Dim valorTemp As Single
                ' The query has no ORDER BY, so grid row i receives the i-th record in whatever
                ' order the recordset returns it. The grid must already have at least as many rows
                ' as there are records.
                Do Until rs.EOF
                    valorTemp = rs.Fields("Valor").Value

                    ' Any fillDataGrid value other than 0 or 1 writes nothing but still reaches
                    ' the True result.
                    If fillDataGrid = 0 Then
                        dgPT100_Canais.Rows(i).Cells.Item("Valor").Value = valorTemp
                    ElseIf fillDataGrid = 1 Then
                        dgCu10_Canais.Rows(i).Cells.Item("dgCu10Column_Valor").Value = valorTemp
                    End If

                    i += 1
                    rs.MoveNext()
                Loop
            Else
                rs.Close()
                Exit Function
            End If
            rs.Close()
        Else
            Exit Function
        End If
        ' The refresh follows the same fillDataGrid choice as the writes above.
        If fillDataGrid = 0 Then
            dgPT100_Canais.Refresh()
        ElseIf fillDataGrid = 1 Then
            dgCu10_Canais.Refresh()
        End If

        funBlnUpdateCanais = True

    End Function

    Private Sub dgPT100_Canais_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPT100_Canais.CellContentClick

    End Sub

    ''' <summary>
    ''' Sends the value of nUDSerial as sub-command 24, CommandIndex 85.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngItemtoPoll As Int64
        Dim strMessage As String
        Dim tempSingle As Single
        Dim strHexValue As String

        lngItemtoPoll = 0
        strMessage = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) Then

            lngItemtoPoll = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngItemtoPoll)
            ' The serial is split into high and low bytes. For example, 1234 becomes Chr(4) &
            ' Chr(210), so only 0 to 65535 fits the two data bytes.
            strMessage = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(24) & Chr(0) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)
            gAsyncCmmdSend(lngItemtoPoll).Buffer = strMessage
            gAsyncCmmdSend(lngItemtoPoll).TimeOut = 1000
            gAsyncCmmdSend(lngItemtoPoll).CommandIndex = 85

        End If
    End Sub


End Class
