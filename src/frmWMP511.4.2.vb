' Shows and edits the WMP511 parameter set stored in the WMP511_Config table, where each setting
' is one integer row keyed by Offset. funBlnUpdateFormWMP511 runs a module-level upload first,
' then AtualizaCampos reads each offset through FunIntGetValue into text boxes, option buttons,
' the PV/setpoint meter and the indicator bulbs. Sub_UpdTableWMP511 goes the other way, writing
' the controls back through SubSetValue, and runs when the form closes. Both directions hold
' gblnComesFromUpdWMP True while they change controls. cmdLeitura toggles bit 16 of the shared
' gintOnLineStatus to mark continuous reading, and sending is disabled while that bit is set.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the upload, the field refresh and the UI clean-up all finish.
    ''' AtualizaCampos catches its own errors and shows a message box, so a failure while filling
    ''' fields still ends with True here. A failure in the upload or the clean-up jumps to the
    ''' handler, returns False, and leaves the progress bar open.
    ''' </summary>
    Function funBlnUpdateFormWMP511() As Boolean

        On Error GoTo err_Renamed

        funBlnUpdateFormWMP511 = False

        ' The upload must run before AtualizaCampos so the form reads the values it has just
        ' written to the table.
        Mod_Comm.Mod_Funbool_UpdateUploadWMP511()

        Call AtualizaCampos()

        Call Me.Refresh()

        ' The progress bar and status panel are only closed after the form has been repainted with
        ' the new values.
        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        funBlnUpdateFormWMP511 = True

        Exit Function
