' Shows the alarm, relay and burn-out status of the current equipment as six indicator bulbs, and
' queues register writes that force or reset its relays. funblnUpdateStatusALarm drives the
' display: funbln_GetStatusAlarm reads the MSA1, SR01 and STDIV rows from the equipment's Modbus
' table in gdbTrab, and AtualizaLeds maps single bits of those values onto the bulbs. The four
' relay button handlers act only while bit 0 of gintOnLineStatus is set. Each appends a slot to
' the global gAsyncCmmdSend array, looks up the LDREL register offset, and fills the slot with a
' six-byte frame, a timeout and a command index. Option Compare Text makes the mnemonic matching
' in Select Case ignore case.
Option Compare Text

Public Class frmWUI101_MonitoraStatus

    ''' <summary>
    ''' Makes the form an MDI child of frmMain and shows frmMain, so creating this form also brings
    ''' up the main window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

    Private Sub frmWUI101_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Refreshes the bulbs from the database. Returns False when no status row is found or when
    ''' reading or drawing raises an exception; in that case the bulbs may be left unchanged. The
    ''' three values start at 0, so a mnemonic missing from the table reads as all bits clear.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim intVlrMSA1 As Integer = 0
        Dim intSR01 As Integer = 0
        Dim ISTDIV As Integer = 0

        Try
            If funbln_GetStatusAlarm(intVlrMSA1, intSR01, ISTDIV) Then
                AtualizaLeds(intVlrMSA1, intSR01, ISTDIV)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fills the three ByRef values from the Valor column of the matching rows and returns True if
    ''' at least one row matched. A missing mnemonic leaves its argument unchanged. If several rows
    ''' share a mnemonic, the last one read wins.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer, ByRef pintSTDIV As Integer) As Boolean
        Dim rstPrinc As DAO.Recordset = Nothing
        Try
            Dim strSQL As String = ""
            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            ' The table is named after the equipment plus _Modbus. Closing brackets are stripped
            ' from the name so it cannot end the bracketed identifier early.
            strSQL = "SELECT * " & _
                     "FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] " & _
                     "Where Mnemonico = 'MSA1' " & _
                            "or Mnemonico = 'SR01' " & _
                            "or Mnemonico = 'STDIV'" & _
                            " ; "
            rstPrinc = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' An empty result closes the recordset and returns False at once, so the caller leaves
            ' the bulbs untouched.
            If Not rstPrinc.EOF Then
                Do While Not rstPrinc.EOF
                    Select Case rstPrinc.Fields("Mnemonico").Value
                        Case "MSA1"
                            ' Valor is converted implicitly to Integer, so a Null or non-numeric
                            ' value throws and the function returns False through the Catch.
                            pintVlrMSA1 = rstPrinc.Fields("Valor").Value
                        Case "SR01"
                            pintSR01 = rstPrinc.Fields("Valor").Value
                        Case "STDIV"
                            pintSTDIV = rstPrinc.Fields("Valor").Value
                    End Select
                    rstPrinc.MoveNext()
                Loop
            Else
                rstPrinc.Close()
                funbln_GetStatusAlarm = False
                Exit Function
            End If

            rstPrinc.Close()

            Return (True)
        Catch ex As Exception
            ' The recordset is closed on failure too, but only if OpenRecordset got far enough to
            ' assign it.
            If rstPrinc IsNot Nothing Then rstPrinc.Close()
            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' Each bulb is the first bulb of the first device of its widget, cast to StopLight; a widget
    ''' laid out differently makes the cast throw, which funblnUpdateStatusALarm turns into False.
    ''' Each bulb follows one bit. For example, MSA1 = 3 lights both alarm bulbs, and SR01 = 2
    ''' lights only relay 2.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer, ByVal pintSTDIV As Integer)
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        Dim BulbAlarm1C1 As GraphicsServer.GSNet.Widgets.Bulb
        BulbAlarm1C1 = DirectCast(Me.VbWidgetAl1C1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        Dim BulbAlarm2C1 As GraphicsServer.GSNet.Widgets.Bulb
        BulbAlarm2C1 = DirectCast(Me.VbWidgetAl2C1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        Dim BulbRele1 As GraphicsServer.GSNet.Widgets.Bulb
        BulbRele1 = DirectCast(Me.VbWidgetRele1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        Dim BulbRele2 As GraphicsServer.GSNet.Widgets.Bulb
        BulbRele2 = DirectCast(Me.VbWidgetRele2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        Dim BulbBurnOutLow As GraphicsServer.GSNet.Widgets.Bulb
        BulbBurnOutLow = DirectCast(Me.VbWidgetBurnOutLow.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        Dim BulbBurnOutHigh As GraphicsServer.GSNet.Widgets.Bulb
        BulbBurnOutHigh = DirectCast(Me.VbWidgetBurnOutHigh.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        If (pintVlrMSA1 And &H1) = &H1 Then
            BulbAlarm1C1.IsActive = True
        Else
            BulbAlarm1C1.IsActive = False
        End If

        If (pintVlrMSA1 And &H2) = &H2 Then
            BulbAlarm2C1.IsActive = True
        Else
            BulbAlarm2C1.IsActive = False
        End If

        If (pintSR01 And &H1) = &H1 Then
            BulbRele1.IsActive = True
        Else
            BulbRele1.IsActive = False
        End If

        If (pintSR01 And &H2) = &H2 Then
            BulbRele2.IsActive = True
        Else
            BulbRele2.IsActive = False
        End If

        ' STDIV bit 0 is not shown. Bit 1 (value 2) drives the low burn-out bulb and bit 2 (value
        ' 4) the high one, so STDIV = 6 lights both and STDIV = 1 lights neither.
        If (pintSTDIV And &H2) = &H2 Then
            BulbBurnOutLow.IsActive = True
        Else
            BulbBurnOutLow.IsActive = False
        End If

        If (pintSTDIV And &H4) = &H4 Then
            BulbBurnOutHigh.IsActive = True
        Else
            BulbBurnOutHigh.IsActive = False
        End If

        ' Repaints the form so the new bulb states become visible at once.
        Refresh()

    End Sub

    ''' <summary>
    ''' Handles three buttons and writes the value 4 to the LDREL register. The other three relay
    ''' handlers repeat this body and differ only in the written value and the command index. When
    ''' bit 0 of gintOnLineStatus is clear, the click does nothing.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click, Button3.Click, Button8.Click
        Dim intCmmds As Long
        Dim strBuffer As String
        Dim intAddress As Integer

        intCmmds = 0
        strBuffer = ""
        If (gintOnLineStatus And 1) Then
            ' Grows the shared queue by one slot before the lookup. UBound + 1 is the new last
            ' index, which this handler then fills.
            intCmmds = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intCmmds)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Dim strSQL As String = ""
            Dim rstPrinc As DAO.Recordset

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            strSQL = "SELECT * " & _
                     "FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] " & _
                     "Where Mnemonico = " & Chr(39) & "LDREL" & Chr(39) & _
                        " ; "
            rstPrinc = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intAddress = 0
            If Not rstPrinc.EOF Then
                ' Only the first LDREL row is used.
                intAddress = rstPrinc.Fields("Offset").Value
            Else
                rstPrinc.Close()
                ' With no LDREL row, shrinks the queue back to its previous size so no empty slot
                ' is left. It then warns with the message chosen by 233 plus the language offset.
                ReDim Preserve gAsyncCmmdSend(intCmmds - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rstPrinc.Close()

            ' The six bytes are the device ID, function code 6, the register address high and low
            ' bytes, then the value high and low bytes. For example, offset 300 gives address
            ' bytes 1 and 44, and the value 4 is sent as 0 and 4.
            strBuffer = Chr(gbytID) & Chr(6) & Chr(intAddress \ 256) & Chr(intAddress Mod 256) & Chr(0) & Chr(4)
            gAsyncCmmdSend(intCmmds).Buffer = strBuffer
            gAsyncCmmdSend(intCmmds).TimeOut = 1000
            gAsyncCmmdSend(intCmmds).CommandIndex = 153
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as cmdForceRele1_Click, but writes the value 1 with command index 803.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click, Button4.Click, Button9.Click
        Dim intCmmds As Long
        Dim strBuffer As String
        Dim intAddress As Integer

        intCmmds = 0
        strBuffer = ""
        If (gintOnLineStatus And 1) Then
            intCmmds = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intCmmds)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Dim strSQL As String = ""
            Dim rstPrinc As DAO.Recordset

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            strSQL = "SELECT * " & _
                     "FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] " & _
                     "Where Mnemonico = " & Chr(39) & "LDREL" & Chr(39) & _
                        " ; "
            rstPrinc = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intAddress = 0
            If Not rstPrinc.EOF Then
                intAddress = rstPrinc.Fields("Offset").Value
            Else
                rstPrinc.Close()
                ReDim Preserve gAsyncCmmdSend(intCmmds - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rstPrinc.Close()

            strBuffer = Chr(gbytID) & Chr(6) & Chr(intAddress \ 256) & Chr(intAddress Mod 256) & Chr(0) & Chr(1)
            gAsyncCmmdSend(intCmmds).Buffer = strBuffer
            gAsyncCmmdSend(intCmmds).TimeOut = 1000
            gAsyncCmmdSend(intCmmds).CommandIndex = 803
        End If
    End Sub

    ''' <summary>
    ''' Same sequence, but writes the value 2 with command index 804.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click, Button10.Click, Button5.Click
        Dim intCmmds As Long
        Dim strBuffer As String
        Dim intAddress As Integer

        intCmmds = 0
        strBuffer = ""
        If (gintOnLineStatus And 1) Then
            intCmmds = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intCmmds)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Dim strSQL As String = ""
            Dim rstPrinc As DAO.Recordset

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            strSQL = "SELECT * " & _
                     "FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] " & _
                     "Where Mnemonico = " & Chr(39) & "LDREL" & Chr(39) & _
                        " ; "
            rstPrinc = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intAddress = 0
            If Not rstPrinc.EOF Then
                intAddress = rstPrinc.Fields("Offset").Value
            Else
                rstPrinc.Close()
                ReDim Preserve gAsyncCmmdSend(intCmmds - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rstPrinc.Close()

            strBuffer = Chr(gbytID) & Chr(6) & Chr(intAddress \ 256) & Chr(intAddress Mod 256) & Chr(0) & Chr(2)
            gAsyncCmmdSend(intCmmds).Buffer = strBuffer
            gAsyncCmmdSend(intCmmds).TimeOut = 1000
            gAsyncCmmdSend(intCmmds).CommandIndex = 804
        End If
    End Sub

    ''' <summary>
    ''' Same sequence, but writes the value 8 with command index 154.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click, Button7.Click, Button2.Click
        Dim intCmmds As Long
        Dim strBuffer As String
        Dim intAddress As Integer

        intCmmds = 0
        strBuffer = ""
        If (gintOnLineStatus And 1) Then
            intCmmds = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intCmmds)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Dim strSQL As String = ""
            Dim rstPrinc As DAO.Recordset

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            strSQL = "SELECT * " & _
                     "FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] " & _
                     "Where Mnemonico = " & Chr(39) & "LDREL" & Chr(39) & _
                        " ; "
            rstPrinc = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intAddress = 0
            If Not rstPrinc.EOF Then
                intAddress = rstPrinc.Fields("Offset").Value
            Else
                rstPrinc.Close()
                ReDim Preserve gAsyncCmmdSend(intCmmds - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rstPrinc.Close()

            strBuffer = Chr(gbytID) & Chr(6) & Chr(intAddress \ 256) & Chr(intAddress Mod 256) & Chr(0) & Chr(8)
            gAsyncCmmdSend(intCmmds).Buffer = strBuffer
            gAsyncCmmdSend(intCmmds).TimeOut = 1000
            gAsyncCmmdSend(intCmmds).CommandIndex = 154
        End If
    End Sub

    ''' <summary>
    ''' Three buttons share this handler, and each closes the form.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click, Button1.Click, Button6.Click
        Me.Close()
    End Sub
End Class
