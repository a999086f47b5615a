' Three button handlers on the alarm monitoring form each queue one asynchronous write command for
' the slave variable R101, but only while the link is online. Each handler looks up the R101
' register offset in the current equipment's "_Modbus" table in gdbTrab. It then appends an entry
' to the shared global array gAsyncCmmdSend and fills that entry's buffer, timeout and command
' index. The handlers differ only in the final buffer byte and the command index, and each
' switches from alarm polling to the main form's online timer when gblnReadWUI211AL is set.
Imports DAO

Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

#Region "Controles"
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click

        Dim lngNo As Long = 0
        Dim strBuffer As String = ""

        ' Only bit 0 of gintOnLineStatus is tested; when it is clear, nothing is queued and the
        ' user gets no message.
        If gintOnLineStatus And 1 Then

            ' The queue grows by one slot before the lookup, so gAsyncCmmdSend must already be
            ' allocated; for example, an upper bound of 3 gives lngNo 4 and a 0 to 4 array.
            lngNo = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNo)


            Dim lngEquiID As Integer = 0
            Dim EquiName As String = ""
            Dim strSQL As String = ""
            ' EquiName is filled by reference and names the table queried next.
            Call Sub_GetIDandNomeEqui(lngEquiID, EquiName)
            strSQL = "SELECT * FROM [" & EquiName & "_Modbus] Where Mnemonico = 'R101' ; "
            Dim rs As Recordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim ofsetOffSet As Integer = 0
            If rs.EOF = False Then
                ofsetOffSet = rs.Fields("Offset").Value
            Else
                rs.Close()
                ' Shrinking back to lngNo - 1 removes the slot added above, so no empty entry is
                ' left in the shared queue when R101 is missing.
                ReDim Preserve gAsyncCmmdSend(0 To lngNo - 1)
                ' The message index is shifted by gintLanguage to choose the text for the current
                ' language.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub

            End If
            rs.Close()


            ' The bytes follow a Modbus write-single-register request: slave id, function 6,
            ' offset high and low, then value 0x0002. For offset 300, the high byte is 300 \ 256 =
            ' 1 and the low byte is 300 Mod 256 = 44.
            strBuffer = Chr(gbytID) + Chr(6) + Chr(ofsetOffSet \ 256) + Chr(ofsetOffSet Mod 256) + vbNullChar + Chr(2)
            gAsyncCmmdSend(lngNo).Buffer = strBuffer
            gAsyncCmmdSend(lngNo).TimeOut = 1000
            gAsyncCmmdSend(lngNo).CommandIndex = &H27

            ' While alarm polling is active, its timer is stopped and the main online timer is
            ' enabled, presumably so the queued command gets sent.
            If gblnReadWUI211AL Then
                tmrWUI211Alarme.Enabled = False
                My.Forms.frmMain.tmrOnLineComm.Enabled = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Empty handler; entering this group box has no effect.
    ''' </summary>
    Private Sub GroupBox19_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbAlarme2Canal3.Enter

    End Sub

    Private Sub GroupBox13_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbAlarme2Canal9.Enter

    End Sub

    Private Sub VbWidgetRele2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetRele2.Load

    End Sub

    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngNo As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            lngNo = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNo)


            Dim lngEquiID As Integer = 0
            Dim EquiName As String = ""
            Dim strSQL As String = ""
            Call Sub_GetIDandNomeEqui(lngEquiID, EquiName)
            strSQL = "SELECT * FROM [" & EquiName & "_Modbus] Where Mnemonico = 'R101' ; "
            Dim rs As Recordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim ofsetOffSet As Integer = 0
            If rs.EOF = False Then
                ofsetOffSet = rs.Fields("Offset").Value
            Else
                rs.Close()
                ReDim Preserve gAsyncCmmdSend(0 To lngNo - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub

            End If
            rs.Close()


            ' Same request layout as the reset button, but the value written is 0x0004.
            strBuffer = Chr(gbytID) + Chr(6) + Chr(ofsetOffSet \ 256) + Chr(ofsetOffSet Mod 256) + vbNullChar + Chr(4)
            gAsyncCmmdSend(lngNo).Buffer = strBuffer
            gAsyncCmmdSend(lngNo).TimeOut = 1000
            gAsyncCmmdSend(lngNo).CommandIndex = &H99  'RESETA VARIAVEL ESCRAVA R101

            If gblnReadWUI211AL Then
                tmrWUI211Alarme.Enabled = False
                My.Forms.frmMain.tmrOnLineComm.Enabled = True
            End If
        End If
    End Sub

    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click
        Dim lngNo As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            lngNo = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNo)


            Dim lngEquiID As Integer = 0
            Dim EquiName As String = ""
            Dim strSQL As String = ""
            Call Sub_GetIDandNomeEqui(lngEquiID, EquiName)
            strSQL = "SELECT * FROM [" & EquiName & "_Modbus] Where Mnemonico = 'R101' ; "
            Dim rs As Recordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim ofsetOffSet As Integer = 0
            If rs.EOF = False Then
                ofsetOffSet = rs.Fields("Offset").Value
            Else
                rs.Close()
                ReDim Preserve gAsyncCmmdSend(0 To lngNo - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub

            End If
            rs.Close()


            ' vbBack is Chr(8), so the value written here is 0x0008.
            strBuffer = Chr(gbytID) + Chr(6) + Chr(ofsetOffSet \ 256) + Chr(ofsetOffSet Mod 256) + vbNullChar + vbBack
            gAsyncCmmdSend(lngNo).Buffer = strBuffer
            gAsyncCmmdSend(lngNo).TimeOut = 1000
            gAsyncCmmdSend(lngNo).CommandIndex = &H9A  'DESEXCITA VARIAVEL ESCRAVA R101
            If gblnReadWUI211AL Then
                tmrWUI211Alarme.Enabled = False
                My.Forms.frmMain.tmrOnLineComm.Enabled = True
            End If
        End If
    End Sub


#End Region


End Class