err_Renamed:

        funBlnUpdateFormWMP511 = False
    End Function

    ''' <summary>
    ''' Each FunIntGetValue call opens its own recordset, so an offset read several times is fetched
    ''' from the table each time. A missing or Null row reads as 0, which is why several fields fall
    ''' back to a default when the stored value is 0.
    ''' </summary>
    Private Sub AtualizaCampos()
        ' 12 de maio de 2010
        ' Descrição: rotina que atualiza o formulario do WMP511

        On Error GoTo err_Renamed

        ' The flag stays True while controls change. If an error jumps to the handler, this
        ' routine does not reset it to False.
        gblnComesFromUpdWMP = True

        ' Offset 4 selects the PV input type: 0 is frequency, and any other value is analog. The
        ' same rule drives the PV bulbs further down.
        If FunIntGetValue(4) = 0 Then
            optInputPVFreq.Checked = True
        Else
            optInputPVAna.Checked = True
        End If

        ' A stored filter of 0 or less shows as 5. Sub_UpdTableWMP511 stores 0 for a blank filter,
        ' so a blank box comes back as 5 on the next load.
        If FunIntGetValue(17) > 0 Then
            txtFiltroPV.Text = FunIntGetValue(17)
        Else
            txtFiltroPV.Text = 5
        End If

        If FunIntGetValue(6) > 0 Then
            txtFrequenciaPV.Text = FunIntGetValue(6)
        Else
            txtFrequenciaPV.Text = 5000
        End If

        txtRotMin.Text = FunIntGetValue(7)

        ' The Else branch also shows 0, so any value of 0 or less displays as 0.
        If FunIntGetValue(8) > 0 Then
            txtRotMax.Text = FunIntGetValue(8)
        Else
            txtRotMax.Text = 0
        End If

        If FunIntGetValue(18) > 0 Then
            txtZero_retrans.Text = FunIntGetValue(18)
        Else
            txtZero_retrans.Text = 0
        End If

        If FunIntGetValue(19) > 0 Then
            txtSpan_retrans.Text = FunIntGetValue(19)
        Else
            txtSpan_retrans.Text = 5000
        End If

        ' Offset 5 selects the setpoint source: 0 is remote, and any other value is local. The
        ' same choice is set again on the optSPRemoto/optSPLocal pair further down.
        If FunIntGetValue(5) = 0 Then
            optRemotoSP.Checked = True
            optSPRemoto.Checked = True
        Else
            optSPLocal.Checked = True
            optManualSP.Checked = True
        End If

        ' Only a negative value falls back to 3000, so a stored 0 is shown as 0. Most other fields
        ' instead treat 0 as missing.
        If FunIntGetValue(9) >= 0 Then
            txtRotMinAtuadorFechaSP.Text = FunIntGetValue(9)
        Else
            txtRotMinAtuadorFechaSP.Text = 3000
        End If

        txtRotMaxAtuadorAbertoSP.Text = FunIntGetValue(10)

        txtTempExcursaoValSP.Text = FunIntGetValue(16)
        txtTempReleLig.Text = FunIntGetValue(13)
        txtTempReleDeslig.Text = FunIntGetValue(14)

        txtZonaMorta.Text = FunIntGetValue(11)
        txtRotProt.Text = FunIntGetValue(12)
        txtRotFechaAtuador.Text = FunIntGetValue(15)

        ' Alarm mode codes are 0 = off, 1 = low, and any other value = high. Sub_UpdTableWMP511
        ' writes back 0, 1 or 2.
        If FunIntGetValue(20) = 0 Then
            optAlarme1_Off.Checked = True
        Else
            If FunIntGetValue(20) = 1 Then
                optAlarme1_Low.Checked = True
            Else
                optAlarme1_High.Checked = True
            End If
        End If

        txtAlarme1SP.Text = FunIntGetValue(21)
        txtHistereseAlarme1.Text = FunIntGetValue(22)

        If FunIntGetValue(23) = 0 Then
            optAlarme2_Off.Checked = True
        Else
            If FunIntGetValue(23) = 1 Then
                optAlarme2_Low.Checked = True
            Else
                optAlarme2_High.Checked = True
            End If
        End If

        txtAlarme2SP.Text = FunIntGetValue(24)
        txtHistereseAlarme2.Text = FunIntGetValue(25)
        txtId.Text = FunIntGetValue(26)

        ' Offset 27 is a baud-rate code: 0 gives 4800, 1 gives 9600, and any other value gives
        ' 19200. The box only displays the rate and is never parsed back.
        If FunIntGetValue(27) = 0 Then
            txtBR.Text = "4800"
        Else
            If FunIntGetValue(27) = 1 Then
                txtBR.Text = "9600"
            Else
                txtBR.Text = "19200"
            End If
        End If

        Dim sName As String
        Dim MeterPV As GraphicsServer.GSNet.Widgets.Meter
        Dim mnSetPoint As GraphicsServer.GSNet.Widgets.NeedleBase
        Dim mnPV As GraphicsServer.GSNet.Widgets.NeedleBase

        sName = VbWidgetPVSP.Widget.DeviceList.GetDevice(0).DeviceName
        MeterPV = VbWidgetPVSP.Widget.DeviceList.GetDevice(0)

        ' On this meter, needle index 1 is the process value and index 0 is the setpoint.
        mnPV = MeterPV.NeedleList(1)
        mnSetPoint = MeterPV.NeedleList(0)

        Dim MeterZone1 As GraphicsServer.GSNet.Widgets.MeterZone
        Dim MeterZone2 As GraphicsServer.GSNet.Widgets.MeterZone
        Dim MeterZone3 As GraphicsServer.GSNet.Widgets.MeterZone

        ' The three zones split the scale at offsets 9 and 10. For example, with 7 = 0, 9 = 3000,
        ' 10 = 7000 and 8 = 10000, the zones cover 0–3000, 3000–7000 and 7000–10000, and the scale
        ' runs 0–10000.
        MeterZone1 = MeterPV.MeterZoneList.Item(0)
        MeterZone2 = MeterPV.MeterZoneList.Item(1)
        MeterZone3 = MeterPV.MeterZoneList.Item(2)

        MeterZone1.ValueStart = FunIntGetValue(7)
        MeterZone1.ValueEnd = FunIntGetValue(9)

        MeterZone2.ValueStart = FunIntGetValue(9)
        MeterZone2.ValueEnd = FunIntGetValue(10)

        MeterZone3.ValueStart = FunIntGetValue(10)
        MeterZone3.ValueEnd = FunIntGetValue(8)

        MeterPV.ScaleValueMin = FunIntGetValue(7)
        MeterPV.ScaleValueMax = FunIntGetValue(8)

        mnPV.Value = FunIntGetValue(0)

        If mnPV.Value = 0 Then
            mnPV.Value = 0
        End If

        mnSetPoint.Value = FunIntGetValue(2)

        ' Only in local setpoint mode can the user type a new setpoint. In remote mode the box
        ' shows the stored setpoint (offset 2) and is locked.
        If optSPLocal.Checked = True Then
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
        Else
            txtAterarParaSPLocal.Text = FunIntGetValue(2)
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False
        End If

        Dim stlUP As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlDOWN As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlAL1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlAL2 As GraphicsServer.GSNet.Widgets.StopLight

        Dim buUP As GraphicsServer.GSNet.Widgets.Bulb
        Dim buDOWN As GraphicsServer.GSNet.Widgets.Bulb
        Dim buAL1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim buAL2 As GraphicsServer.GSNet.Widgets.Bulb

        stlUP = VbWidgetUp.Widget.DeviceList.Item(0)
        stlDOWN = VbWidgetDown.Widget.DeviceList.Item(0)
        stlAL1 = VbWidgetAlarme1.Widget.DeviceList.Item(0)
        stlAL2 = VbWidgetAlarme2.Widget.DeviceList.Item(0)

        buUP = stlUP.BulbList.GetBulb(0)
        buDOWN = stlDOWN.BulbList.GetBulb(0)
        buAL1 = stlAL1.BulbList.GetBulb(0)
        buAL2 = stlAL2.BulbList.GetBulb(0)

        ' Offset 3 is a bit field. 256, 512, 1024 and 2048 light the up, down, alarm 1 and alarm 2
        ' bulbs; bit 1 is manual mode; 16 and 32 are the up and down commands.
        If (FunIntGetValue(3) And 256) = 256 Then
            buUP.IsActive = True
        Else
            buUP.IsActive = False
        End If

        If (FunIntGetValue(3) And 512) = 512 Then
            buDOWN.IsActive = True
        Else
            buDOWN.IsActive = False
        End If

        If (FunIntGetValue(3) And 1024) = 1024 Then
            buAL1.IsActive = True
        Else
            buAL1.IsActive = False
        End If

        If (FunIntGetValue(3) And 2048) = 2048 Then
            buAL2.IsActive = True
        Else
            buAL2.IsActive = False
        End If

        ' The relay group can only be used in manual mode.
        If (FunIntGetValue(3) And 1) = 1 Then
            optManual.Checked = True
            gbReles.Enabled = True
        Else
            optAutomatico.Checked = True
            gbReles.Enabled = False
        End If

        If (FunIntGetValue(3) And 16) = 16 Then
            optUp.Checked = True

        End If

        ' If both 16 and 32 are set, down wins because up is cleared here. For example, offset 3 =
        ' 48 shows down.
        If (FunIntGetValue(3) And 32) = 32 Then
            optDown.Checked = True
            optUp.Checked = False
        End If

        ' With neither direction bit set, for example offset 3 = 1, the stop option is selected.
        If (FunIntGetValue(3) And 16) = 0 And (FunIntGetValue(3) And 32) = 0 Then
            optParar.Checked = True
        End If

        Dim stllocal As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlremoto As GraphicsServer.GSNet.Widgets.StopLight

        Dim bulocal As GraphicsServer.GSNet.Widgets.Bulb
        Dim buremoto As GraphicsServer.GSNet.Widgets.Bulb

        stllocal = VbWidgetSPLocal.Widget.DeviceList.Item(0)
        stlremoto = VbWidgetSPRemoto.Widget.DeviceList.Item(0)

        bulocal = stllocal.BulbList.GetBulb(0)
        buremoto = stlremoto.BulbList.GetBulb(0)

        If FunIntGetValue(5) = 0 Then
            buremoto.IsActive = True
            bulocal.IsActive = False
        Else
            buremoto.IsActive = False
            bulocal.IsActive = True
        End If

        Dim stlFREQPV As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlANAPV As GraphicsServer.GSNet.Widgets.StopLight

        Dim buFREQPV As GraphicsServer.GSNet.Widgets.Bulb
        Dim buANAPV As GraphicsServer.GSNet.Widgets.Bulb

        stlFREQPV = VbWidgetPVFreq.Widget.DeviceList.Item(0)
        stlANAPV = VbWidgetPVAna.Widget.DeviceList.Item(0)

        buFREQPV = stlFREQPV.BulbList.GetBulb(0)
        buANAPV = stlANAPV.BulbList.GetBulb(0)

        If FunIntGetValue(4) = 0 Then
            buFREQPV.IsActive = True
            buANAPV.IsActive = False
        Else
            buFREQPV.IsActive = False
            buANAPV.IsActive = True
        End If

        If FunIntGetValue(5) = 0 Then
            optSPRemoto.Checked = True
            optSPLocal.Checked = False
        Else
            optSPLocal.Checked = True
            optSPRemoto.Checked = False
        End If

        ' Calibration values (offsets 29–34) and the duplicate PV/setpoint boxes are filled only
        ' after the password check has passed. Otherwise they keep whatever they last held.
        If Mod_Comm.gblnSenhaOk = True Then
            txtZero_do_AD.Text = FunIntGetValue(29)
            txtSpan_do_AD.Text = FunIntGetValue(30)

            txtZero_do_AD1.Text = FunIntGetValue(31)
            txtSpan_do_AD1.Text = FunIntGetValue(32)

            txtZero_pwm.Text = FunIntGetValue(33)
            txtSpan_pwm.Text = FunIntGetValue(34)

            txtSetPoint.Text = FunIntGetValue(2)
            txtSetPoint1.Text = FunIntGetValue(2)
            txtPV.Text = FunIntGetValue(0)
            txtPV1.Text = FunIntGetValue(0)
        End If

        Call Me.Refresh()

        gblnComesFromUpdWMP = False

        Exit Sub
err_Renamed:

        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Writes the screen back to WMP511_Config. For most text fields an empty or non-numeric
    ''' box leaves the stored value as it was, but offsets 17 and 2 store 0 instead.
    ''' </summary>
    Sub Sub_UpdTableWMP511()

        gblnComesFromUpdWMP = True

        ' Each write targets an existing row. An offset with no row is skipped silently by
        ' SubSetValue.
        If optInputPVFreq.Checked = True Then
            SubSetValue(4, 0)
        Else
            SubSetValue(4, 1)
        End If

        If IsNumeric(txtFiltroPV.Text) Then
            SubSetValue(17, txtFiltroPV.Text)
        Else
            ' An empty or non-numeric filter is stored as 0, which the next load shows as the
            ' default 5.
            SubSetValue(17, 0)
        End If

        ' From here on, a blank or non-numeric box leaves the stored value unchanged, unlike
        ' offset 17 above.
        If IsNumeric(txtFrequenciaPV.Text) Then
            SubSetValue(6, txtFrequenciaPV.Text)
        End If

        If IsNumeric(txtRotMin.Text) Then
            SubSetValue(7, txtRotMin.Text)
        End If

        If IsNumeric(txtRotMax.Text) Then
            SubSetValue(8, txtRotMax.Text)
        End If

        If IsNumeric(txtZero_retrans.Text) Then
            SubSetValue(18, txtZero_retrans.Text)
        End If

        If IsNumeric(txtSpan_retrans.Text) Then
            SubSetValue(19, txtSpan_retrans.Text)
        End If

        If optSPLocal.Checked = True Then
            SubSetValue(5, 1)
        Else
            SubSetValue(5, 0)
        End If

        If IsNumeric(txtRotMinAtuadorFechaSP.Text) Then
            SubSetValue(9, txtRotMinAtuadorFechaSP.Text)
        End If

        If IsNumeric(txtRotMaxAtuadorAbertoSP.Text) Then
            SubSetValue(10, txtRotMaxAtuadorAbertoSP.Text)
        End If

        If IsNumeric(txtTempExcursaoValSP.Text) Then
            SubSetValue(16, txtTempExcursaoValSP.Text)
        End If

        If IsNumeric(txtTempReleLig.Text) Then
            SubSetValue(13, txtTempReleLig.Text)
        End If

        If IsNumeric(txtTempReleDeslig.Text) Then
            SubSetValue(14, txtTempReleDeslig.Text)
        End If

        If IsNumeric(txtZonaMorta.Text) Then
            SubSetValue(11, txtZonaMorta.Text)
        End If

        If IsNumeric(txtRotProt.Text) Then
            SubSetValue(12, txtRotProt.Text)
        End If

        If IsNumeric(txtRotFechaAtuador.Text) Then
            SubSetValue(15, txtRotFechaAtuador.Text)
        End If

        If optAlarme1_Off.Checked Then
            SubSetValue(20, 0)
        Else
            If optAlarme1_Low.Checked Then
                SubSetValue(20, 1)
            Else
                SubSetValue(20, 2)
            End If
        End If

        If IsNumeric(txtAlarme1SP.Text) Then
            SubSetValue(21, txtAlarme1SP.Text)
        End If
        If IsNumeric(txtHistereseAlarme1.Text) Then
            SubSetValue(22, txtHistereseAlarme1.Text)
        End If

        If optAlarme2_Off.Checked Then
            SubSetValue(23, 0)
        Else
            If optAlarme2_Low.Checked Then
                SubSetValue(23, 1)
            Else
                SubSetValue(23, 2)
            End If
        End If

        If IsNumeric(txtAlarme2SP.Text) Then
            SubSetValue(24, txtAlarme2SP.Text)
        End If

        If IsNumeric(txtHistereseAlarme2.Text) Then
            SubSetValue(25, txtHistereseAlarme2.Text)
        End If

        If IsNumeric(txtId.Text) Then
            SubSetValue(26, txtId.Text)
        End If

        ' The baud-rate box is refreshed from offset 27 rather than written to it. Changing the
        ' text does not change the stored code.
        If FunIntGetValue(27) = 0 Then
            txtBR.Text = "4800"
        Else
            If FunIntGetValue(27) = 1 Then
                txtBR.Text = "9600"
            Else
                txtBR.Text = "19200"
            End If
        End If

        Dim sName As String

        Dim MeterPV As GraphicsServer.GSNet.Widgets.Meter
        Dim mnSetPoint As GraphicsServer.GSNet.Widgets.NeedleBase
        Dim mnPV As GraphicsServer.GSNet.Widgets.NeedleBase

        sName = VbWidgetPVSP.Widget.DeviceList.GetDevice(0).DeviceName
        MeterPV = VbWidgetPVSP.Widget.DeviceList.GetDevice(0)

        mnPV = MeterPV.NeedleList(1)
        mnSetPoint = MeterPV.NeedleList(0)

        ' The needles show the stored values as they were before the setpoint write below, so a
        ' new local setpoint appears on the meter only after the next AtualizaCampos.
        mnPV.Value = FunIntGetValue(0)
        mnSetPoint.Value = FunIntGetValue(2)

        ' The setpoint is written only when remote is not selected. In local mode, a blank or
        ' non-numeric box stores 0 as the setpoint.
        If optSPRemoto.Checked = False Then
            If IsNumeric(txtAterarParaSPLocal.Text) Then
                SubSetValue(2, txtAterarParaSPLocal.Text)
            Else
                SubSetValue(2, 0)
            End If
        End If

        Dim stlUP As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlDOWN As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlAL1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlAL2 As GraphicsServer.GSNet.Widgets.StopLight

        Dim buUP As GraphicsServer.GSNet.Widgets.Bulb
        Dim buDOWN As GraphicsServer.GSNet.Widgets.Bulb
        Dim buAL1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim buAL2 As GraphicsServer.GSNet.Widgets.Bulb

        stlUP = VbWidgetUp.Widget.DeviceList.Item(0)
        stlDOWN = VbWidgetDown.Widget.DeviceList.Item(0)
        stlAL1 = VbWidgetAlarme1.Widget.DeviceList.Item(0)
        stlAL2 = VbWidgetAlarme2.Widget.DeviceList.Item(0)

        buUP = stlUP.BulbList.GetBulb(0)
        buDOWN = stlDOWN.BulbList.GetBulb(0)
        buAL1 = stlAL1.BulbList.GetBulb(0)
        buAL2 = stlAL2.BulbList.GetBulb(0)

        Dim stllocal As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlremoto As GraphicsServer.GSNet.Widgets.StopLight

        Dim bulocal As GraphicsServer.GSNet.Widgets.Bulb
        Dim buremoto As GraphicsServer.GSNet.Widgets.Bulb

        stllocal = VbWidgetSPLocal.Widget.DeviceList.Item(0)
        stlremoto = VbWidgetSPRemoto.Widget.DeviceList.Item(0)

        bulocal = stllocal.BulbList.GetBulb(0)
        buremoto = stlremoto.BulbList.GetBulb(0)

        Dim stlFREQPV As GraphicsServer.GSNet.Widgets.StopLight
        Dim stlANAPV As GraphicsServer.GSNet.Widgets.StopLight

        Dim buFREQPV As GraphicsServer.GSNet.Widgets.Bulb
        Dim buANAPV As GraphicsServer.GSNet.Widgets.Bulb

        stlFREQPV = VbWidgetPVFreq.Widget.DeviceList.Item(0)
        stlANAPV = VbWidgetPVAna.Widget.DeviceList.Item(0)

        buFREQPV = stlFREQPV.BulbList.GetBulb(0)
        buANAPV = stlANAPV.BulbList.GetBulb(0)

        Dim intAux1 As Integer
        Dim intAux2 As Integer
        intAux1 = 0
        ' Offset 3 is read first so that bits this routine does not manage, such as the bulb bits
        ' 256–2048, are carried over unchanged.
        intAux2 = FunIntGetValue(3)

        ' Each Select Case sets or clears one bit. &HFFFE, &HFFEF and &HFFDF are Integer 65534,
        ' 65519 and 65503, so each And also clears any bit above 15. For example, a stored 785
        ' (512+256+16+1) with Automatic and Up checked and Down unchecked becomes 785 Or 16 = 785,
        ' then 785 And 65534 = 784, and 784 And 65503 = 784.
        Select Case True
            Case optManual.Checked
                intAux2 = (intAux2 Or 1)
            Case Else
                intAux1 = &HFFFE
                intAux2 = intAux2 And intAux1
        End Select

        Select Case True
            Case optUp.Checked
                intAux2 = (intAux2 Or 16)
            Case Else
                intAux1 = &HFFEF
                intAux2 = intAux2 And intAux1
        End Select

        Select Case True
            Case optDown.Checked
                intAux2 = (intAux2 Or 32)
            Case Else
                intAux1 = &HFFDF
                intAux2 = intAux2 And intAux1
        End Select

        ' The rebuilt bit field is written back as one value after all three bits are settled.
        SubSetValue(3, intAux2)

        Call Me.Refresh()

        gblnComesFromUpdWMP = False

    End Sub

    ''' <summary>
    ''' A row whose Valor is Null reads as 0. When no row matches, the result is also 0, because a
    ''' function result that is never assigned keeps the Integer default. The Valor field is
    ''' converted to Integer implicitly because Option Strict is Off.
    ''' </summary>
    Private Function FunIntGetValue(ByVal pintOffset As Integer) As Integer
        'Desc: a partir do offset de entrada busca o valor
        'Entrda: pintOffset - o offset a ser pesquisado
        'Saida: retorna o valor existente

        Dim strsql As String = ""

        ' pintOffset is an Integer, so the text joined into the query can only be a number.
        strsql = "SELECT * FROM WMP511_Config WHERE Offset = " & pintOffset & ";"

        Dim rsTrab511 As DAO.Recordset
        rsTrab511 = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsTrab511.EOF Then
            If Not IsDBNull(rsTrab511.Fields("Valor").Value) Then
                FunIntGetValue = rsTrab511.Fields("Valor").Value
            Else
                FunIntGetValue = 0
            End If
        End If
        ' The recordset is closed on every path that returns normally. An error raised earlier
        ' goes to the caller without closing it.
        rsTrab511.Close()

    End Function

    ''' <summary>
    ''' Only an existing row is changed, and an offset with no row is ignored without notice.
    ''' Callers pass text box contents, which are converted to Integer at the call, and only
    ''' numeric ones.
    ''' </summary>
    Private Sub SubSetValue(ByVal pintOffset As Integer, ByVal pintValor As Integer)
        'Desc: a partir do offset de entrada atribui o valor
        'Entrda: pintOffset - o offset a ser pesquisado
        '        pintValor - o valor do offset a ser atribuido

        Dim strsql As String = ""

        strsql = "SELECT * FROM WMP511_Config WHERE Offset = " & pintOffset & ";"

        Dim rsTrab511 As DAO.Recordset
        rsTrab511 = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Edit followed by Update writes the value to the table at once, so later reads in the
        ' same pass see the new value. String arguments go through Integer conversion: fractions
        ' are rounded, and text outside the Integer range raises an error before this routine
        ' runs.
        If Not rsTrab511.EOF Then
            rsTrab511.Edit()
            rsTrab511.Fields("Valor").Value = pintValor
            rsTrab511.Update()
        End If
        rsTrab511.Close()

    End Sub

    Private Sub cmdLeitura_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLeitura.Click
        ' The caption itself records the state: string 77 means idle, and string 127 means
        ' reading. Option Compare Text makes this comparison case-insensitive. gintLanguage shifts
        ' both indexes to the current language.
        If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
            cmdLeitura.Text = GetStrings(127 + gintLanguage)
            cmdEnviar.Enabled = False
            ' Bit 16 of the shared online status marks continuous reading. Sending is disabled
            ' while it is set, and the other bits are kept.
            gintOnLineStatus = gintOnLineStatus Or 16
        Else
            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            cmdEnviar.Enabled = True
            gintOnLineStatus = gintOnLineStatus And Not 16
        End If
        Call Me.Refresh()
    End Sub

    Private Sub frmWMP511_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Polling stops and the reading bit is cleared before the table is written.
        ' Sub_UpdTableWMP511 has no error handler, so any error it raises passes to the close
        ' event's caller.
        gblnIsCommPolling.IsCommPoll = False
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
        gintOnLineStatus = gintOnLineStatus And Not 16

        ' The form writes the screen back to WMP511_Config every time it closes, including when
        ' the user only viewed it.
        Sub_UpdTableWMP511()

    End Sub

    Private Sub frmWMP511_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cmdLeitura.Text = GetStrings(127 + gintLanguage) Then
        End If
    End Sub

    Private Sub frmWMP511_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
