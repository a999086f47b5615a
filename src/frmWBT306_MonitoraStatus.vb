' Shows a device's live status as LED widgets and lets the user queue relay force and reset
' commands. funblnUpdateStatusALarm reads three status words and hands them to AtualizaLeds, where
' each bit switches one bulb on or off. The four command buttons each read a base register offset
' from the equipment's _Modbus table in gdbTrab, build a six-byte write frame and append it to the
' shared global array gAsyncCmmdSend, but only while bit 0 of gintOnLineStatus is set. Every
' caption comes from GetStrings, shifted by the global gintLanguage.
Imports GraphicsServer.GSNet.Widgets
Public Class frmWBT306_MonitoraStatus
    Inherits System.Windows.Forms.Form

    Private Sub frmWBT306_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Makes the form an MDI child of frmMain, shows the main window and fills in the captions.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Chamada necessária para o Windows Form Designer.
        InitializeComponent()
        'Define o formulário como um FM da tela principal do programa
        Me.MdiParent = frmMain
        ' The main window is shown after MdiParent is set, so this child has a visible container.
        Call frmMain.Show()
        ' Must run after InitializeComponent, because the labels, tabs and buttons it writes to
        ' exist only once that call has run.
        Call sub_UpdateLanguage_frmWBT306_MonitoraStatus()
    End Sub

    ''' <summary>
    ''' Each caption is read with GetStrings using a fixed base index plus gintLanguage, so one
    ''' offset picks a whole language block. For example, with gintLanguage = 0 the first tab reads
    ''' entry 545. Any exception is swallowed, so a failing lookup leaves the captions after it with
    ''' their earlier text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_MonitoraStatus()
        Try

            xtabStatusRele.Text = GetStrings(545 + gintLanguage)
            xtabStatusAlarme.Text = GetStrings(546 + gintLanguage)
            xtabStatusSonda.Text = GetStrings(547 + gintLanguage)
            lblRele1.Text = GetStrings(548 + gintLanguage)
            lblAl1AR1.Text = GetStrings(549 + gintLanguage)
            lblAl1AR2.Text = GetStrings(550 + gintLanguage)
            lblAl2AR1.Text = GetStrings(551 + gintLanguage)
            lblAl2AR2.Text = GetStrings(552 + gintLanguage)
            lblModAR1.Text = GetStrings(553 + gintLanguage)
            lblModAR2.Text = GetStrings(554 + gintLanguage)
            cmdResetRele1.Text = GetStrings(555 + gintLanguage)
            cmdResetRele2.Text = GetStrings(556 + gintLanguage)
            cmdForceRele1.Text = GetStrings(557 + gintLanguage)
            cmdForceRele2.Text = GetStrings(558 + gintLanguage)
            cmdClose.Text = GetStrings(559 + gintLanguage)
            gbAlarme1.Text = GetStrings(560 + gintLanguage)
            gbAlarme2.Text = GetStrings(561 + gintLanguage)
            lblStatusSLock.Text = GetStrings(562 + gintLanguage)
            lblSSCtrlOff.Text = GetStrings(563 + gintLanguage)
            lblSSDefMenor.Text = GetStrings(564 + gintLanguage)
            lblSSDefMaior.Text = GetStrings(565 + gintLanguage)
            lblSSLoop.Text = GetStrings(566 + gintLanguage)
            lblSSProbCS5524.Text = GetStrings(567 + gintLanguage)
            lblSSErroEprom.Text = GetStrings(568 + gintLanguage)
            lblErroLinea.Text = GetStrings(569 + gintLanguage)
            lblSSAccessoReg.Text = GetStrings(570 + gintLanguage)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when funbln_GetStatusAlarm reports success and the LEDs have been redrawn
    ''' from its three values. A False result or any exception, including one raised inside
    ''' AtualizaLeds, returns False and leaves the LEDs as they were.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        ' The three words start at zero: STA for alarms, STR for relays and STS for the probe.
        Dim pintVlrSTA As Integer = 0
        Dim pintVlrSTR As Integer = 0
        Dim pintVlrSTS As Integer = 0

        Try
            If funbln_GetStatusAlarm(pintVlrSTA, pintVlrSTR, pintVlrSTS) Then
                AtualizaLeds(pintVlrSTA, pintVlrSTR, pintVlrSTS)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets every status bulb from the three words. Each bulb is written on every call, on or off,
    ''' so the display shows only the latest values and keeps nothing from earlier calls.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrSTA As Integer, ByVal pintVlrSTR As Integer, ByVal pintVlrSTS As Integer)
        Dim pintIdEqui As Integer = 0
        Dim pstrNomeEqui As String = ""


        Sub_GetIDandNomeEqui(pintIdEqui, pstrNomeEqui)

        '-----------------------------------------------------
        'Pointers para os LEDs de Status Alarme
        Dim StopLight2 As StopLight
        Dim Bulb9 As Bulb
        Dim StopLight6 As StopLight
        Dim Bulb13 As Bulb
        ' Only device 0 of each widget and bulb 0 of that device are used. A widget with no device
        ' or bulb makes the index fail. Nothing here catches that, so the exception reaches
        ' funblnUpdateStatusALarm and makes it return False.
        StopLight2 = VbWidgetAl1C1.Widget.DeviceList.Item(0)
        Bulb9 = StopLight2.BulbList.GetBulb(0)
        Dim StopLight3 As StopLight
        Dim Bulb10 As Bulb
        Dim StopLight7 As StopLight
        Dim Bulb14 As Bulb
        StopLight6 = VbWidgetAl2C1.Widget.DeviceList.Item(0)
        Bulb13 = StopLight6.BulbList.GetBulb(0)


        'Pointers para os LEDs de Status Rele
        StopLight3 = VbWSRRele1.Widget.DeviceList.Item(0)
        Bulb10 = StopLight3.BulbList.GetBulb(0)
        StopLight7 = VbWSRRele2.Widget.DeviceList.Item(0)
        Bulb14 = StopLight7.BulbList.GetBulb(0)

        Dim StopLight4 As StopLight
        Dim Bulb11 As Bulb
        Dim StopLight8 As StopLight
        Dim Bulb15 As Bulb
        StopLight4 = VbWSRA1R1.Widget.DeviceList.Item(0)
        Bulb11 = StopLight4.BulbList.GetBulb(0)
        StopLight8 = VbWSRA1R2.Widget.DeviceList.Item(0)
        Bulb15 = StopLight8.BulbList.GetBulb(0)


        Dim StopLight9 As StopLight
        Dim Bulb16 As Bulb
        Dim StopLight14 As StopLight
        Dim Bulb21 As Bulb
        StopLight9 = VbWSRA2R1.Widget.DeviceList.Item(0)
        Bulb16 = StopLight9.BulbList.GetBulb(0)
        StopLight14 = VbWSRA2R2.Widget.DeviceList.Item(0)
        Bulb21 = StopLight14.BulbList.GetBulb(0)

        Dim StopLight15 As StopLight
        Dim Bulb22 As Bulb
        Dim StopLight19 As StopLight
        Dim Bulb26 As Bulb
        StopLight15 = VbWSRModAtuaR1.Widget.DeviceList.Item(0)
        Bulb22 = StopLight15.BulbList.GetBulb(0)
        StopLight19 = VbWSRModAtuaR2.Widget.DeviceList.Item(0)
        Bulb26 = StopLight19.BulbList.GetBulb(0)


        'Pointers para os LEDs de Status Sonda
        Dim StopLight20 As StopLight
        Dim Bulb27 As Bulb
        Dim StopLight21 As StopLight
        Dim Bulb28 As Bulb
        Dim StopLight22 As StopLight
        Dim Bulb29 As Bulb
        Dim StopLight23 As StopLight
        Dim Bulb30 As Bulb
        Dim StopLight24 As StopLight
        Dim Bulb31 As Bulb
        Dim StopLight25 As StopLight
        Dim Bulb32 As Bulb
        Dim StopLight59 As StopLight
        Dim Bulb36 As Bulb
        Dim StopLight58 As StopLight
        Dim Bulb35 As Bulb
        Dim StopLight57 As StopLight
        Dim Bulb34 As Bulb


        StopLight20 = VbWSSLock.Widget.DeviceList.Item(0)
        StopLight21 = VbWSSCtrlOff.Widget.DeviceList.Item(0)
        StopLight22 = VbWSSDEF_MENOR.Widget.DeviceList.Item(0)
        StopLight23 = VbWSSDefMaior.Widget.DeviceList.Item(0)
        StopLight24 = VbWSSLoop.Widget.DeviceList.Item(0)
        StopLight25 = VbWSSProblemaCS5524.Widget.DeviceList.Item(0)
        StopLight59 = VbWSSErroEprom.Widget.DeviceList.Item(0)
        StopLight58 = VbWSSErroLinea.Widget.DeviceList.Item(0)
        StopLight57 = VbWSSAccessoReg.Widget.DeviceList.Item(0)


        Bulb27 = StopLight20.BulbList.GetBulb(0)
        Bulb28 = StopLight21.BulbList.GetBulb(0)
        Bulb29 = StopLight22.BulbList.GetBulb(0)
        Bulb30 = StopLight23.BulbList.GetBulb(0)
        Bulb31 = StopLight24.BulbList.GetBulb(0)
        Bulb32 = StopLight25.BulbList.GetBulb(0)
        Bulb36 = StopLight59.BulbList.GetBulb(0)
        Bulb35 = StopLight58.BulbList.GetBulb(0)
        Bulb34 = StopLight57.BulbList.GetBulb(0)

        '******************************************
        'Alarme 1
        If (pintVlrSTA And &H1) = 1 Then
            Bulb9.IsActive = True
        Else
            Bulb9.IsActive = False
        End If

        '******************************************
        'Alarme 2
        If (pintVlrSTA And &H2) = 2 Then
            Bulb13.IsActive = True
        Else
            Bulb13.IsActive = False
        End If

        '******************************************
        'Rele 1
        If (pintVlrSTR And &H1) = 1 Then
            Bulb10.IsActive = True
        Else
            Bulb10.IsActive = False
        End If

        '******************************************
        'Rele 2
        If (pintVlrSTR And &H2) = 2 Then
            Bulb14.IsActive = True
        Else
            Bulb14.IsActive = False
        End If

        '******************************************
        'Alarme 1 + Rele 1
        If (pintVlrSTR And &H100) = &H100 Then

            Bulb11.IsActive = True
        Else

            Bulb11.IsActive = False
        End If

        '******************************************
        'Alarme 1 + Rele 2
        If (pintVlrSTR And &H200) = &H200 Then

            Bulb15.IsActive = True
        Else

            Bulb15.IsActive = False
        End If

        '******************************************
        'Alarme 2 + Rele 1
        If (pintVlrSTR And &H400) = &H400 Then
            Bulb16.IsActive = True
        Else
            Bulb16.IsActive = False
        End If

        '******************************************
        'Alarme 2 + Rele 2
        If (pintVlrSTR And &H800) = &H800 Then
            Bulb21.IsActive = True
        Else
            Bulb21.IsActive = False

        End If

        '******************************************
        'Modbus Atuou Rele 1
        If (pintVlrSTR And &H1000) = &H1000 Then

            Bulb22.IsActive = True
        Else

            Bulb22.IsActive = False
        End If

        '******************************************
        'Modbus Atuou Rele 2
        If (pintVlrSTR And &H2000) = &H2000 Then

            Bulb26.IsActive = True
        Else

            Bulb26.IsActive = False
        End If

        '******************************************
        'Sonda Lock
        If (pintVlrSTS And &H1) = 1 Then
            Bulb27.IsActive = True
        Else
            Bulb27.IsActive = False
        End If

        '******************************************
        'Controle Off
        If (pintVlrSTS And &H2) = 2 Then
            Bulb28.IsActive = True
        Else
            Bulb28.IsActive = False
        End If

        '******************************************
        'Def Menor
        If (pintVlrSTS And &H4) = 4 Then
            Bulb29.IsActive = True
        Else
            Bulb29.IsActive = False
        End If

        '******************************************
        'Def Maior
        If (pintVlrSTS And &H8) = 8 Then
            Bulb30.IsActive = True
        Else
            Bulb30.IsActive = False
        End If

        '******************************************
        'Loop Sonda
        If (pintVlrSTS And &H10) = &H10 Then
            Bulb31.IsActive = True
        Else
            Bulb31.IsActive = False
        End If

        '******************************************
        'Problema CS5524
        If (pintVlrSTS And &H40) = &H40 Then
            Bulb32.IsActive = True
        Else
            Bulb32.IsActive = False
        End If

        '******************************************
        'Problema Eprom
        If (pintVlrSTS And &H80) = &H80 Then
            Bulb36.IsActive = True
        Else
            Bulb36.IsActive = False
        End If

        '******************************************
        'Problema Erro Linearização
        If (pintVlrSTS And &H100) = &H100 Then
            Bulb35.IsActive = True
        Else
            Bulb35.IsActive = False
        End If

        '******************************************
        'Problema Acesso  a registros Protegidos
        If (pintVlrSTS And &H200) = &H200 Then
            Bulb34.IsActive = True
        Else
            Bulb34.IsActive = False
        End If

        ' Forces an immediate repaint so the new bulb states show without waiting for a later
        ' paint.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Queues a write of value 4 to the register found under mnemonic RSA for the current
    ''' equipment. The other three buttons repeat these steps and differ only in the value written
    ''' and the CommandIndex.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        'Força um alarme no rele 1
        Dim LLngCmndQtdd As Long = 0
        Dim LStrCmnd As String = ""

        ' Only bit 0 of gintOnLineStatus is tested. When it is clear, the click does nothing and
        ' gives no message.
        If (gintOnLineStatus And 1) Then
            ' Grows the shared array by one slot before the lookup. The new last index is kept so
            ' this handler fills exactly the slot it added.
            LLngCmndQtdd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LLngCmndQtdd)
            Dim pintIdEqui As Integer = 0
            Dim pstrNomeEqui As String = ""
            Dim pstrAux As String = ""

            Sub_GetIDandNomeEqui(pintIdEqui, pstrNomeEqui)
            ' Closing brackets in the equipment name are doubled, so a name containing "]" still
            ' forms a valid bracketed table name such as [Name_Modbus].
            pstrAux = "SELECT * FROM [" & Replace(pstrNomeEqui, "]", "]]") & "_Modbus] Where Mnemonico = 'RSA' ; "

            ' The Offset field of the first matching row becomes the register address. Any further
            ' rows are ignored.
            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(pstrAux, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intAddBase As Integer = 0

            If Not rsTrab.EOF Then
                intAddBase = rsTrab.Fields("Offset").Value
            Else
                rsTrab.Close()
                ' With no RSA row, the slot added above is trimmed off again so no empty command
                ' stays in the array, and the user is warned.
                ReDim Preserve gAsyncCmmdSend(LLngCmndQtdd - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rsTrab.Close()

            ' The frame is the global gbytID, function 6 (the Modbus write-single-register code),
            ' the register address high byte then low byte, and a 16-bit value whose high byte is
            ' zero. For example, an Offset of 300 gives the address bytes 1 and 44. This layout
            ' assumes Offset fits in 16 bits.
            LStrCmnd = Chr(gbytID) & Chr(6) & Chr(intAddBase \ 256) & Chr(intAddBase Mod 256) & vbNullChar & Chr(4)
            gAsyncCmmdSend(LLngCmndQtdd).Buffer = LStrCmnd
            ' Every command from this form gets the same 1000 timeout. Only the buffer and
            ' CommandIndex differ between buttons.
            gAsyncCmmdSend(LLngCmndQtdd).TimeOut = 1000
            gAsyncCmmdSend(LLngCmndQtdd).CommandIndex = 555
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as cmdForceRele1_Click, writing value 1 to the RSA register.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        'Reset do alarme 1
        Dim LLngCmndQtdd As Long = 0
        Dim LStrCmnd As String = ""

        If (gintOnLineStatus And 1) Then
            LLngCmndQtdd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LLngCmndQtdd)
            Dim pintIdEqui As Integer = 0
            Dim pstrNomeEqui As String = ""
            Dim pstrAux As String = ""

            Sub_GetIDandNomeEqui(pintIdEqui, pstrNomeEqui)
            pstrAux = "SELECT * FROM [" & Replace(pstrNomeEqui, "]", "]]") & "_Modbus] Where Mnemonico = 'RSA' ; "

            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(pstrAux, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intAddBase As Integer = 0

            If Not rsTrab.EOF Then
                intAddBase = rsTrab.Fields("Offset").Value
            Else
                rsTrab.Close()
                ReDim Preserve gAsyncCmmdSend(LLngCmndQtdd - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rsTrab.Close()

            ' Same frame as the force command, but the low value byte is 1 instead of 4.
            LStrCmnd = Chr(gbytID) & Chr(6) & Chr(intAddBase \ 256) & Chr(intAddBase Mod 256) & vbNullChar & Chr(1)
            gAsyncCmmdSend(LLngCmndQtdd).Buffer = LStrCmnd
            gAsyncCmmdSend(LLngCmndQtdd).TimeOut = 1000
            gAsyncCmmdSend(LLngCmndQtdd).CommandIndex = 553
        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as cmdForceRele1_Click, writing value 2 to the RSA register.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click
        'Reset do alarme 2
        Dim LLngCmndQtdd As Long = 0
        Dim LStrCmnd As String = ""

        If (gintOnLineStatus And 1) Then
            LLngCmndQtdd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LLngCmndQtdd)
            Dim pintIdEqui As Integer = 0
            Dim pstrNomeEqui As String = ""
            Dim pstrAux As String = ""

            Sub_GetIDandNomeEqui(pintIdEqui, pstrNomeEqui)
            pstrAux = "SELECT * FROM [" & Replace(pstrNomeEqui, "]", "]]") & "_Modbus] Where Mnemonico = 'RSA' ; "

            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(pstrAux, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intAddBase As Integer = 0

            If Not rsTrab.EOF Then
                intAddBase = rsTrab.Fields("Offset").Value
            Else
                rsTrab.Close()
                ReDim Preserve gAsyncCmmdSend(LLngCmndQtdd - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rsTrab.Close()

            ' Low value byte 2. All four buttons write to the same register and are told apart
            ' only by the values 1, 2, 4 and 8.
            LStrCmnd = Chr(gbytID) & Chr(6) & Chr(intAddBase \ 256) & Chr(intAddBase Mod 256) & vbNullChar & Chr(2)
            gAsyncCmmdSend(LLngCmndQtdd).Buffer = LStrCmnd
            gAsyncCmmdSend(LLngCmndQtdd).TimeOut = 1000
            gAsyncCmmdSend(LLngCmndQtdd).CommandIndex = 424
        End If


    End Sub

    ''' <summary>
    ''' Follows the same steps as cmdForceRele1_Click, writing value 8 to the RSA register.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click
        'Força um alarme no rele 2
        Dim LLngCmndQtdd As Long = 0
        Dim LStrCmnd As String = ""

        If (gintOnLineStatus And 1) Then
            LLngCmndQtdd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LLngCmndQtdd)
            Dim pintIdEqui As Integer = 0
            Dim pstrNomeEqui As String = ""
            Dim pstrAux As String = ""

            Sub_GetIDandNomeEqui(pintIdEqui, pstrNomeEqui)
            pstrAux = "SELECT * FROM [" & Replace(pstrNomeEqui, "]", "]]") & "_Modbus] Where Mnemonico = 'RSA' ; "

            Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(pstrAux, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intAddBase As Integer = 0

            If Not rsTrab.EOF Then
                intAddBase = rsTrab.Fields("Offset").Value
            Else
                rsTrab.Close()
                ReDim Preserve gAsyncCmmdSend(LLngCmndQtdd - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            rsTrab.Close()

            ' Low value byte 8. With Offset 300 the six bytes are gbytID, 6, 1, 44, 0, 8.
            LStrCmnd = Chr(gbytID) & Chr(6) & Chr(intAddBase \ 256) & Chr(intAddBase Mod 256) & vbNullChar & Chr(8)
            gAsyncCmmdSend(LLngCmndQtdd).Buffer = LStrCmnd
            gAsyncCmmdSend(LLngCmndQtdd).TimeOut = 1000
            gAsyncCmmdSend(LLngCmndQtdd).CommandIndex = 154
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        'Fecha tela
        Me.Close()
    End Sub

End Class
