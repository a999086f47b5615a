' Handles part of a device configuration form: queueing a write of the retransmission value to the
' connected device, hiding that option on older firmware, and enabling the on/off buttons. The
' click handler looks up the register offset for the 'SRET' mnemonic in the device's Modbus table.
' It then appends a six-byte command to the shared gAsyncCmmdSend array for later sending.
' disableSRETDwl uses the table number and firmware version to decide whether to remove the
' seventh entry from both retransmission combo boxes.
Partial Public Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    Private Sub dwlSRET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dwlSRET.Click
        Dim i_qtdComandos As Long = 0, cmdAux As String = "", strAux As String = "", trb As Integer
        Dim intNumtbl, l_offset As Integer

        ' Only bit 0 of gintOnLineStatus is tested; when it is clear, nothing is queued.
        If gintOnLineStatus And &H1 Then
            Sub_GetIDandNomeEqui(intNumtbl, strAux)

            'Get Offset
            Dim strSQL As String
            ' The table name comes from the equipment name returned by Sub_GetIDandNomeEqui.
            strSQL = "SELECT * FROM [" & strAux & "_Modbus] Where Mnemonico = 'SRET' ; "
            Dim Table As DAO.Recordset
            Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Table.EOF Then
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Table.Close()
                Exit Sub
            Else
                l_offset = CInt(Table.Fields.Item("Offset").Value)
                trb = trbRetVal.Value
            End If
            Table.Close()
            ' Grows the shared queue by one slot; if its upper bound is 3, the new command goes at
            ' index 4.
            i_qtdComandos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(i_qtdComandos))

            ' Device ID, function code 6, then offset and value, each high byte first; offset 300
            ' gives Chr(1)+Chr(44).
            cmdAux = Chr(gbytID) + Chr(6) + Chr(l_offset \ 256) + Chr(l_offset Mod 256) + Chr(trb \ 256) + Chr(trb Mod 256)

            gAsyncCmmdSend(CInt(i_qtdComandos)).Buffer = cmdAux
            gAsyncCmmdSend(CInt(i_qtdComandos)).TimeOut = 1000
            gAsyncCmmdSend(CInt(i_qtdComandos)).CommandIndex = 424
        End If

    End Sub

    Public Sub disableSRETDwl()
        Dim numTBL As Integer, nomeEqui As String = ""
        Sub_GetIDandNomeEqui(numTBL, nomeEqui)

        If numTBL = 34 Then
            Dim l_ver, l_rev, l_bld As Integer
            FunGetFirmwareVersion(l_ver, l_rev, l_bld)
            ' Table 34 keeps the option from firmware 1.1 up; table 19 keeps it from 1.0.24 up.
            If Not (l_ver > 1 Or (l_ver = 1 And l_rev >= 1)) Then
                Try
                    ' Selection moves to the first entry before item 6 is removed.
                    If cmbVarRetr1.SelectedIndex = 6 Then cmbVarRetr1.SelectedIndex = 0
                    If cmbVarRetr2.SelectedIndex = 6 Then cmbVarRetr2.SelectedIndex = 0
                    ' Any exception here, such as a list with fewer than seven items, skips the
                    ' remaining steps, including hiding gbRetVal.
                    cmbVarRetr1.Items.RemoveAt(6)
                    cmbVarRetr2.Items.RemoveAt(6)

                    gbRetVal.Visible = False
                Catch ex As Exception
                End Try
            End If

        ElseIf numTBL = 19 Then
            Dim l_ver, l_rev, l_bld As Integer
            FunGetFirmwareVersion(l_ver, l_rev, l_bld)
            If Not (l_ver > 1 Or (l_ver = 1 And l_rev > 0) Or (l_ver = 1 And l_rev = 0 And l_bld >= 24)) Then
                Try
                    If cmbVarRetr1.SelectedIndex = 6 Then cmbVarRetr1.SelectedIndex = 0
                    If cmbVarRetr2.SelectedIndex = 6 Then cmbVarRetr2.SelectedIndex = 0
                    cmbVarRetr1.Items.RemoveAt(6)
                    cmbVarRetr2.Items.RemoveAt(6)
                    gbRetVal.Visible = False
                Catch ex As Exception
                End Try
            End If

        End If

    End Sub

    Private Sub cmbAutoManual_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutoManual.SelectedIndexChanged
        ' Only index 2 enables the on/off buttons.
        If cmbAutoManual.SelectedIndex = 2 Then
            btnLiga.Enabled = True
            btnDesliga.Enabled = True
        Else
            btnLiga.Enabled = False
            btnDesliga.Enabled = False
        End If
    End Sub

    Public Structure LinAux
        Public sintLinIn As Single
        Public sintLinOut As Single
    End Structure

    ' Positions of cmbPontoDecimal: the number of decimal places.
    Private Enum indexsPointKepFormat
        Zero = 0
        Um = 1
        Dois = 2
        Tres = 3
    End Enum
End Class
