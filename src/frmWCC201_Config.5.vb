' Reads status values for the current equipment from its "_Modbus" table in the DAO work database,
' shows one status bit on a panel bulb, and queues register writes chosen on the form.
' funblnUpdateStatusALarm calls funbln_GetStatusAlarm to read the SALAR, SRELE and SGERA rows,
' then passes them to AtualizaLeds. The two send handlers look up a register offset by mnemonic
' and append a six-byte write frame (function 6) to the shared gAsyncCmmdSend array. Option
' Compare Text makes the string comparisons here, including the Select Case on mnemonics, ignore
' case.
Option Compare Text

Partial Public Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

    Structure LinAux
        Dim sintLinIn As Integer
        Dim sintLinOut As Integer
    End Structure
    ''' <summary>
    ''' Only pintSGERA affects the display: bit 1 (&amp;H2) drives the first bulb of the stop light.
    ''' For example, SGERA = 3 gives 3 And 2 = 2, so the bulb is on, while SGERA = 4 gives 0, so it
    ''' is off.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrSALAR As Integer, ByVal pintSRELE As Integer, ByVal pintSGERA As Integer)
        Dim lint_Id As Integer = 0
        Dim pstrNomeEqui As String = ""
        Dim my_Bulb As GraphicsServer.GSNet.Widgets.Bulb

        Call Sub_GetIDandNomeEqui(lint_Id, pstrNomeEqui)

        my_Bulb = (CType(VbStatusBalTarada.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)).BulbList.GetBulb(0)    'Verde
        If ((pintSGERA And &H2) = &H2) Then
            my_Bulb.IsActive = True
        Else
            my_Bulb.IsActive = False
        End If


        ' Repaints the form so the bulb change appears at once.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Returns False and leaves the bulbs unchanged when no status row exists or when any step
    ''' throws.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean

        Dim lintSRELE As Integer = 0
        Dim lintSGERA As Integer = 0
        Dim lintSALAR As Integer = 0

        Try

            If funbln_GetStatusAlarm(lintSALAR, lintSRELE, lintSGERA) Then
                Call AtualizaLeds(lintSALAR, lintSRELE, lintSGERA)
            Else
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Values come back through the ByRef arguments. A mnemonic with no row leaves its argument as
    ''' the caller passed it, and a duplicated mnemonic keeps the value of the last row read. The
    ''' function returns False only when the query finds no rows at all, or on an exception.
    ''' </summary>
    Function funbln_GetStatusAlarm(ByRef pintVlrSALAR As Integer, ByRef pintSRELE As Integer, ByRef pintSGERA As Integer) As Boolean

        Try

            Dim lstrSQL As String = ""
            Dim lrstSql1 As DAO.Recordset
            Dim lint_Id As Integer = 0
            Dim lstrNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(lint_Id, lstrNomeEqui)

            ' The table name is built from the equipment name returned by Sub_GetIDandNomeEqui, so
            ' each equipment has its own register table.
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Modbus]" & _
                    " Where Mnemonico = 'SALAR' or Mnemonico = 'SRELE' or Mnemonico = 'SGERA' ; "
            lrstSql1 = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not lrstSql1.EOF Then
                Do While Not lrstSql1.EOF
                    Select Case lrstSql1.Fields("Mnemonico").Value
                        Case "SALAR"
                            pintVlrSALAR = lrstSql1.Fields("Valor").Value
                        Case "SRELE"
                            pintSRELE = lrstSql1.Fields("Valor").Value
                        Case "SGERA"
                            pintSGERA = lrstSql1.Fields("Valor").Value
                    End Select
                    lrstSql1.MoveNext()
                Loop
            Else
                lrstSql1.Close()
                Return False
            End If

            lrstSql1.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Queues a write of the tare/untare selection to the register that the TARA row points to.
    ''' </summary>
    Private Sub cmdEnviarTara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarTara.Click

        Dim i As Long = 0
        Dim lstrBuffer As String = ""
        Dim lint_ID As Integer = 0
        Dim lstr_NomeEqui As String = ""
        Dim lint_Off As Integer
        Dim lstrSQl As String = ""
        Dim lrstSql As DAO.Recordset

        ' Bit 0 of gintOnLineStatus is the online flag; when it is clear, or no action is selected,
        ' the click queues nothing.
        If (gintOnLineStatus And 1) <> 0 AndAlso cmbTaraDestara.SelectedIndex >= 0 Then

            ' The queue slot is added here, before the register lookup, and is filled at the end
            ' of this handler, or taken back when the register is missing.
            i = UBound(gAsyncCmmdSend) + 1
            ' ReDim Preserve grows the shared queue by one slot and keeps the entries already
            ' queued.
            ReDim Preserve gAsyncCmmdSend(i)
            Call Sub_GetIDandNomeEqui(lint_ID, lstr_NomeEqui)

            lstrSQl = "SELECT * FROM [" & lstr_NomeEqui & "_Modbus]" & _
                    " Where Mnemonico = 'TARA' ; "
            lrstSql = gdbTrab.OpenRecordset(lstrSQl, DAO.RecordsetTypeEnum.dbOpenDynaset)

            lint_Off = 0

            If Not lrstSql.EOF Then
                lint_Off = CInt(lrstSql.Fields("Offset").Value)
            Else
                lrstSql.Close()
                ' Shrinks the array back to its earlier upper bound. This removes the empty slot
                ' added above, so no blank command stays in the queue.
                ReDim Preserve gAsyncCmmdSend(i - 1)
                ' The message index is offset by gintLanguage to choose the text for the current
                ' language.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            lrstSql.Close()

            ' Comando Modbus para escrever em um registrador
            lstrBuffer = Chr(gbytID) & Chr(6) & Chr(lint_Off \ 256) & Chr(CInt(lint_Off Mod 256)) & _
                    Chr(0) & Chr(cmbTaraDestara.SelectedIndex)

            ' The frame holds the slave id, function 6, the offset as high and low bytes, then the
            ' value as 0 and the selected index. For example, offset 300 gives 300 \ 256 = 1 and
            ' 300 Mod 256 = 44, and selection 1 writes the value 0x0001.
            gAsyncCmmdSend(i).Buffer = lstrBuffer
            gAsyncCmmdSend(i).TimeOut = 1000
            ' This CommandIndex (1526) marks the entry as the tare command. The reset handler uses
            ' 1527.
            gAsyncCmmdSend(i).CommandIndex = 1526

        End If

    End Sub
    ''' <summary>
    ''' Follows the same pattern as the tare handler, using the RMAMI register and the cmbResetPeso
    ''' selection.
    ''' </summary>
    Private Sub cmdEnviarResetPeso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarResetPeso.Click

        Dim i As Long = 0
        Dim lstrBuffer As String = ""
        Dim lint_ID As Integer = 0
        Dim lstr_NomeEqui As String = ""
        Dim lint_Off As Integer
        Dim lstrSQl As String = ""
        Dim lrstSql As DAO.Recordset

        If (gintOnLineStatus And 1) <> 0 AndAlso cmbResetPeso.SelectedIndex >= 0 Then

            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            Call Sub_GetIDandNomeEqui(lint_ID, lstr_NomeEqui)

            lstrSQl = "SELECT * FROM [" & lstr_NomeEqui & "_Modbus]" & _
                    " Where Mnemonico = 'RMAMI' ; "
            lrstSql = gdbTrab.OpenRecordset(lstrSQl, DAO.RecordsetTypeEnum.dbOpenDynaset)

            lint_Off = 0

            If Not lrstSql.EOF Then
                lint_Off = CInt(lrstSql.Fields("Offset").Value)
            Else
                lrstSql.Close()
                ReDim Preserve gAsyncCmmdSend(i - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            lrstSql.Close()

            ' Comando Modbus para escrever em um registrador
            lstrBuffer = Chr(gbytID) & Chr(6) & Chr(lint_Off \ 256) & Chr(CInt(lint_Off Mod 256)) & _
                    Chr(0) & Chr(cmbResetPeso.SelectedIndex)

            gAsyncCmmdSend(i).Buffer = lstrBuffer
            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = 1527

        End If

    End Sub

    Private Sub cmbReleAss_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReleAss.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Choosing index 4 only shows a firmware notice. The selection itself is kept.
    ''' </summary>
    Private Sub cmbAlarme1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

        If cmbAlarme1.SelectedIndex = 4 Then
            MsgBox("Esta funcionalidade está disponível apenas nas versões de firmware igual ou superior a 1.4.3.", MsgBoxStyle.Information)
        End If

    End Sub

End Class
