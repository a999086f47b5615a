' Shows a device's alarm and relay state and queues commands to set or reset its relay.
' funblnWUC401_UpdateStatusALarm reads the MSA1 and SR01 rows from the system's Modbus table in a
' Jet database, then turns those values into lit bulbs and label text. The Set and Reset buttons
' append Modbus write frames for R101 to the shared gAsyncCmmdSend array, but only while bit 1 of
' gintOnLineStatus is on. Option Compare Text makes string comparisons case-insensitive, so the
' Select Case on "MSA1" and "SR01" matches either case.
Option Compare Text

Public Class frmWUC401_MonitoraStatus
    Private Sub frmWUC401_MonitoraStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Makes the form a child of the frmMain default instance and shows it. The status labels stay
    ''' blank until the first successful update.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.MdiParent = frmMain
        frmMain.Show()

        lblSetReset.Text = ""
        lblStatusAlarme1.Text = ""
        lblStatusAlarme2.Text = ""

    End Sub

    ''' <summary>
    ''' The button caption holds the toggle state. In online mode (bit 1), a caption equal to string
    ''' 77 sets value 32 in gintOnLineStatus and switches the caption to string 127. While 32 is
    ''' set, Close is disabled. Any other caption, or offline mode, clears 32 and restores the
    ''' caption.
    ''' </summary>
    Private Sub cmdLeitura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click

        Dim lngID As Integer = 0
        Dim strSystem As String = ""
        Call Sub_GetIDandNomeEqui(lngID, strSystem)
        If (gintOnLineStatus And 1) Then 'Check current communication mode
            If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
                gintOnLineStatus = gintOnLineStatus Or 32
                cmdLeitura.Text = GetStrings(127 + gintLanguage)
                cmdClose.Enabled = False
            Else
                gintOnLineStatus = gintOnLineStatus And (Not 32)
                cmdLeitura.Text = GetStrings(77 + gintLanguage)
                cmdClose.Enabled = True
            End If
        Else
            gintOnLineStatus = gintOnLineStatus And (Not 32)
            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            cmdClose.Enabled = True
        End If
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Returns True if the query yields at least one row, even if only one of the two mnemonics is
    ''' found. A mnemonic with no row leaves its ByRef argument unchanged. If a mnemonic appears
    ''' twice, the last row read wins. Any exception returns False after closing the connection.
    ''' </summary>
    Public Function funbln_WUC401GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer) As Boolean

        Dim OleDbConn As New OleDb.OleDbConnection
        Dim OleDbCmd As New OleDb.OleDbCommand

        Try

            OleDbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            Dim varState As ConnectionState = OleDbConn.State

            If OleDbConn.State = ConnectionState.Closed Then

                OleDbConn.Open()

            End If

            OleDbCmd.Connection = OleDbConn

            Dim intID As Integer = 0, strSystem As String = ""

            Call Sub_GetIDandNomeEqui(intID, strSystem)

            ' Removing "]" stops the system name from ending the bracketed identifier early. For
            ' example, system "Pump" gives table [Pump_Modbus].
            Dim varSQLCommand As String = "SELECT * FROM [" & Replace(strSystem, "]", "") & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' ; "

            OleDbCmd.CommandText = varSQLCommand

            Dim OleDbReader As OleDb.OleDbDataReader = OleDbCmd.ExecuteReader()

            Dim blnRead As Boolean = False

            While OleDbReader.Read

                blnRead = True

                Select Case OleDbReader.Item("Mnemonico").ToString
                    Case "MSA1"

                        ' Valor is implicitly converted to Integer here, so a value that can't be
                        ' converted throws and ends in the Catch.
                        pintVlrMSA1 = OleDbReader.Item("Valor")

                    Case "SR01"
                        pintSR01 = OleDbReader.Item("Valor")

                End Select

            End While

            OleDbReader.Close()

            If blnRead = False Then
                funbln_WUC401GetStatusAlarm = False
            Else
                funbln_WUC401GetStatusAlarm = True
            End If

            OleDbConn.Close()
            OleDbCmd.Dispose()


        Catch ex As Exception

            OleDbConn.Close()
            OleDbCmd.Dispose()
            funbln_WUC401GetStatusAlarm = False

        End Try


    End Function

    ''' <summary>
    ''' Reads first and updates the display only on success. On failure the bulbs and labels keep
    ''' their previous state.
    ''' </summary>
    Public Function funblnWUC401_UpdateStatusALarm() As Boolean

        Dim intVlrMSA1 As Integer = 0, intCont As Integer = 0
        Dim intSR01 As Integer = 0
        If funbln_WUC401GetStatusAlarm(intVlrMSA1, intSR01) = True Then

            WUC401_AtualizaLeds(intVlrMSA1, intSR01)

            Return True

        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Each status widget is a StopLight, and only the first bulb of its first device is used.
    ''' </summary>
    Private Sub WUC401_AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer)

        Dim intID As Integer = 0, strSystem As String = ""

        Call Sub_GetIDandNomeEqui(intID, strSystem)

        Dim vbStatusAlarme1 As GraphicsServer.GSNet.Widgets.StopLight = DirectCast(VbWidgetSAlarme1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim bulSAlarme1 As GraphicsServer.GSNet.Widgets.Bulb = vbStatusAlarme1.BulbList.GetBulb(0)

        Dim vbStatusAlarme2 As GraphicsServer.GSNet.Widgets.StopLight = DirectCast(VbWidgetSAlarme2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim bulSAlarme2 As GraphicsServer.GSNet.Widgets.Bulb = vbStatusAlarme2.BulbList.GetBulb(0)

        Dim vbSetReset As GraphicsServer.GSNet.Widgets.StopLight = DirectCast(VbWidgetSetReset.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        Dim bulSetReset As GraphicsServer.GSNet.Widgets.Bulb = vbSetReset.BulbList.GetBulb(0)

        ' Both alarms are reset before the Select. A value with no matching Case, such as 4,
        ' therefore leaves both off and "Desativado".
        bulSAlarme1.IsActive = False
        bulSAlarme2.IsActive = False

        lblStatusAlarme1.Text = "Desativado"
        lblStatusAlarme2.Text = "Desativado"

        ' MSA1 acts as a two-bit mask: 1 lights alarm 1, 2 lights alarm 2, and 3 lights both. For
        ' example, 2 turns on bulb 2 and labels it "Ativado", while alarm 1 stays off from the
        ' reset above.
        Select Case pintVlrMSA1

            Case 0

                bulSAlarme1.IsActive = False
                bulSAlarme2.IsActive = False

                lblStatusAlarme1.Text = "Desativado"
                lblStatusAlarme2.Text = "Desativado"

            Case 1

                bulSAlarme1.IsActive = True
                lblStatusAlarme1.Text = "Ativado"

            Case 2

                bulSAlarme2.IsActive = True
                lblStatusAlarme2.Text = "Ativado"
            Case 3

                bulSAlarme1.IsActive = True
                bulSAlarme2.IsActive = True

                lblStatusAlarme1.Text = "Ativado"
                lblStatusAlarme2.Text = "Ativado"

        End Select

        ' Only exactly 1 shows "Set". Zero and any other value show "Reset".
        If pintSR01 = 1 Then

            bulSetReset.IsActive = True
            lblSetReset.Text = "Set"

        Else
            bulSetReset.IsActive = False
            lblSetReset.Text = "Reset"
        End If

        Me.Refresh()


    End Sub

    ''' <summary>
    ''' Set writes value 2 to register R101. If the config form is open, the new value is first
    ''' stored through MDBFunInt_UpdateConfigWUC401, and a result of zero or less cancels the
    ''' command before anything is queued.
    ''' </summary>
    Private Sub cmdSetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRele.Click

        Dim lngNumEvents As Long = 0

        If (gintOnLineStatus And 1) Then 'Check current communication mode

            Dim intValue As Integer = 0

            intValue = 2

            If MGE_CheckIsFormOpened("frmWUC401_Config") Then

                If MDBFunInt_UpdateConfigWUC401("R101", intValue) <= 0 Then
                    MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                    Return
                End If

            End If

            Dim lID As Integer = 0
            Dim strSystem As String = ""

            ' Grows the shared queue by one slot at the old upper bound plus one. For example,
            ' UBound 3 puts the new command in slot 4.
            lngNumEvents = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNumEvents)

            Dim intOffset As Integer = MDBFunInt_GetOffsetWUC401("R101")
            If intOffset > -1 Then
                ' Builds a Modbus function 6 (write single register) frame: device ID, function
                ' code, offset high and low bytes, then value high and low bytes. For example,
                ' offset 300 gives Chr(1) & Chr(44), and value 2 gives Chr(0) & Chr(2).
                gAsyncCmmdSend(lngNumEvents).Buffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(intValue \ 256) & Chr(intValue Mod 256)
                gAsyncCmmdSend(lngNumEvents).TimeOut = 1000
                gAsyncCmmdSend(lngNumEvents).CommandIndex = 303
            Else
                ' An offset of -1 means R101 has no offset. The queue is shrunk back so it doesn't
                ' keep an empty slot.
                ReDim Preserve gAsyncCmmdSend(lngNumEvents - 1)
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
            End If

        End If


    End Sub
    ''' <summary>
    ''' Mirrors the Set handler but writes value 1 to R101. It goes through the same config-form
    ''' update, queue growth and offset check.
    ''' </summary>
    Private Sub cmdResetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele.Click

        Dim lngNumEvents As Long = 0

        If (gintOnLineStatus And 1) Then 'Check current communication mode

            Dim intValue As Integer = 0

            intValue = 1

            If MGE_CheckIsFormOpened("frmWUC401_Config") Then

                If MDBFunInt_UpdateConfigWUC401("R101", intValue) <= 0 Then
                    MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                    Return
                End If

            End If

            Dim lID As Integer = 0
            Dim strSystem As String = ""

            lngNumEvents = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNumEvents)

            Dim intOffset As Integer = MDBFunInt_GetOffsetWUC401("R101")
            If intOffset > -1 Then
                gAsyncCmmdSend(lngNumEvents).Buffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(intValue \ 256) & Chr(intValue Mod 256)
                gAsyncCmmdSend(lngNumEvents).TimeOut = 1000
                gAsyncCmmdSend(lngNumEvents).CommandIndex = 303
            Else
                ReDim Preserve gAsyncCmmdSend(lngNumEvents - 1)
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Can only be clicked while no reading is active, because cmdLeitura disables this button when
    ''' it sets value 32.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
