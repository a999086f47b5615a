' Shows an equipment's alarm and status lamps and queues relay commands for it. To refresh the
' lamps, funblnUpdateStatusALarm reads three register values through funbln_GetStatusAlarm and
' hands them to AtualizaLeds, which lights each bulb from one bit. The relay buttons look up the
' LDREL register offset in the same table and append a Modbus write frame to the shared
' gAsyncCmmdSend queue, but only while bit 0 of gintOnLineStatus is set. Each method calls
' Sub_GetIDandNomeEqui again to get the equipment name, which prefixes the "_Modbus" table name.
' Option Compare Text makes the string comparisons case-insensitive, including the Select Case on
' mnemonics.
Option Compare Text

Imports DAO
Imports GraphicsServer

Public Class frmWUC211_MonitoraStatus

    ''' <summary>
    ''' The caption is the equipment name plus " Status", so a name of "Pump" gives "Pump Status".
    ''' </summary>
    Private Sub frmWUC211_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lintIDEqui As Integer = 0
        Dim lstrNomeEqui As String = ""


        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
        Me.Text = lstrNomeEqui & " Status"


    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The form is made an MDI child of frmMain, and frmMain is shown so the child has a
        ' visible container.
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Returns True only when at least one of the three registers was found and the lamps were
    ''' updated. Any exception, including one from the bulb widgets, gives False.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean

        ' These start at zero, so a register missing from the table leaves its lamps off.
        Dim lintVlrMSA1 As Integer = 0
        Dim lintSR01 As Integer = 0
        Dim lintSTDIV As Integer = 0

        Try
            If funbln_GetStatusAlarm(lintVlrMSA1, lintSR01, lintSTDIV) = True Then

                Call AtualizaLeds(lintVlrMSA1, lintSR01, lintSTDIV)


                funblnUpdateStatusALarm = True
                Exit Function
            Else
                funblnUpdateStatusALarm = False
                Exit Function
            End If
        Catch ex As Exception
            funblnUpdateStatusALarm = False
        End Try
    End Function
    ''' <summary>
    ''' Fills each ByRef value from the row whose Mnemonico matches; a value whose row is absent
    ''' keeps what the caller passed in. Returns False when no row matches or when any step throws.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer, ByRef pintSTDIV As Integer) As Boolean
        Dim lstrSql As String = ""
        Dim lrstConfigEqui As Recordset
        Dim lintIDEqui As Integer = 0
        Dim lstrNomeEqui As String = ""

        Try

            Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
            lstrSql = "SELECT * FROM [" & lstrNomeEqui & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' or Mnemonico = 'STDIV' ; "

            lrstConfigEqui = gdbTrab.OpenRecordset(lstrSql, RecordsetTypeEnum.dbOpenDynaset)
            If lrstConfigEqui.EOF = False Then
                While lrstConfigEqui.EOF = False
                    ' Valor is converted implicitly to Integer. If a mnemonic has duplicate rows,
                    ' the last row read wins.
                    Select Case lrstConfigEqui.Fields!Mnemonico.Value
                        Case "MSA1"
                            pintVlrMSA1 = lrstConfigEqui.Fields!Valor.Value
                        Case "SR01"
                            pintSR01 = lrstConfigEqui.Fields!Valor.Value
                        Case "STDIV"
                            pintSTDIV = lrstConfigEqui.Fields!Valor.Value
                    End Select
                    lrstConfigEqui.MoveNext()
                End While
            Else
                lrstConfigEqui.Close()
                funbln_GetStatusAlarm = False
                Exit Function
            End If
            lrstConfigEqui.Close()
            funbln_GetStatusAlarm = True
        Catch ex As Exception
            ' If OpenRecordset itself throws, the recordset is still Nothing, which is why it is
            ' checked before Close.
            If lrstConfigEqui IsNot Nothing Then lrstConfigEqui.Close()
            funbln_GetStatusAlarm = False
        End Try
    End Function

    ''' <summary>
    ''' Each lamp is the first bulb of the first device in its widget, cast to StopLight.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer, ByVal pintSTDIV As Integer)
        Dim mbulbRedAl1C1 As GSNet.Widgets.Bulb

        Dim mbulbRedRele1 As GSNet.Widgets.Bulb

        Dim mbulbRedMem As GSNet.Widgets.Bulb
        Dim mbulbRedSensor As GSNet.Widgets.Bulb
        Dim lintIDEqui As Integer = 0
        Dim lstrNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
        mbulbRedAl1C1 = CType(Me.VbWidgetAl1C1.Widget.DeviceList(0), GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        ' Only bit 0 of MSA1 matters: a value of 3 turns the lamp on and a value of 2 turns it
        ' off.
        If (pintVlrMSA1 And 1) = 1 Then
            mbulbRedAl1C1.IsActive = True
        Else
            mbulbRedAl1C1.IsActive = False
        End If

        mbulbRedRele1 = CType(Me.VbWidgetRele1.Widget.DeviceList(0), GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        If (pintSR01 And 1) = 1 Then
            mbulbRedRele1.IsActive = True
        Else
            mbulbRedRele1.IsActive = False
        End If

        mbulbRedMem = CType(Me.VbWidgetStatusMem.Widget.DeviceList(0), GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        mbulbRedSensor = CType(Me.VbWidgetStatusSensor.Widget.DeviceList(0), GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        ' STDIV carries two flags: bit 0 drives the memory lamp and bit 1 drives the sensor lamp.
        ' A value of 2 leaves the memory lamp off and turns the sensor lamp on.
        If (pintSTDIV And 1) = 1 Then
            mbulbRedMem.IsActive = True
        Else
            mbulbRedMem.IsActive = False
        End If
        If (pintSTDIV And 2) = 2 Then
            mbulbRedSensor.IsActive = True
        Else
            mbulbRedSensor.IsActive = False
        End If


        ' Repaints the form so the new bulb states become visible.
        Me.Refresh()


    End Sub

    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngIndexBuffer As Long = 0
        Dim lstrSendBuffA1 As String = ""

        ' When bit 0 of gintOnLineStatus is clear, the click does nothing.
        If (gintOnLineStatus And 1) <> 0 Then

            Dim lintIDEqui As Integer = 0
            Dim lstrNomeEqui As String = ""
            Dim lstrSql As String = ""
            Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
            lstrSql = "SELECT * FROM [" & lstrNomeEqui & "_Modbus] Where Mnemonico = 'LDREL' ; "
            Dim lrstConfigEqui As Recordset = gdbTrab.OpenRecordset(lstrSql, RecordsetTypeEnum.dbOpenDynaset)
            Dim offstReleLig As Integer = 0
            If lrstConfigEqui.EOF = False Then
                offstReleLig = lrstConfigEqui.Fields!Offset.Value
            Else
                lrstConfigEqui.Close()
                ' The message index is offset by gintLanguage to pick the localized text.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lrstConfigEqui.Close()

            ' Grows the shared queue by one slot and writes the new command at the end. UBound
            ' needs the array to be allocated already.
            lngIndexBuffer = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngIndexBuffer)
            ' Builds a Modbus function-6 frame: the device id, function 6, the register offset as
            ' high byte then low byte, and the value 4 as two bytes. For example, offset 300 gives
            ' Chr(1) & Chr(44).
            lstrSendBuffA1 = Chr(gbytID) & Chr(6) & Chr(offstReleLig \ 256) & Chr(offstReleLig Mod 256) & Chr(0) & Chr(4)
            gAsyncCmmdSend(lngIndexBuffer).Buffer = lstrSendBuffA1
            gAsyncCmmdSend(lngIndexBuffer).TimeOut = 1000
            gAsyncCmmdSend(lngIndexBuffer).CommandIndex = gCommandEvent.SHORT_ON_OFF_COMD


        End If
    End Sub

    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim lngIndexBuffer As Long = 0
        Dim lstrSendBuffA1 As String = ""
        If (gintOnLineStatus And 1) <> 0 Then

            Dim lintIDEqui As Integer = 0
            Dim lstrNomeEqui As String = ""
            Dim lstrSql As String = ""
            Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
            lstrSql = "SELECT * FROM [" & lstrNomeEqui & "_Modbus] Where Mnemonico = 'LDREL' ; "
            Dim lrstConfigEqui As Recordset = gdbTrab.OpenRecordset(lstrSql, RecordsetTypeEnum.dbOpenDynaset)
            Dim offstReleLig As Integer = 0
            If lrstConfigEqui.EOF = False Then
                offstReleLig = lrstConfigEqui.Fields!Offset.Value
            Else
                lrstConfigEqui.Close()
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lrstConfigEqui.Close()
            lngIndexBuffer = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngIndexBuffer)
            ' Same frame as the force button, but it writes the value 1 and is tagged
            ' SHORT_OFF_ON_COMD.
            lstrSendBuffA1 = Chr(gbytID) & Chr(6) & Chr(offstReleLig \ 256) & Chr(offstReleLig Mod 256) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngIndexBuffer).Buffer = lstrSendBuffA1
            gAsyncCmmdSend(lngIndexBuffer).TimeOut = 1000
            gAsyncCmmdSend(lngIndexBuffer).CommandIndex = gCommandEvent.SHORT_OFF_ON_COMD
        End If
    End Sub

    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
