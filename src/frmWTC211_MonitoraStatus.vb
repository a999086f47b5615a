' Reads four status words for the current equipment from its "<name>_Modbus" table in gdbTrab,
' lights this form's bulb widgets bit by bit, and queues relay force and reset commands.
' funblnUpdateStatusALarm is the public entry point. It calls funbln_GetStatusAlarm to fill four
' integers by reference, then passes them to AtualizaLeds, which maps their bits onto widgets, but
' only when the read succeeded. Each of the four relay buttons looks up the SRRL register offset
' in the same table and appends one six-byte write command to the shared gAsyncCmmdSend array, and
' only while bit 0 of gintOnLineStatus is set. Option Compare Text makes string comparisons here,
' including the Select Case on Mnemonico, ignore letter case.
Option Compare Text

Public Class frmWTC211_MonitoraStatus

    Private Sub frmWTC211_MonitoraStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' The form attaches itself as an MDI child of the default frmMain instance and shows that
    ''' parent during construction, so every new instance appears inside the main window without the
    ''' caller setting MdiParent. WinForms requires the parent to be an MDI container when MdiParent
    ''' is assigned.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub
    ''' <summary>
    ''' Returns True only when the four values were read and every bulb was updated. The four locals
    ''' start at zero, so a mnemonic with no row in the table leaves its value at 0 and AtualizaLeds
    ''' turns all of its bulbs off; with no SGER row, for example, the memory and both reset-status
    ''' bulbs go dark. When the read fails, AtualizaLeds is not called and the bulbs keep whatever
    ''' they showed before. Exceptions thrown while updating the widgets are caught here and also
    ''' give False.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim intVlrSTALR As Integer
        Dim intSBRCH As Integer
        Dim intSRL As Integer
        Dim intSGER As Integer

        Try
            If funbln_GetStatusAlarm(intVlrSTALR, intSBRCH, intSRL, intSGER) Then
                Call AtualizaLeds(intVlrSTALR, intSBRCH, intSRL, intSGER)
                funblnUpdateStatusALarm = True

            Else

                funblnUpdateStatusALarm = False
            End If
        Catch ex As Exception
            funblnUpdateStatusALarm = False
        End Try
        ' The return value is whatever the branches above assigned to the function name.
        Return funblnUpdateStatusALarm

    End Function
    ''' <summary>
    ''' Fills the four ByRef arguments from rows whose Mnemonico is STALR, SBRCH, SRL or SGER. Only
    ''' matched mnemonics are written, so an argument with no row keeps the caller's value, and if a
    ''' mnemonic appears in more than one row the last row read wins. Returns False when no rows
    ''' match at all or when anything throws, including the database open or a Valor that cannot be
    ''' converted to Integer, such as a Null.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrSTALR As Integer, _
                                          ByRef pintSBRCH As Integer, _
                                          ByRef pintSRL As Integer, _
                                          ByRef pintSGER As Integer) _
                                          As Boolean
        Dim rsADO As DAO.Recordset = Nothing
        Try

            Dim strSQL As String = ""
            Dim intIDequip As Integer = 0
            ' Only the equipment name is used below, where it selects the table to read.
            Dim strNomeEqui As String = ""

            'pegando ID e nome da tabela
            Call Sub_GetIDandNomeEqui(intIDequip, strNomeEqui)


            ' Square brackets quote the table name, and every "]" is stripped from the equipment
            ' name so it cannot end the quoted identifier early; an equipment named ABC reads
            ' table [ABC_Modbus].
            strSQL = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'STALR' or Mnemonico = 'SBRCH' or Mnemonico = 'SRL' or Mnemonico = 'SGER' ; "
            rsADO = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rsADO.EOF Then
                Do While Not rsADO.EOF
                    ' Because of Option Compare Text, a stored mnemonic such as "stalr" still
                    ' matches the "STALR" case.
                    Select Case rsADO.Fields("Mnemonico").Value
                        Case "STALR"
                            pintVlrSTALR = rsADO.Fields("Valor").Value

                        Case "SBRCH"
                            pintSBRCH = rsADO.Fields("Valor").Value

                        Case "SRL"
                            pintSRL = rsADO.Fields("Valor").Value

                        Case "SGER"
                            pintSGER = rsADO.Fields("Valor").Value

                    End Select
                    rsADO.MoveNext()
                Loop
            Else
                ' The recordset is closed before the early exit so the empty result is not left
                ' open.
                rsADO.Close()
                funbln_GetStatusAlarm = False
                Exit Function
            End If

            'RECORDSET TEM QE SER FECHADO AQUI POEHXEXE DESGRAÇA
            rsADO.Close()

            funbln_GetStatusAlarm = True

        Catch ex As Exception
            ' rsADO is still Nothing when OpenRecordset itself fails, hence the check before
            ' closing.
            If rsADO IsNot Nothing Then rsADO.Close()
            funbln_GetStatusAlarm = False
        End Try
    End Function


    ''' <summary>
    ''' Each indicator is a widget whose first device is cast to a StopLight, and that StopLight's
    ''' first bulb is the one switched. STALR bits 0–4 drive alarm 1 on channels 1–5 and bits 5–9
    ''' drive alarm 2 on channels 1–5. SBRCH uses the same split for burnout low and burnout high.
    ''' SRL bits 0–1 drive relays 1 and 2, and SGER bits 0–2 drive memory, reset default and reset
    ''' relay. Higher bits are ignored. A first device that is not a StopLight makes CType throw,
    ''' and the exception propagates to funblnUpdateStatusALarm.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal sintVlrSTALR As Integer, ByVal sintSBRCH As Integer, ByVal sintSRL As Integer, ByVal sintSGER As Integer)
        Dim intIDequip As Integer = 0
        Dim strNomeEqui As String = ""

        'pegando ID e nome da tabela
        Call Sub_GetIDandNomeEqui(intIDequip, strNomeEqui)

        '/// Alarmes Canal 1
        Dim myControl As GraphicsServer.GSNet.Widgets.StopLight
        Dim myBulb As GraphicsServer.GSNet.Widgets.Bulb


        ' Led do Alarme 1 Canal 1
        myControl = CType(VbWidgetAl1C0.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl1Tr0 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Alarme 1 Canal 2
        myControl = CType(VbWidgetAl1C1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl1Tr1 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Alarme 1 Canal 3
        myControl = CType(VbWidgetAl1C2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl1Tr2 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Alarme 1 Canal 4
        myControl = CType(VbWidgetAl1C3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl1Tr3 As GraphicsServer.GSNet.Widgets.Bulb = myBulb


        ' Led do Alarme 1 Canal 5
        myControl = CType(VbWidgetAl1C4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl1Tr4 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Ligando Led do Alarme 1 Canal 1 do WTC
        If (sintVlrSTALR And 1) = 1 Then
            ' Every bulb is set explicitly on or off, so a bit that clears also turns its bulb
            ' off. Example: STALR = 37 (32 + 4 + 1) lights alarm 1 channel 1, alarm 1 channel 3
            ' and alarm 2 channel 1, and turns the other seven alarm bulbs off.
            bulbAl1Tr0.IsActive = True
        Else
            bulbAl1Tr0.IsActive = False
        End If

        ' Ligando Led do Alarme 1 Canal 2 do WTC
        If (sintVlrSTALR And 2) = 2 Then
            bulbAl1Tr1.IsActive = True
        Else
            bulbAl1Tr1.IsActive = False
        End If

        ' Ligando Led do Alarme 1 Canal 3 do WTC
        If (sintVlrSTALR And 4) = 4 Then
            bulbAl1Tr2.IsActive = True
        Else
            bulbAl1Tr2.IsActive = False
        End If

        ' Ligando Led do Alarme 1 Canal 4 do WTC
        If (sintVlrSTALR And 8) = 8 Then
            bulbAl1Tr3.IsActive = True
        Else
            bulbAl1Tr3.IsActive = False
        End If

        ' Ligando Led do Alarme 1 Canal 5 do WTC
        If (sintVlrSTALR And 16) = 16 Then
            bulbAl1Tr4.IsActive = True
        Else
            bulbAl1Tr4.IsActive = False
        End If

        ' Led do Alarme 2 Canal 1
        myControl = CType(VbWidgetAl2C0.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl2Tr0 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Alarme 2 Canal 2
        myControl = CType(VbWidgetAl2C1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl2Tr1 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Alarme 2 Canal 3
        myControl = CType(VbWidgetAl2C2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl2Tr2 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Alarme 2 Canal 4
        myControl = CType(VbWidgetAl2C3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl2Tr3 As GraphicsServer.GSNet.Widgets.Bulb = myBulb


        ' Led do Alarme 2 Canal 5
        myControl = CType(VbWidgetAl2C4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbAl2Tr4 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Ligando Led do Alarme 2 Canal 1 do WTC
        If (sintVlrSTALR And 32) = 32 Then
            ' Alarm 2 uses the next five bits of the same STALR word, masks 32 to 512.
            bulbAl2Tr0.IsActive = True
        Else
            bulbAl2Tr0.IsActive = False
        End If

        ' Ligando Led do Alarme 2 Canal 2 do WTC
        If (sintVlrSTALR And 64) = 64 Then
            bulbAl2Tr1.IsActive = True
        Else
            bulbAl2Tr1.IsActive = False
        End If

        ' Ligando Led do Alarme 2 Canal 3 do WTC
        If (sintVlrSTALR And 128) = 128 Then
            bulbAl2Tr2.IsActive = True
        Else
            bulbAl2Tr2.IsActive = False
        End If

        ' Ligando Led do Alarme 2 Canal 4 do WTC
        If (sintVlrSTALR And 256) = 256 Then
            bulbAl2Tr3.IsActive = True
        Else
            bulbAl2Tr3.IsActive = False
        End If

        ' Ligando Led do Alarme 2 Canal 5 do WTC
        If (sintVlrSTALR And 512) = 512 Then
            bulbAl2Tr4.IsActive = True
        Else
            bulbAl2Tr4.IsActive = False
        End If


        '/// Busrnout
        ' Led do Burnout Lo Canal 1
        myControl = CType(VbWSBOLowC0.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnLwTr0 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Burnout Low Canal 2
        myControl = CType(VbWSBOLowC1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnLwTr1 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Burnout Lo Canal 3
        myControl = CType(VbWSBOLowC2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnLwTr2 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Burnout Lo Canal 4
        myControl = CType(VbWSBOLowC3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnLwTr3 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Burnout Lo Canal 5
        myControl = CType(VbWSBOLowC4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnLwTr4 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Ligando Led do Burnout LO Canal 1 do WTC
        If (sintSBRCH And 1) = 1 Then
            ' SBRCH mirrors the STALR layout: masks 1 to 16 are burnout low for channels 1–5.
            bulbBrnLwTr0.IsActive = True
        Else
            bulbBrnLwTr0.IsActive = False
        End If

        ' Ligando Led do Burnout LO Canal 2 do WTC
        If (sintSBRCH And 2) = 2 Then
            bulbBrnLwTr1.IsActive = True
        Else
            bulbBrnLwTr1.IsActive = False
        End If

        ' Ligando Led do Burnout LO Canal 3 do WTC
        If (sintSBRCH And 4) = 4 Then
            bulbBrnLwTr2.IsActive = True
        Else
            bulbBrnLwTr2.IsActive = False
        End If

        ' Ligando Led do Burnout LO Canal 4 do WTC
        If (sintSBRCH And 8) = 8 Then
            bulbBrnLwTr3.IsActive = True
        Else
            bulbBrnLwTr3.IsActive = False
        End If

        ' Ligando Led do Burnout LO Canal 5 do WTC
        If (sintSBRCH And 16) = 16 Then
            bulbBrnLwTr4.IsActive = True
        Else
            bulbBrnLwTr4.IsActive = False
        End If


        ' Led do Burnout HI Canal 1
        myControl = CType(VbWSBOHighC0.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnHighTr0 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Burnout Hi Canal 2
        myControl = CType(VbWSBOHighC1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnHighTr1 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Burnout Hi Canal 3
        myControl = CType(VbWSBOHighC2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnHighTr2 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Burnout Hi Canal 4
        myControl = CType(VbWSBOHighC3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnHighTr3 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Burnout Hi Canal 5
        myControl = CType(VbWSBOHighC4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbBrnHighTr4 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Ligando Led do Burnout HI Canal 1 do WTC
        If (sintSBRCH And 32) = 32 Then
            ' Masks 32 to 512 of SBRCH are burnout high for channels 1–5, so SBRCH = 33 lights
            ' burnout low and burnout high on channel 1 only.
            bulbBrnHighTr0.IsActive = True
        Else
            bulbBrnHighTr0.IsActive = False
        End If

        ' Ligando Led do Burnout HI Canal 2 do WTC
        If (sintSBRCH And 64) = 64 Then
            bulbBrnHighTr1.IsActive = True
        Else
            bulbBrnHighTr1.IsActive = False
        End If

        ' Ligando Led do Burnout HI Canal 3 do WTC
        If (sintSBRCH And 128) = 128 Then
            bulbBrnHighTr2.IsActive = True
        Else
            bulbBrnHighTr2.IsActive = False
        End If

        ' Ligando Led do Burnout HI Canal 4 do WTC
        If (sintSBRCH And 256) = 256 Then
            bulbBrnHighTr3.IsActive = True
        Else
            bulbBrnHighTr3.IsActive = False
        End If

        ' Ligando Led do Burnout HI Canal 5 do WTC
        If (sintSBRCH And 512) = 512 Then
            bulbBrnHighTr4.IsActive = True
        Else
            bulbBrnHighTr4.IsActive = False
        End If


        '///################################

        ' Led do Rele 1
        myControl = CType(VbWidgetRele1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbRele1 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Rele 2
        myControl = CType(VbWidgetRele2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbRele2 As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Ligando Led Rele 1 do WTC
        If (sintSRL And 1) = 1 Then
            ' Only the two lowest bits of SRL are shown; SRL = 3 lights both relay bulbs.
            bulbRele1.IsActive = True
        Else
            bulbRele1.IsActive = False
        End If

        ' Ligando Led Rele 2 do WTC
        If (sintSRL And 2) = 2 Then
            bulbRele2.IsActive = True
        Else
            bulbRele2.IsActive = False
        End If

        ' Led do Status Geral de Memoria
        myControl = CType(VbWidgetMem.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbMem As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Status Geral Reset Default
        myControl = CType(VbWidgetResetDefault.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbResetDefault As GraphicsServer.GSNet.Widgets.Bulb = myBulb

        ' Led do Status Geral Reset Rele
        myControl = CType(VbWidgetResetRele.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
        myBulb = myControl.BulbList.GetBulb(0)
        Dim bulbResetRele As GraphicsServer.GSNet.Widgets.Bulb = myBulb


        ' Ligando Led Status Geral Memória
        If (sintSGER And 1) = 1 Then
            ' SGER = 5 (4 + 1) lights the memory and reset relay bulbs and turns reset default
            ' off.
            bulbMem.IsActive = True
        Else
            bulbMem.IsActive = False
        End If

        ' Ligando Led Status Geral Reset Default
        If (sintSGER And 2) = 2 Then
            bulbResetDefault.IsActive = True
        Else
            bulbResetDefault.IsActive = False
        End If

        ' Ligando Led Status Geral Reset Rele
        If (sintSGER And 4) = 4 Then
            bulbResetRele.IsActive = True
        Else
            bulbResetRele.IsActive = False
        End If

        ' The whole form is repainted once after all bulbs are set, so the new states appear
        ' together.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Queues a write of value 4 to the SRRL register. All four relay buttons share this sequence
    ''' and write to the same register. They differ only in the value (reset relay 1 = 1, reset
    ''' relay 2 = 2, force relay 1 = 4, force relay 2 = 8) and the CommandIndex (1730 to 1733).
    ''' Nothing is queued and no message is shown while bit 0 of gintOnLineStatus is clear.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngArraySize As Long = 0
        Dim strTemp As String = ""

        ' verifica estado
        If (gintOnLineStatus And 1) Then
            ' prepare for update
            lngArraySize = UBound(gAsyncCmmdSend) + 1
            ' The slot is reserved before the lookup. UBound + 1 is the index one past the current
            ' last element, and ReDim Preserve keeps the commands already queued; with elements
            ' 0..2 queued, the new command goes into index 3.
            ReDim Preserve gAsyncCmmdSend(lngArraySize)

            'pegando offset do SRRL
            Dim intIDequip As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intIDequip, strNomeEqui)

            Dim strSQL As String = ""
            Dim rsADO As DAO.Recordset

            strSQL = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'SRRL' ; "
            rsADO = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intoffset As Integer = 0
            If Not rsADO.EOF Then
                ' If several SRRL rows exist, the Offset of the first row returned is used.
                intoffset = rsADO.Fields("Offset").Value
            Else
                rsADO.Close()
                ' Shrinking back to lngArraySize - 1 restores the original upper bound, so a
                ' missing SRRL row leaves no empty command in the queue.
                ReDim Preserve gAsyncCmmdSend(lngArraySize - 1)
                ' The message text is picked by adding the current language index to 233.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rsADO.Close()


            ' The six characters follow the Modbus write-single-register layout: unit ID from
            ' gbytID, function 6, register address high then low byte, and the 16-bit value high
            ' then low byte. For offset 300 the address bytes are Chr(1) and Chr(44), because 300
            ' = 1 × 256 + 44. The offset must be 0–65535 to fit the two address bytes.
            strTemp = Chr(gbytID) & _
                      Chr(6) & _
                      Chr(intoffset \ 256) & _
                      Chr(intoffset Mod 256) & _
                      Chr(0) & _
                      Chr(4)

            ' insert data
            gAsyncCmmdSend(lngArraySize).Buffer = strTemp
            ' The command is filled in only here, setting Buffer, TimeOut and CommandIndex on the
            ' slot reserved earlier.
            gAsyncCmmdSend(lngArraySize).TimeOut = 1000
            gAsyncCmmdSend(lngArraySize).CommandIndex = 1732


        End If

    End Sub

    ''' <summary>
    ''' Same sequence as cmdForceRele1_Click, with value 1 and CommandIndex 1730.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim lngArraySize As Long = 0
        Dim strTemp As String = ""

        ' verifica estado
        If (gintOnLineStatus And 1) Then
            ' prepare for update
            lngArraySize = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArraySize)

            Dim intIDequip As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intIDequip, strNomeEqui)

            Dim strSQL As String = ""
            Dim rsADO As DAO.Recordset

            strSQL = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'SRRL' ; "
            rsADO = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intoffset As Integer = 0
            If Not rsADO.EOF Then
                intoffset = rsADO.Fields("Offset").Value
            Else
                rsADO.Close()
                ReDim Preserve gAsyncCmmdSend(lngArraySize - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rsADO.Close()


            strTemp = Chr(gbytID) & _
                      Chr(6) & _
                      Chr(intoffset \ 256) & _
                      Chr(intoffset Mod 256) & _
                      Chr(0) & _
                      Chr(1)

            gAsyncCmmdSend(lngArraySize).Buffer = strTemp
            gAsyncCmmdSend(lngArraySize).TimeOut = 1000
            gAsyncCmmdSend(lngArraySize).CommandIndex = 1730


        End If

    End Sub

    ''' <summary>
    ''' Same sequence as cmdForceRele1_Click, with value 2 and CommandIndex 1731.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click
        Dim lngArraySize As Long = 0
        Dim strTemp As String = ""

        ' verifica estado
        If (gintOnLineStatus And 1) Then
            ' prepare for update
            lngArraySize = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArraySize)

            'pegando offset do SRRL
            Dim intIDequip As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intIDequip, strNomeEqui)

            Dim strSQL As String = ""
            Dim rsADO As DAO.Recordset

            strSQL = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'SRRL' ; "
            rsADO = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intoffset As Integer = 0
            If Not rsADO.EOF Then
                intoffset = rsADO.Fields("Offset").Value
            Else
                rsADO.Close()
                ReDim Preserve gAsyncCmmdSend(lngArraySize - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rsADO.Close()

            strTemp = Chr(gbytID) & _
                      Chr(6) & _
                      Chr(intoffset \ 256) & _
                      Chr(intoffset Mod 256) & _
                      Chr(0) & _
                      Chr(2)

            gAsyncCmmdSend(lngArraySize).Buffer = strTemp
            gAsyncCmmdSend(lngArraySize).TimeOut = 1000
            gAsyncCmmdSend(lngArraySize).CommandIndex = 1731


        End If

    End Sub

    ''' <summary>
    ''' Same sequence as cmdForceRele1_Click, with value 8 and CommandIndex 1733.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click
        Dim lngArraySize As Long = 0
        Dim strTemp As String = ""

        ' verifica estado
        If (gintOnLineStatus And 1) Then
            ' prepare for update
            lngArraySize = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArraySize)

            'pegando offset do comando
            Dim intIDequip As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intIDequip, strNomeEqui)

            Dim strSQL As String = ""
            Dim rsADO As DAO.Recordset

            strSQL = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'SRRL' ; "
            rsADO = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intoffset As Integer = 0
            If Not rsADO.EOF Then
                intoffset = rsADO.Fields("Offset").Value
            Else
                rsADO.Close()
                ReDim Preserve gAsyncCmmdSend(lngArraySize - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rsADO.Close()

            strTemp = Chr(gbytID) & _
                      Chr(6) & _
                      Chr(intoffset \ 256) & _
                      Chr(intoffset Mod 256) & _
                      Chr(0) & _
                      Chr(8)

            gAsyncCmmdSend(lngArraySize).Buffer = strTemp
            gAsyncCmmdSend(lngArraySize).TimeOut = 1000
            gAsyncCmmdSend(lngArraySize).CommandIndex = 1733


        End If

    End Sub

    ''' <summary>
    ''' Closes only this form; the MDI parent frmMain stays open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
