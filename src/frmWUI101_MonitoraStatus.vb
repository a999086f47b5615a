' Shows and drives the status of the equipment chosen by Sub_GetIDandNomeEqui.
' funblnUpdateStatusALarm reads the MSA1, SR01 and STDIV rows from that equipment's Modbus table
' in gdbTrab through funbln_GetStatusAlarm, then passes the values to AtualizaLeds, which lights
' one bulb per tested bit. The relay button handlers each append one slot to the shared
' gAsyncCmmdSend array, and that slot holds a six-byte write request for the register given by the
' LDREL row. Option Compare Text makes string comparisons here case-insensitive, including the
' Select Case on mnemonics.
Option Compare Text

Public Class frmWUI101_MonitoraStatus
    Private Sub frmWUI101_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Makes the form an MDI child of the default frmMain instance and shows that parent, so
    ''' creating this form also brings up the main window around it.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Entry point for a status refresh. It reads the three values and repaints the bulbs only if
    ''' the read succeeds. If no rows are found or the read throws, it returns False and leaves the
    ''' bulbs untouched. Any exception raised inside AtualizaLeds also gives False. The values start
    ''' at 0, so a mnemonic with no row leaves its bulbs off.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim intVlr1_MSA1 As Integer = 0
        Dim intVlr2_MSA1 As Integer = 0
        Dim intSR01 As Integer = 0
        Dim intSTDIV As Integer = 0

        Try
            If funbln_GetStatusAlarm(intVlr1_MSA1, intSR01, intSTDIV) Then

                Call AtualizaLeds(intVlr1_MSA1, intSR01, intSTDIV)

                funblnUpdateStatusALarm = True
            Else
                funblnUpdateStatusALarm = False
            End If

        Catch exErro As Exception
            funblnUpdateStatusALarm = False
        End Try

    End Function
    ''' <summary>
    ''' Fills the ByRef arguments from the equipment's [&lt;mnemonic&gt;_Modbus] table, for example
    ''' [ABC_Modbus] when the mnemonic is ABC. An argument is overwritten only when its row exists,
    ''' so callers must pass initialized values. Returns True when at least one of the three rows is
    ''' found, even if others are missing. Returns False when the query returns nothing or throws.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer, ByRef pintSTDIV As Integer) As Boolean
        Dim lrec_Modbus As DAO.Recordset = Nothing 'Cursor
        Try
            Dim lstrSQL As String = ""
            Dim lint_IDEqui As Integer = 0
            Dim lstr_Mnemonico As String = ""

            Call Sub_GetIDandNomeEqui(lint_IDEqui, lstr_Mnemonico)

            ' Any ']' is stripped from the mnemonic so it cannot close the bracketed table name
            ' early.
            lstrSQL = "SELECT * FROM [" & Replace(lstr_Mnemonico, "]", "") & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' or Mnemonico = 'STDIV' ; "
            lrec_Modbus = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not lrec_Modbus.EOF Then
                Do While Not lrec_Modbus.EOF
                    ' Unmatched mnemonics are ignored, and if a mnemonic appears twice the last
                    ' row read wins. Valor is converted to Integer on assignment, so a Null or
                    ' non-numeric value throws and the function returns False.
                    Select Case lrec_Modbus.Fields("Mnemonico").Value
                        Case "MSA1"
                            pintVlrMSA1 = lrec_Modbus.Fields("Valor").Value
                        Case "SR01"
                            pintSR01 = lrec_Modbus.Fields("Valor").Value
                        Case "STDIV"
                            pintSTDIV = lrec_Modbus.Fields("Valor").Value
                    End Select

                    lrec_Modbus.MoveNext()
                Loop
            Else
                lrec_Modbus.Close()
                funbln_GetStatusAlarm = False
                Exit Function
            End If

            lrec_Modbus.Close()

            funbln_GetStatusAlarm = True

        Catch exErro As Exception
            If lrec_Modbus IsNot Nothing Then lrec_Modbus.Close()
            funbln_GetStatusAlarm = False
        End Try

    End Function
    ''' <summary>
    ''' Sets one bulb per status bit. Each widget must hold a StopLight as its first device, with
    ''' the bulb to drive at index 0. MSA1 bits 0 and 1 drive the two alarm bulbs and SR01 bits 0
    ''' and 1 the two relay bulbs. STDIV value 2 drives the low burn-out bulb and value 4 the high
    ''' one, while STDIV bit 0 is not shown. Example: STDIV = 5 gives 5 And 2 = 0, so low is off,
    ''' and 5 And 4 = 4, so high is on.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer, ByVal pintSTDIV As Integer)

        Dim lint_IDEqui As Integer = 0
        Dim pstr_Mnemonico As String = ""

        Call Sub_GetIDandNomeEqui(lint_IDEqui, pstr_Mnemonico)

        Dim objStopLightAlarme1Canal1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbAlarme1Canal1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightAlarme2Canal1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbAlarme2Canal1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightRele1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbRele1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightRele2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbRele2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightBurnOutLow As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbBurnOutLow As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightBurnOutHigh As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbBurnOutHigh As GraphicsServer.GSNet.Widgets.Bulb

        objStopLightAlarme1Canal1 = VbWidgetAl1C1.Widget.DeviceList(0)
        objBulbAlarme1Canal1 = objStopLightAlarme1Canal1.BulbList.GetBulb(0)
        If (((pintVlrMSA1 And 1) = 1)) Then
            objBulbAlarme1Canal1.IsActive = True
        Else
            objBulbAlarme1Canal1.IsActive = False
        End If

        objStopLightAlarme2Canal1 = VbWidgetAl2C1.Widget.DeviceList(0)
        objBulbAlarme2Canal1 = objStopLightAlarme2Canal1.BulbList.GetBulb(0)
        If (((pintVlrMSA1 And 2) = 2)) Then
            objBulbAlarme2Canal1.IsActive = True
        Else
            objBulbAlarme2Canal1.IsActive = False
        End If

        objStopLightRele1 = VbWidgetRele1.Widget.DeviceList(0)
        objBulbRele1 = objStopLightRele1.BulbList.GetBulb(0)
        objStopLightRele2 = VbWidgetRele2.Widget.DeviceList(0)
        objBulbRele2 = objStopLightRele2.BulbList.GetBulb(0)
        If (((pintSR01 And 1) = 1)) Then
            objBulbRele1.IsActive = True
        Else
            objBulbRele1.IsActive = False
        End If

        If (((pintSR01 And 2) = 2)) Then
            objBulbRele2.IsActive = True
        Else
            objBulbRele2.IsActive = False
        End If

        objStopLightBurnOutLow = VbWidgetBurnOutLow.Widget.DeviceList(0)
        objBulbBurnOutLow = objStopLightBurnOutLow.BulbList.GetBulb(0)
        objStopLightBurnOutHigh = VbWidgetBurnOutHigh.Widget.DeviceList(0)
        objBulbBurnOutHigh = objStopLightBurnOutHigh.BulbList.GetBulb(0)
        If (((pintSTDIV And 2) = 2)) Then
            objBulbBurnOutLow.IsActive = True
        Else
            objBulbBurnOutLow.IsActive = False
        End If

        If (((pintSTDIV And 4) = 4)) Then
            objBulbBurnOutHigh.IsActive = True
        Else
            objBulbBurnOutHigh.IsActive = False
        End If

        ' Obriga o Update de tela
        ' =======================================
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Queues a write of value 4 to the LDREL register. The three other command handlers below
    ''' follow the same steps and differ only in the value written and the CommandIndex tag. Each
    ''' handler is bound to three buttons.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click, Button8.Click, Button3.Click

        Dim lngNum_Buffer As Long = 0
        Dim lstrBuffer As String = ""

        'Verifica está online
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        ' Appends a slot by growing the shared array by one. gAsyncCmmdSend must already be
        ' allocated, since UBound on an unallocated array throws. The slot exists in the array
        ' before its fields are filled in below.
        lngNum_Buffer = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNum_Buffer)

        Dim lint_IDEqui As Integer = 0
        Dim pstr_Mnemonico As String = ""

        Call Sub_GetIDandNomeEqui(lint_IDEqui, pstr_Mnemonico)

        'Seleciona os itens selecionados do reles
        Dim lstrSQL As String = ""
        ' The relay command register's offset comes from the LDREL row. Without that row a message
        ' is shown and the new slot is taken back.
        lstrSQL = "SELECT * FROM [" & Replace(pstr_Mnemonico, "]", "") & "_Modbus] Where Mnemonico = 'LDREL' ; "

        Dim lrec_Modbus As DAO.Recordset 'Cursor
        lrec_Modbus = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim lintOffSet As Integer = 0

        If Not lrec_Modbus.EOF Then
            lintOffSet = lrec_Modbus.Fields("Offset").Value
        Else
            lrec_Modbus.Close()
            ReDim Preserve gAsyncCmmdSend(lngNum_Buffer - 1)
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        lrec_Modbus.Close()

        ' Six bytes: device ID, function code 6 (Modbus write single register), register offset
        ' high byte and low byte, then value high byte and low byte. Example: offset 300 gives 300
        ' \ 256 = 1 and 300 Mod 256 = 44, and value 4 gives bytes 0 and 4.
        lstrBuffer = Chr(gbytID) & Chr(6) & Chr(lintOffSet \ 256) & Chr(lintOffSet Mod 256) & Chr(&H0) & Chr(&H4)

        gAsyncCmmdSend(lngNum_Buffer).Buffer = lstrBuffer
        ' Every handler gives its slot a TimeOut of 1000 and its own CommandIndex (&H99, &H9A,
        ' &H323 or &H324), which tells the queued commands apart.
        gAsyncCmmdSend(lngNum_Buffer).TimeOut = 1000

        gAsyncCmmdSend(lngNum_Buffer).CommandIndex = &H99

    End Sub

    ''' <summary>
    ''' Same steps as cmdForceRele1_Click, writing value 1 with CommandIndex &amp;H323.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click, Button9.Click, Button4.Click
        Dim lngNum_Buffer As Long = 0
        Dim lstrBuffer As String = ""

        'Verifica está online
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        lngNum_Buffer = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNum_Buffer)


        Dim lint_IDEqui As Integer = 0
        Dim pstr_Mnemonico As String = ""

        Call Sub_GetIDandNomeEqui(lint_IDEqui, pstr_Mnemonico)

        'Seleciona os itens selecionados do reles
        Dim lstrSQL As String = ""
        lstrSQL = "SELECT * FROM [" & Replace(pstr_Mnemonico, "]", "") & "_Modbus] Where Mnemonico = 'LDREL' ; "

        Dim lrec_Modbus As DAO.Recordset 'Cursor
        lrec_Modbus = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim lintOffSet As Integer = 0

        If Not lrec_Modbus.EOF Then
            lintOffSet = lrec_Modbus.Fields("Offset").Value
        Else
            lrec_Modbus.Close()
            ReDim Preserve gAsyncCmmdSend(lngNum_Buffer - 1)
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        lrec_Modbus.Close()

        lstrBuffer = Chr(gbytID) & Chr(6) & Chr(lintOffSet \ 256) & Chr(lintOffSet Mod 256) & Chr(&H0) & Chr(&H1)

        gAsyncCmmdSend(lngNum_Buffer).Buffer = lstrBuffer
        gAsyncCmmdSend(lngNum_Buffer).TimeOut = 1000

        gAsyncCmmdSend(lngNum_Buffer).CommandIndex = &H323

    End Sub

    ''' <summary>
    ''' Same steps, writing value 2 with CommandIndex &amp;H324.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click, Button10.Click, Button5.Click
        Dim lngNum_Buffer As Long = 0
        Dim lstrBuffer As String = ""

        'Verifica está online
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        lngNum_Buffer = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNum_Buffer)


        Dim lint_IDEqui As Integer = 0
        Dim pstr_Mnemonico As String = ""

        Call Sub_GetIDandNomeEqui(lint_IDEqui, pstr_Mnemonico)

        'Seleciona os itens selecionados do reles
        Dim lstrSQL As String = ""
        lstrSQL = "SELECT * FROM [" & Replace(pstr_Mnemonico, "]", "") & "_Modbus] Where Mnemonico = 'LDREL' ; "

        Dim lrec_Modbus As DAO.Recordset 'Cursor
        lrec_Modbus = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim lintOffSet As Integer = 0

        If Not lrec_Modbus.EOF Then
            lintOffSet = lrec_Modbus.Fields("Offset").Value
        Else
            lrec_Modbus.Close()
            ReDim Preserve gAsyncCmmdSend(lngNum_Buffer - 1)
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        lrec_Modbus.Close()

        lstrBuffer = Chr(gbytID) & Chr(6) & Chr(lintOffSet \ 256) & Chr(lintOffSet Mod 256) & Chr(&H0) & Chr(&H2)

        gAsyncCmmdSend(lngNum_Buffer).Buffer = lstrBuffer
        gAsyncCmmdSend(lngNum_Buffer).TimeOut = 1000

        gAsyncCmmdSend(lngNum_Buffer).CommandIndex = &H324

    End Sub

    ''' <summary>
    ''' Same steps, writing value 8 with CommandIndex &amp;H9A.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click, Button7.Click, Button2.Click
        Dim lngNum_Buffer As Long = 0
        Dim lstrBuffer As String = ""

        'Verifica está online
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        lngNum_Buffer = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNum_Buffer)


        Dim lint_IDEqui As Integer = 0
        Dim pstr_Mnemonico As String = ""

        Call Sub_GetIDandNomeEqui(lint_IDEqui, pstr_Mnemonico)

        'Seleciona os itens selecionados do reles
        Dim lstrSQL As String = ""
        lstrSQL = "SELECT * FROM [" & Replace(pstr_Mnemonico, "]", "") & "_Modbus] Where Mnemonico = 'LDREL' ; "

        Dim lrec_Modbus As DAO.Recordset 'Cursor
        lrec_Modbus = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim lintOffSet As Integer = 0

        If Not lrec_Modbus.EOF Then
            lintOffSet = lrec_Modbus.Fields("Offset").Value
        Else
            lrec_Modbus.Close()
            ReDim Preserve gAsyncCmmdSend(lngNum_Buffer - 1)
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        lrec_Modbus.Close()

        lstrBuffer = Chr(gbytID) & Chr(6) & Chr(lintOffSet \ 256) & Chr(lintOffSet Mod 256) & Chr(&H0) & Chr(&H8)

        gAsyncCmmdSend(lngNum_Buffer).Buffer = lstrBuffer
        gAsyncCmmdSend(lngNum_Buffer).TimeOut = 1000

        gAsyncCmmdSend(lngNum_Buffer).CommandIndex = &H9A

    End Sub

    ''' <summary>
    ''' Any of the three bound buttons closes the form.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click, Button6.Click, Button1.Click
        Me.Close()
    End Sub
End Class
