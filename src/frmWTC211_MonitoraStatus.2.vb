' Shows a device's alarm, relay and general status as on/off lamps, and lets the user queue relay
' force and reset commands. funblnUpdateStatusALarm drives the display: funbln_GetStatusAlarm
' reads the STALR, SBRCH, SRL and SGER values from the equipment's _Modbus table in gdbTrab, and
' AtualizaLeds maps single bits of them onto StopLight bulbs. The four relay buttons look up the
' register offset of the SRRL row in the same table and append a six-byte write frame to the
' shared gAsyncCmmdSend array, but only while bit 0 of gintOnLineStatus is set. Every query takes
' its table name from Sub_GetIDandNomeEqui, so reads and writes follow whichever equipment that
' call returns.
Option Compare Text
Public Class frmWTC211_MonitoraStatus

    ''' <summary>
    ''' Sets frmMain as the MDI parent before anything shows this form, so the form opens as a child
    ''' inside the main window; frmMain is shown here so the child has a visible container.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub
    ''' <summary>
    ''' Refreshes the lamps from the database and reports whether that worked. The four locals start
    ''' at 0 and are passed ByRef, so a mnemonic missing from the table reaches AtualizaLeds as 0
    ''' and all of its lamps go off. Returns False when the read finds no rows or fails. It also
    ''' returns False on any exception while the lamps are being set, and in that case some lamps
    ''' may already have changed.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean

        Dim intSTALR As Integer
        Dim intSBRCH As Integer
        Dim intSRL As Integer
        Dim intSGER As Integer

        Try

            ' The lamps are touched only after a successful read; when the read fails they keep
            ' whatever state they had before.
            If funbln_GetStatusAlarm(intSTALR, intSBRCH, intSRL, intSGER) = True Then

                AtualizaLeds(intSTALR, intSBRCH, intSRL, intSGER)

                funblnUpdateStatusALarm = True
            Else

                funblnUpdateStatusALarm = False

            End If


        Catch ex As Exception
            funblnUpdateStatusALarm = False

        End Try

    End Function


    ''' <summary>
    ''' Fills the four ByRef arguments from the Valor column of the matching rows and returns True
    ''' once every row has been read. An empty result returns False without touching the arguments,
    ''' and the Finally block still closes the recordset on that path. Any exception, including a
    ''' Valor that cannot convert to Integer, is swallowed and reported as False.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrSTALR As Integer, ByRef pintSBRCH As Integer, ByRef pintSRL As Integer, ByRef pintSGER As Integer) As Boolean
        Dim rstTabela As DAO.Recordset = Nothing
        Try
            Dim strComando As String = ""

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            ' The equipment name goes inside square brackets, so a name of Dev1 gives the table
            ' [Dev1_Modbus]. All four mnemonics come back in one query, and the loop below sorts
            ' them into the right arguments.
            strComando = "SELECT * " & _
            "FROM [" & strNomeEqui & "_Modbus] " & _
            "Where " & _
            "Mnemonico = 'STALR' or " & _
            "Mnemonico = 'SBRCH' or " & _
            "Mnemonico = 'SRL' or " & _
            "Mnemonico = 'SGER' " & _
             "; "
            rstTabela = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rstTabela.EOF Then
                Do Until rstTabela.EOF
                    ' Option Compare Text makes these string cases match regardless of letter
                    ' case. If the same mnemonic appears on several rows, the last row read wins.
                    Select Case rstTabela.Fields("Mnemonico").Value
                        Case "STALR"
                            pintVlrSTALR = rstTabela.Fields("Valor").Value
                        Case "SBRCH"
                            pintSBRCH = rstTabela.Fields("Valor").Value
                        Case "SRL"
                            pintSRL = rstTabela.Fields("Valor").Value
                        Case "SGER"
                            pintSGER = rstTabela.Fields("Valor").Value
                    End Select
                    rstTabela.MoveNext()
                Loop
            Else
                Return False
            End If

            ' The close and the reset to Nothing must stay together and in this order: with the
            ' variable set to Nothing, the Finally block skips a second Close on the success path.
            rstTabela.Close()
            rstTabela = Nothing
            funbln_GetStatusAlarm = True
        Catch ex As Exception
            funbln_GetStatusAlarm = False
        Finally
            If rstTabela IsNot Nothing Then rstTabela.Close()
        End Try
    End Function
    ''' <summary>
    ''' Sets each lamp on or off from one bit of the status words, then repaints. For each widget,
    ''' its first device is cast to StopLight and that device's first bulb is the lamp; a first
    ''' device of any other type makes CType throw. STALR bits 0-4 drive the AL1 row and bits 5-9
    ''' the AL2 row, and SBRCH is split the same way over the WSBO Low and High rows. For example,
    ''' STALR = 37 (32+4+1) lights AL1C0, AL1C2 and AL2C0 and turns the other seven off. Bits above
    ''' 9 are ignored.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal sintVlrSTALR As Integer _
                             , ByVal sintSBRCH As Integer _
                             , ByVal sintSRL As Integer _
                             , ByVal sintSGER As Integer)
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)


        Dim bulAL1C0 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulAL1C1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulAL1C2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulAL1C3 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulAL1C4 As GraphicsServer.GSNet.Widgets.Bulb
        bulAL1C0 = CType(Me.VbWidgetAl1C0.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulAL1C1 = CType(Me.VbWidgetAl1C1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulAL1C2 = CType(Me.VbWidgetAl1C2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulAL1C3 = CType(Me.VbWidgetAl1C3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulAL1C4 = CType(Me.VbWidgetAl1C4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        ' Each test masks one bit with And and compares the result with the mask itself, so the
        ' other bits never affect the outcome; 37 And 1 = 1 turns this lamp on.
        If (sintVlrSTALR And 1) = 1 Then
            bulAL1C0.IsActive = True
        Else
            bulAL1C0.IsActive = False
        End If

        If (sintVlrSTALR And 2) = 2 Then
            bulAL1C1.IsActive = True
        Else
            bulAL1C1.IsActive = False
        End If

        If (sintVlrSTALR And 4) = 4 Then
            bulAL1C2.IsActive = True
        Else
            bulAL1C2.IsActive = False
        End If

        If (sintVlrSTALR And 8) = 8 Then
            bulAL1C3.IsActive = True
        Else
            bulAL1C3.IsActive = False
        End If

        If (sintVlrSTALR And 16) = 16 Then
            bulAL1C4.IsActive = True
        Else
            bulAL1C4.IsActive = False
        End If


        Dim bulAL2C0 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulAL2C1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulAL2C2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulAL2C3 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulAL2C4 As GraphicsServer.GSNet.Widgets.Bulb

        bulAL2C0 = CType(Me.VbWidgetAl2C0.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulAL2C1 = CType(Me.VbWidgetAl2C1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulAL2C2 = CType(Me.VbWidgetAl2C2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulAL2C3 = CType(Me.VbWidgetAl2C3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulAL2C4 = CType(Me.VbWidgetAl2C4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)


        ' The second row uses the next five powers of two, 32 to 512, so bit 5 maps to column 0 of
        ' AL2.
        If (sintVlrSTALR And 32) = 32 Then
            bulAL2C0.IsActive = True
        Else
            bulAL2C0.IsActive = False
        End If


        If (sintVlrSTALR And 64) = 64 Then
            bulAL2C1.IsActive = True
        Else
            bulAL2C1.IsActive = False
        End If


        If (sintVlrSTALR And 128) = 128 Then
            bulAL2C2.IsActive = True
        Else
            bulAL2C2.IsActive = False
        End If

        If (sintVlrSTALR And 256) = 256 Then
            bulAL2C3.IsActive = True
        Else
            bulAL2C3.IsActive = False
        End If

        If (sintVlrSTALR And 512) = 512 Then
            bulAL2C4.IsActive = True
        Else
            bulAL2C4.IsActive = False
        End If


        Dim bulWSBOLowC0 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulWSBOLowC1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulWSBOLowC2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulWSBOLowC3 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulWSBOLowC4 As GraphicsServer.GSNet.Widgets.Bulb

        bulWSBOLowC0 = CType(Me.VbWSBOLowC0.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulWSBOLowC1 = CType(Me.VbWSBOLowC1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulWSBOLowC2 = CType(Me.VbWSBOLowC2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulWSBOLowC3 = CType(Me.VbWSBOLowC3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulWSBOLowC4 = CType(Me.VbWSBOLowC4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)


        ' SBRCH uses the same layout as STALR: bits 0-4 go to the Low row here and bits 5-9 to the
        ' High row below.
        If (sintSBRCH And 1) = 1 Then
            bulWSBOLowC0.IsActive = True
        Else
            bulWSBOLowC0.IsActive = False
        End If

        If (sintSBRCH And 2) = 2 Then
            bulWSBOLowC1.IsActive = True
        Else
            bulWSBOLowC1.IsActive = False
        End If

        If (sintSBRCH And 4) = 4 Then
            bulWSBOLowC2.IsActive = True
        Else
            bulWSBOLowC2.IsActive = False
        End If

        If (sintSBRCH And 8) = 8 Then
            bulWSBOLowC3.IsActive = True
        Else
            bulWSBOLowC3.IsActive = False
        End If

        If (sintSBRCH And 16) = 16 Then
            bulWSBOLowC4.IsActive = True
        Else
            bulWSBOLowC4.IsActive = False
        End If


        Dim bulWSBOAHighC0 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulWSBOAHighC1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulWSBOAHighC2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulWSBOAHighC3 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulWSBOAHighC4 As GraphicsServer.GSNet.Widgets.Bulb

        bulWSBOAHighC0 = CType(Me.VbWSBOHighC0.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulWSBOAHighC1 = CType(Me.VbWSBOHighC1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulWSBOAHighC2 = CType(Me.VbWSBOHighC2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulWSBOAHighC3 = CType(Me.VbWSBOHighC3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulWSBOAHighC4 = CType(Me.VbWSBOHighC4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        If (sintSBRCH And 32) = 32 Then
            bulWSBOAHighC0.IsActive = True
        Else
            bulWSBOAHighC0.IsActive = False
        End If

        If (sintSBRCH And 64) = 64 Then
            bulWSBOAHighC1.IsActive = True
        Else
            bulWSBOAHighC1.IsActive = False
        End If

        If (sintSBRCH And 128) = 128 Then
            bulWSBOAHighC2.IsActive = True
        Else
            bulWSBOAHighC2.IsActive = False
        End If

        If (sintSBRCH And 256) = 256 Then
            bulWSBOAHighC3.IsActive = True
        Else
            bulWSBOAHighC3.IsActive = False
        End If

        If (sintSBRCH And 512) = 512 Then
            bulWSBOAHighC4.IsActive = True
        Else
            bulWSBOAHighC4.IsActive = False
        End If

        ' LED1 = rele 1 status
        ' LED2 = rele 2 status

        Dim bulStsRele1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulStsRele2 As GraphicsServer.GSNet.Widgets.Bulb
        bulStsRele1 = CType(Me.VbWidgetRele1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulStsRele2 = CType(Me.VbWidgetRele2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        ' Only bits 0 and 1 of SRL are shown, one lamp per relay. An SRL of 3 lights both lamps,
        ' and 2 lights only relay 2.
        If (sintSRL And 1) = 1 Then
            bulStsRele1.IsActive = True
        Else
            bulStsRele1.IsActive = False
        End If

        If (sintSRL And 2) = 2 Then
            bulStsRele2.IsActive = True
        Else
            bulStsRele2.IsActive = False
        End If


        ' LED1 = Status Memoria rampa (SGER bit 0)
        ' LED2 = Status Reset Default (SGER bit 1)
        ' LED3 = Status Reset Rele (SGER bit 2)
        Dim bulStsResetDefault As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulStsResetRele As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulStsMemRampa As GraphicsServer.GSNet.Widgets.Bulb

        ' The bulbs are fetched in SGER bit order, and the tests below use masks 1, 2 and 4 to
        ' match.
        bulStsMemRampa = CType(Me.VbWidgetMem.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulStsResetDefault = CType(Me.VbWidgetResetDefault.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)
        bulStsResetRele = CType(Me.VbWidgetResetRele.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0)

        If (sintSGER And 1) = 1 Then
            bulStsMemRampa.IsActive = True
        Else
            bulStsMemRampa.IsActive = False
        End If

        If (sintSGER And 2) = 2 Then
            bulStsResetDefault.IsActive = True
        Else
            bulStsResetDefault.IsActive = False
        End If

        If (sintSGER And 4) = 4 Then
            bulStsResetRele.IsActive = True
        Else
            bulStsResetRele.IsActive = False
        End If

        ' Refresh repaints the form so the changed bulbs show at once rather than at the next
        ' paint.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Queues a write that forces relay 1. Nothing happens, and no message appears, unless bit 0 of
    ''' gintOnLineStatus is set. A new slot is appended to gAsyncCmmdSend before the register
    ''' lookup. If the SRRL row is missing, the array is shrunk back by one and a localized warning
    ''' from GetStrings is shown. This handler only fills the slot; it sends nothing itself.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim ArrayIndex As Int64 = 0
        Dim TX As String = ""

        If (gintOnLineStatus And 1) Then
            ' UBound + 1 is the index of the new last element, so the frame is added after every
            ' entry already queued.
            ArrayIndex = (UBound(gAsyncCmmdSend) + 1)
            ReDim Preserve gAsyncCmmdSend(ArrayIndex)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Dim strComando As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            strComando = "SELECT * " & _
                        "FROM [" & strNomeEqui & "_Modbus] " & _
                        "Where " & _
                        "Mnemonico = 'SRRL' " & _
                        "; "
            Dim objrst As DAO.Recordset
            objrst = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim long_Offset As Integer = 0
            If Not objrst.EOF Then
                long_Offset = objrst.Fields("Offset").Value
            Else
                objrst.Close()
                ' ArrayIndex - 1 restores the array to the size it had before this click, which
                ' removes the empty slot so no blank entry is left behind.
                ReDim Preserve gAsyncCmmdSend(ArrayIndex - 1)
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            objrst.Close()

            ' forca o rele 1
            TX = Chr(gbytID) & Chr(6) & Chr(long_Offset \ 256) & Chr(long_Offset Mod 256) & Chr(0) & Chr(4)


            ' TX holds the station byte gbytID, function 6 (Modbus write single register), the
            ' SRRL offset split into high and low bytes, and the two-byte value 0,4. For offset
            ' 300, 300 \ 256 = 1 and 300 Mod 256 = 44, giving the bytes gbytID, 6, 1, 44, 0, 4.
            gAsyncCmmdSend(ArrayIndex).Buffer = TX
            gAsyncCmmdSend(ArrayIndex).TimeOut = 1000
            ' Each relay button sets its own CommandIndex, 1730 to 1733, so its entry can be told
            ' apart from the others in the shared queue.
            gAsyncCmmdSend(ArrayIndex).CommandIndex = 1732
        End If
    End Sub

    ''' <summary>
    ''' Same flow as cmdForceRele1_Click against the same SRRL register, but it writes value 1 and
    ''' tags the entry 1730. The four buttons write 1, 2, 4 and 8, so each frame sets exactly one
    ''' bit of the register.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim ArrayIndex As Int64 = 0
        Dim TX As String = ""

        If (gintOnLineStatus And 1) Then
            ArrayIndex = (UBound(gAsyncCmmdSend) + 1)
            ReDim Preserve gAsyncCmmdSend(ArrayIndex)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Dim strComando As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            strComando = "SELECT * " & _
                        "FROM [" & strNomeEqui & "_Modbus] " & _
                        "Where " & _
                        "Mnemonico = 'SRRL' " & _
                        "; "
            Dim objrst As DAO.Recordset
            objrst = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim long_Offset As Integer = 0
            If Not objrst.EOF Then
                long_Offset = objrst.Fields("Offset").Value
            Else
                objrst.Close()
                ' Removes the slot appended above before leaving, so a missing SRRL row leaves the
                ' queue unchanged.
                ReDim Preserve gAsyncCmmdSend(ArrayIndex - 1)
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            objrst.Close()

            ' reset o rele 1
            TX = Chr(gbytID) & Chr(6) & Chr(long_Offset \ 256) & Chr(long_Offset Mod 256) & Chr(0) & Chr(1)


            gAsyncCmmdSend(ArrayIndex).Buffer = TX
            gAsyncCmmdSend(ArrayIndex).TimeOut = 1000
            gAsyncCmmdSend(ArrayIndex).CommandIndex = 1730
        End If
    End Sub

    ''' <summary>
    ''' Resets relay 2: same flow and register as the other relay buttons, with value 2 and
    ''' CommandIndex 1731.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click
        Dim ArrayIndex As Int64 = 0
        Dim TX As String = ""

        If (gintOnLineStatus And 1) Then
            ArrayIndex = (UBound(gAsyncCmmdSend) + 1)
            ' The slot is reserved before the lookup, so a failed lookup has to undo it, as the
            ' Else branch below does.
            ReDim Preserve gAsyncCmmdSend(ArrayIndex)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Dim strComando As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            strComando = "SELECT * " & _
                        "FROM [" & strNomeEqui & "_Modbus] " & _
                        "Where " & _
                        "Mnemonico = 'SRRL' " & _
                        "; "
            Dim objrst As DAO.Recordset
            objrst = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim long_Offset As Integer = 0
            If Not objrst.EOF Then
                long_Offset = objrst.Fields("Offset").Value
            Else
                objrst.Close()
                ReDim Preserve gAsyncCmmdSend(ArrayIndex - 1)
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            objrst.Close()

            ' reset o rele 2
            TX = Chr(gbytID) & Chr(6) & Chr(long_Offset \ 256) & Chr(long_Offset Mod 256) & Chr(0) & Chr(2)


            gAsyncCmmdSend(ArrayIndex).Buffer = TX
            gAsyncCmmdSend(ArrayIndex).TimeOut = 1000
            gAsyncCmmdSend(ArrayIndex).CommandIndex = 1731
        End If
    End Sub

    ''' <summary>
    ''' Forces relay 2: same flow and register as the other relay buttons, with value 8 and
    ''' CommandIndex 1733.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click
        Dim ArrayIndex As Int64 = 0
        Dim TX As String = ""

        If (gintOnLineStatus And 1) Then
            ArrayIndex = (UBound(gAsyncCmmdSend) + 1)
            ReDim Preserve gAsyncCmmdSend(ArrayIndex)

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Dim strComando As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            strComando = "SELECT * " & _
                        "FROM [" & strNomeEqui & "_Modbus] " & _
                        "Where " & _
                        "Mnemonico = 'SRRL' " & _
                        "; "
            Dim objrst As DAO.Recordset
            objrst = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim long_Offset As Integer = 0
            If Not objrst.EOF Then
                long_Offset = objrst.Fields("Offset").Value
            Else
                objrst.Close()
                ReDim Preserve gAsyncCmmdSend(ArrayIndex - 1)
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            objrst.Close()

            ' forca o rele 2
            TX = Chr(gbytID) & Chr(6) & Chr(long_Offset \ 256) & Chr(long_Offset Mod 256) & Chr(0) & Chr(8)


            ' The entry uses the same TimeOut of 1000 as the other three relay commands.
            gAsyncCmmdSend(ArrayIndex).Buffer = TX
            gAsyncCmmdSend(ArrayIndex).TimeOut = 1000
            gAsyncCmmdSend(ArrayIndex).CommandIndex = 1733
        End If
    End Sub

    ''' <summary>
    ''' Closes only this child form; frmMain, its MDI parent, stays open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Nothing runs on load, so the lamps keep their designer state until funblnUpdateStatusALarm
    ''' is first called.
    ''' </summary>
    Private Sub frmWTC211_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
