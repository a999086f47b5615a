' Shows a device's alarm and set/reset relay state, and queues commands that set or reset that
' relay. funblnWUC401_UpdateStatusALarm reads the MSA1 and SR01 values from the equipment's
' "_Modbus" table in Trab.mdb and passes them to WUC401_AtualizaLeds, which drives three
' stop-light bulbs and their labels. The relay buttons append a six-byte write request to the
' shared gAsyncCmmdSend array, and only while bit 1 of gintOnLineStatus is set. Option Compare
' Text makes every string comparison here case-insensitive, including mnemonic matching and the
' button-caption test.
Option Compare Text

Public Class frmWUC401_MonitoraStatus

    Private Sub frmWUC401_MonitoraStatus_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

    Public Sub New()
        ' Makes the form an MDI child of frmMain and shows the parent, then blanks the status
        ' labels so no text appears before the first update.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Set the Parent form of this MDI child.
        Me.MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
        lblSetReset.Text = ""
        lblStatusAlarme1.Text = ""
        lblStatusAlarme2.Text = ""

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub cmdLeitura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click
        Dim strNomeEqui As String = ""
        Dim intIDEqui As Integer = 0

        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        ' Bit 1 of gintOnLineStatus gates the toggle. When it is clear, bit 32 is forced off and
        ' the caption is reset.
        If (gintOnLineStatus And 1) = 0 Then
            'voltando do modo on-line
            gintOnLineStatus = gintOnLineStatus And (Not 32)
            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            cmdClose.Enabled = True
        Else
            ' The current caption is the toggle state. Caption 77 sets bit 32, shows caption 127
            ' and disables Close until the next click reverses it.
            If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
                'Volta Nova Leitura 
                gintOnLineStatus = gintOnLineStatus Or 32
                cmdLeitura.Text = GetStrings(127 + gintLanguage)
                cmdClose.Enabled = False
            Else
                gintOnLineStatus = gintOnLineStatus And (Not 32)
                cmdLeitura.Text = GetStrings(77 + gintLanguage)
                cmdClose.Enabled = True
            End If
        End If
        Refresh()

    End Sub

    Public Function funbln_WUC401GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer) As Boolean
        Dim OleDb_Conex As OleDb.OleDbConnection = Nothing
        Dim OleDb_cmd As OleDb.OleDbCommand = Nothing
        Dim OleDb_reader As OleDb.OleDbDataReader = Nothing

        Dim strSQL As String
        Dim strNomeEqui As String = ""
        Dim intIDEqui As Integer = 0

        Try
            OleDb_Conex = New OleDb.OleDbConnection
            OleDb_cmd = New OleDb.OleDbCommand
            OleDb_Conex.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            If OleDb_Conex.State = ConnectionState.Closed Then
                Call OleDb_Conex.Open()
            End If

            OleDb_cmd.Connection = OleDb_Conex

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            ' Stripping "]" from the equipment name keeps the bracketed table identifier from
            ' being closed early.
            strSQL = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' ; "
            OleDb_cmd.CommandText = strSQL

            OleDb_reader = OleDb_cmd.ExecuteReader()

            Dim mbln_GotData As Boolean = False

            ' Any row ending in any order is accepted. A mnemonic missing from the table leaves
            ' its ByRef argument at the caller's value.
            Do While OleDb_reader.Read
                mbln_GotData = True
                Dim mstr_Mnemonico As String
                mstr_Mnemonico = OleDb_reader("Mnemonico").ToString()

                If mstr_Mnemonico = "MSA1" Then
                    ' CInt throws on a null or non-numeric Valor. The catch then returns False,
                    ' but an argument already set in this loop keeps its new value.
                    pintVlrMSA1 = CInt(OleDb_reader("Valor"))
                ElseIf mstr_Mnemonico = "SR01" Then
                    pintSR01 = CInt(OleDb_reader("Valor"))
                End If

            Loop

            OleDb_reader.Close()

            ' True means at least one row was read, not that both MSA1 and SR01 were found.
            If mbln_GotData = False Then
                funbln_WUC401GetStatusAlarm = False
            Else
                funbln_WUC401GetStatusAlarm = True
            End If


            OleDb_Conex.Close()
            OleDb_cmd.Dispose()

        Catch Excep As Exception
            funbln_WUC401GetStatusAlarm = False
            If OleDb_reader IsNot Nothing Then OleDb_reader.Close()
            If OleDb_Conex IsNot Nothing Then OleDb_Conex.Close()
            If OleDb_cmd IsNot Nothing Then OleDb_cmd.Dispose()
        End Try

    End Function

    Public Function funblnWUC401_UpdateStatusALarm() As Boolean
        Dim pintVlrMSA1, pintSR01 As Integer
        pintVlrMSA1 = 0
        pintSR01 = 0
        ' Both values start at 0, so a table holding only one of the two mnemonics still updates
        ' the LEDs, with 0 for the missing one.
        If funbln_WUC401GetStatusAlarm(pintVlrMSA1, pintSR01) Then
            WUC401_AtualizaLeds(pintVlrMSA1, pintSR01)
            funblnWUC401_UpdateStatusALarm = True
        Else
            funblnWUC401_UpdateStatusALarm = False
        End If
    End Function

    Private Sub WUC401_AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer)

        Dim stlRelataDigital As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlRelataDigital2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlRelataDigital3 As GraphicsServer.GSNet.Widgets.StopLight
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' Each widget's first device must be a StopLight, or DirectCast throws. Bulb 0 of each is
        ' the lamp that is switched.
        stlRelataDigital = DirectCast(VbWidgetSAlarme1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim blbRelataDigital1GE As GraphicsServer.GSNet.Widgets.Bulb = stlRelataDigital.BulbList.GetBulb(0)
        stlRelataDigital2 = DirectCast(VbWidgetSAlarme2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim blbRelataDigital2GE As GraphicsServer.GSNet.Widgets.Bulb = stlRelataDigital2.BulbList.GetBulb(0)
        stlRelataDigital3 = DirectCast(VbWidgetSetReset.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim blbRelataDigital3GE As GraphicsServer.GSNet.Widgets.Bulb = stlRelataDigital3.BulbList.GetBulb(0)

        ' Clearing both alarm bulbs first makes any MSA1 outside 0 to 3 show both alarms as
        ' "Desativado".
        blbRelataDigital1GE.IsActive = False
        blbRelataDigital2GE.IsActive = False
        lblStatusAlarme1.Text = "Desativado"
        lblStatusAlarme2.Text = "Desativado"

        ' MSA1 is read as two bits. For example, 1 lights alarm 1, 2 lights alarm 2, and 3 lights
        ' both.
        If pintVlrMSA1 = 0 Then
            blbRelataDigital1GE.IsActive = False
            blbRelataDigital2GE.IsActive = False
            lblStatusAlarme1.Text = "Desativado"
            lblStatusAlarme2.Text = "Desativado"
        ElseIf pintVlrMSA1 = 1 Then
            blbRelataDigital1GE.IsActive = True
            lblStatusAlarme1.Text = "Ativado"
        ElseIf pintVlrMSA1 = 2 Then
            blbRelataDigital2GE.IsActive = True
            lblStatusAlarme2.Text = "Ativado"
        ElseIf pintVlrMSA1 = 3 Then
            blbRelataDigital1GE.IsActive = True
            blbRelataDigital2GE.IsActive = True
            lblStatusAlarme1.Text = "Ativado"
            lblStatusAlarme2.Text = "Ativado"
        End If

        ' Only SR01 = 1 shows "Set". Every other value, including 0 or a missing row, shows
        ' "Reset".
        If pintSR01 = 1 Then
            blbRelataDigital3GE.IsActive = True
            lblSetReset.Text = "Set"
        Else
            blbRelataDigital3GE.IsActive = False
            lblSetReset.Text = "Reset"
        End If

        Refresh()

    End Sub

    Private Sub cmdSetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRele.Click

        Dim lngCommadIndex As Long = 0

        ' Commands are ignored unless bit 1 of gintOnLineStatus is set.
        If (gintOnLineStatus And 1) = 0 Then
            Exit Sub
        End If

        Dim intValue As Integer = 0

        ' 2 is the value written to R101 for set. The reset handler writes 1.
        intValue = 2

        ' While the configuration form is open, its stored R101 value is updated first. A result
        ' of zero or less aborts before anything is queued.
        If MGE_CheckIsFormOpened("frmWUC401_Config") Then
            If MDBFunInt_UpdateConfigWUC401("R101", intValue) <= 0 Then
                MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        'Fazer assincrono em vez de síncrono
        lngCommadIndex = UBound(gAsyncCmmdSend) + 1

        ' The queue grows by one slot before the offset lookup. If the lookup fails, the slot is
        ' removed again so no empty entry is left for the sender. UBound requires the array to be
        ' allocated already.
        ReDim Preserve gAsyncCmmdSend(lngCommadIndex)

        Dim lngOffset As Integer = MDBFunInt_GetOffsetWUC401("R101")

        If lngOffset <= -1 Then
            ReDim Preserve gAsyncCmmdSend(lngCommadIndex - 1)
            MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The request is the device id, function code 6, and then the register offset and the
        ' value, each split into high and low bytes. For example, offset 300 and value 2 give
        ' bytes id, 6, 1, 44, 0, 2.
        gAsyncCmmdSend(lngCommadIndex).Buffer = Chr(gbytID) & Chr(6) & Chr(lngOffset \ 256) & Chr(lngOffset Mod 256) & Chr(intValue \ 256) & Chr(intValue Mod 256)
        gAsyncCmmdSend(lngCommadIndex).TimeOut = 1000
        gAsyncCmmdSend(lngCommadIndex).CommandIndex = 303

    End Sub

    Private Sub cmdResetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele.Click

        Dim lngCommadIndex As Long = 0

        If (gintOnLineStatus And 1) = 0 Then
            Exit Sub
        End If

        Dim intValue As Integer = 0

        ' Same flow as the set handler, but it writes 1 to R101.
        intValue = 1

        If MGE_CheckIsFormOpened("frmWUC401_Config") Then
            If MDBFunInt_UpdateConfigWUC401("R101", intValue) <= 0 Then
                MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        'Fazer assincrono em vez de síncrono
        lngCommadIndex = UBound(gAsyncCmmdSend) + 1

        ReDim Preserve gAsyncCmmdSend(lngCommadIndex)

        Dim lngOffset As Integer = MDBFunInt_GetOffsetWUC401("R101")

        If lngOffset <= -1 Then
            ' Shrinking back by one discards the slot added above when no offset exists for R101.
            ReDim Preserve gAsyncCmmdSend(lngCommadIndex - 1)
            MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' With value 1, the last two bytes are 0 and 1.
        gAsyncCmmdSend(lngCommadIndex).Buffer = Chr(gbytID) & Chr(6) & Chr(lngOffset \ 256) & Chr(lngOffset Mod 256) & Chr(intValue \ 256) & Chr(intValue Mod 256)
        gAsyncCmmdSend(lngCommadIndex).TimeOut = 1000
        gAsyncCmmdSend(lngCommadIndex).CommandIndex = 303

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
