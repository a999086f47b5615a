' Moves device settings between the form and the DAO table WMP511_Config, whose rows are keyed by
' Offset and hold an integer Valor. AtualizaCampos reads offsets through FunIntGetValue and fills
' text boxes, option buttons, the meter's zones and needles, and the indicator bulbs.
' Sub_UpdTableWMP511 goes the other way and writes control contents back through SubSetValue. Both
' routines set the shared flag gblnComesFromUpdWMP to True on entry and back to False at their
' normal end. Offset 3 is a status word whose bits drive the bulbs and the jog and up/down
' options, and closing the form saves the controls back to the table.
Option Compare Text

#Region "IMPORTACOES"
Imports DAO
#End Region

Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

#Region "DECLARACOES"

#End Region

#Region "ROTINAS GRAFICAS"

    ''' <summary>
    ''' Fills every control from the table. Each FunIntGetValue call runs its own query, so offset 3
    ''' is read once per bit test. A missing row or a failed lookup comes back as 0, not as an
    ''' error. Errors raised by the widgets jump to the handler at the end.
    ''' </summary>
    Private Sub AtualizaCampos()

        Dim objStopLightPVAna As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbPVAna As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightPVFreq As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbPVFreq As GraphicsServer.GSNet.Widgets.Bulb

        Dim objStopLightSPLocal As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbSPLocal As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightSPRemoto As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbSPRemoto As GraphicsServer.GSNet.Widgets.Bulb

        Dim objStopLightUp As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbUp As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightDown As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbDown As GraphicsServer.GSNet.Widgets.Bulb


        Dim objStopLightAlarme1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbAlarme1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightAlarme2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbAlarme2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim strDeviceName As String
        Dim objMeterDevice As GraphicsServer.GSNet.Widgets.Meter
        Dim objNeedlePV As GraphicsServer.GSNet.Widgets.NeedleBase
        Dim objNeedleSP As GraphicsServer.GSNet.Widgets.NeedleBase
        Dim objFaixaAbaixoRotMin As GraphicsServer.GSNet.Widgets.MeterZone
        Dim objFaixaMeio As GraphicsServer.GSNet.Widgets.MeterZone
        Dim objFaixaAcimaRotMax As GraphicsServer.GSNet.Widgets.MeterZone

        'Rotina que copia os dados da tabela para os campos e atualiza os possiveis grafico de barra ou leds

        On Error GoTo Sub_AtualizaCampos_Erro

        ' Raised before any control changes. The error path never lowers it, so after a failure it
        ' stays True.
        gblnComesFromUpdWMP = True

        '*** INPUTS A/D NA =0 ,FREQ NA =1
        If FunIntGetValue(4) = 0 Then
            ' Stored value 0 selects optInputPVFreq and any other value selects optInputPVAna.
            ' Sub_UpdTableWMP511 writes the same mapping back (Freq checked gives 0).
            optInputPVFreq.Checked = True
        Else
            optInputPVAna.Checked = True
        End If

        '*** AMOSTRAGEM DO FILTRO DIGITAL PV DE O A 50
        If FunIntGetValue(17) > 0 Then
            ' Zero or negative shows the default 5. Because Sub_UpdTableWMP511 writes 0 for a
            ' non-numeric filter box, the next load shows 5 for it.
            txtFiltroPV.Text = FunIntGetValue(17)
        Else
            txtFiltroPV.Text = 5
        End If

        '*** FREQUENCIA PV DE 100 A 5000
        If FunIntGetValue(6) > 0 Then
            ' A stored 0, which is also what a missing row returns, shows as the default 5000.
            txtFrequenciaPV.Text = FunIntGetValue(6)
        Else
            txtFrequenciaPV.Text = 5000
        End If

        '*** FAIXA DE ROTACAO PV MIN
        txtRotMin.Text = FunIntGetValue(7)
        '*** FAIXA DE ROTACAO PV MAX
        If FunIntGetValue(8) > 0 Then
            ' Only a negative maximum is replaced, by 0. A stored 0 already shows as 0.
            txtRotMax.Text = FunIntGetValue(8)
        Else
            txtRotMax.Text = 0
        End If


        'de 0% a 25% do span 4 a 20ma
        If FunIntGetValue(18) > 0 Then
            ' Same pattern as the maximum: only negative values become 0.
            txtZero_retrans.Text = FunIntGetValue(18)
        Else
            txtZero_retrans.Text = 0
        End If
        'de 80% a 100% do span 4 a 20ma
        If FunIntGetValue(19) > 0 Then
            txtSpan_retrans.Text = FunIntGetValue(19)
        Else
            ' A zero or negative span shows 5000.
            txtSpan_retrans.Text = 5000
        End If

        '*** SP Remoto =0, SP Local =1
        If FunIntGetValue(5) = 0 Then
            ' Offset 5 equal to 0 checks both remote options. Any other value checks both local
            ' options. The same choice is set again further down, paired with explicit unchecks.
            optRemotoSP.Checked = True
            optSPRemoto.Checked = True
        Else
            optSPLocal.Checked = True
            optManualSP.Checked = True
        End If

        ' Uses >= 0, so a stored 0 is shown as 0. Only a negative value falls back to 3000.
        If FunIntGetValue(9) >= 0 Then
            txtRotMinAtuadorFechaSP.Text = FunIntGetValue(9)
        Else
            txtRotMinAtuadorFechaSP.Text = 3000
        End If

        ' This offset, and offsets 16, 13, 14, 11, 12 and 15 below, are shown exactly as stored,
        ' with no default.
        txtRotMaxAtuadorAbertoSP.Text = FunIntGetValue(10)


        txtTempExcursaoValSP.Text = FunIntGetValue(16)


        txtTempReleLig.Text = FunIntGetValue(13)
        txtTempReleDeslig.Text = FunIntGetValue(14)
        txtZonaMorta.Text = FunIntGetValue(11)
        txtRotProt.Text = FunIntGetValue(12)
        txtRotFechaAtuador.Text = FunIntGetValue(15)


        ' Alarm 1 mode is 0 = off, 1 = low, and any other value = high. Sub_UpdTableWMP511 writes
        ' 0, 1 or 2 for these three choices.
        If FunIntGetValue(20) = 0 Then
            optAlarme1_Off.Checked = True
        Else : If FunIntGetValue(20) = 1 Then   '*** 16384
                optAlarme1_Low.Checked = True
            Else    '32768
                optAlarme1_High.Checked = True
            End If
        End If

        txtAlarme1SP.Text = FunIntGetValue(21)
        txtHistereseAlarme1.Text = FunIntGetValue(22)


        '*** AL2 >> EVENTO B & A
        If FunIntGetValue(23) = 0 Then
            ' Alarm 2 uses the same 0/1/other decoding, read from offset 23.
            optAlarme2_Off.Checked = True
        Else : If FunIntGetValue(23) = 1 Then   '*** 16384
                optAlarme2_Low.Checked = True
            Else    '32768
                optAlarme2_High.Checked = True
            End If
        End If

        txtAlarme2SP.Text = FunIntGetValue(24)
        txtHistereseAlarme2.Text = FunIntGetValue(25)

        txtId.Text = FunIntGetValue(26)
        '*** 0 >> 4800,1 >> 9600, OUTROS 19200
        If FunIntGetValue(27) = 0 Then
            ' Offset 27 maps 0 to 4800, 1 to 9600 and anything else to 19200. txtBR is only ever
            ' filled from the table, never written back to it.
            txtBR.Text = "4800"
        Else : If FunIntGetValue(27) = 1 Then
                txtBR.Text = "9600"
            Else
                txtBR.Text = "19200"
            End If
        End If


        'PV  
        'PV SETPOINT
        'PV INTEG
        strDeviceName = VbWidgetPVSP.Widget.DeviceList.GetDevice(0).DeviceName
        ' The first device of VbWidgetPVSP is used as a Meter. Needle 1 carries PV (offset 0),
        ' needle 0 carries the setpoint (offset 2), and its three zones are indexed 0 to 2.
        objMeterDevice = VbWidgetPVSP.Widget.DeviceList.GetDevice(0)

        objNeedlePV = objMeterDevice.NeedleList(1)
        objNeedleSP = objMeterDevice.NeedleList(0)
        objFaixaAbaixoRotMin = objMeterDevice.MeterZoneList(0)
        objFaixaMeio = objMeterDevice.MeterZoneList(1)
        objFaixaAcimaRotMax = objMeterDevice.MeterZoneList(2)

        ' The zones chain offset 7 → 9 → 10 → 8. For example, 7=0, 9=3000, 10=4500 and 8=5000 give
        ' zones 0–3000, 3000–4500 and 4500–5000, inside the scale set just below.
        objFaixaAbaixoRotMin.ValueStart = FunIntGetValue(7) 'laranja
        objFaixaAbaixoRotMin.ValueEnd = FunIntGetValue(9)  'laranja

        objFaixaMeio.ValueStart = FunIntGetValue(9)
        objFaixaMeio.ValueEnd = FunIntGetValue(10)

        objFaixaAcimaRotMax.ValueStart = FunIntGetValue(10) 'laranja
        objFaixaAcimaRotMax.ValueEnd = FunIntGetValue(8)  'laranja


        ' The scale runs from offset 7 to offset 8, so these two bound the outer edges of the
        ' first and last zones.
        objMeterDevice.ScaleValueMin = FunIntGetValue(7)
        objMeterDevice.ScaleValueMax = FunIntGetValue(8)

        objNeedlePV.Value = FunIntGetValue(0)
        If objNeedlePV.Value = 0 Then objNeedlePV.Value = 0

        objNeedleSP.Value = FunIntGetValue(2)

        ' optSPLocal was set from offset 5 above. In local mode the box stays editable for a new
        ' setpoint. In remote mode it shows the stored setpoint read-only and cmdAlterarSp is
        ' disabled.
        If optSPLocal.Checked Then
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
        Else
            txtAterarParaSPLocal.Text = FunIntGetValue(2)
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False
        End If

        ' Each indicator widget's first device is a StopLight, and only its first bulb is
        ' switched.
        objStopLightUp = VbWidgetUp.Widget.DeviceList(0)
        objBulbUp = objStopLightUp.BulbList.GetBulb(0)

        objStopLightDown = VbWidgetDown.Widget.DeviceList(0)
        objBulbDown = objStopLightDown.BulbList.GetBulb(0)

        objStopLightAlarme1 = VbWidgetAlarme1.Widget.DeviceList(0)
        objBulbAlarme1 = objStopLightAlarme1.BulbList.GetBulb(0)

        objStopLightAlarme2 = VbWidgetAlarme2.Widget.DeviceList(0)
        objBulbAlarme2 = objStopLightAlarme2.BulbList.GetBulb(0)


        ' Offset 3 bits &H100, &H200, &H400 and &H800 light the up, down, alarm 1 and alarm 2
        ' bulbs. For example, &H510 lights the up and alarm 1 bulbs and also checks optUp.
        If (FunIntGetValue(3) And &H100) = &H100 Then
            objBulbUp.IsActive = True
        Else
            objBulbUp.IsActive = False
        End If


        If (FunIntGetValue(3) And &H200) = &H200 Then
            objBulbDown.IsActive = True
        Else
            objBulbDown.IsActive = False
        End If


        If (FunIntGetValue(3) And &H400) = &H400 Then
            objBulbAlarme1.IsActive = True
        Else
            objBulbAlarme1.IsActive = False
        End If


        If (FunIntGetValue(3) And &H800) = &H800 Then
            objBulbAlarme2.IsActive = True
        Else
            objBulbAlarme2.IsActive = False
        End If

        'JOG/AUTO 

        If (FunIntGetValue(3) And &H1) = &H1 Then
            ' Bit &H1 means jog. In that case the relay group gbReles is enabled; in automatic it
            ' is disabled.
            optManual.Checked = True
            gbReles.Enabled = True
        Else
            optAutomatico.Checked = True
            gbReles.Enabled = False
        End If

        '***  TECLAS UP/DOWN
        '***  0x10 UP
        If (FunIntGetValue(3) And &H10) = &H10 Then
            ' Nothing here unchecks optUp when the bit is clear. The down and stop tests below
            ' settle the final choice.
            optUp.Checked = True
        End If

        '***  0x20 DOWN
        If (FunIntGetValue(3) And &H20) = &H20 Then
            ' If both &H10 and &H20 are set, down wins: optUp is unchecked and optParar is not
            ' checked.
            optDown.Checked = True
            optUp.Checked = False
        End If

        '***  0x10 & 0x20 PARAR
        If ((FunIntGetValue(3) And &H10) = 0) And ((FunIntGetValue(3) And &H20) = 0) Then
            ' With neither key bit set, stop is selected.
            optParar.Checked = True
        End If


        objStopLightSPLocal = VbWidgetSPLocal.Widget.DeviceList(0)
        objBulbSPLocal = objStopLightSPLocal.BulbList.GetBulb(0)
        objStopLightSPRemoto = VbWidgetSPRemoto.Widget.DeviceList(0)
        objBulbSPRemoto = objStopLightSPRemoto.BulbList.GetBulb(0)
        ' The local/remote bulbs follow offset 5 with the same 0 = remote rule as the options.
        If FunIntGetValue(5) = 0 Then
            objBulbSPRemoto.IsActive = True
            objBulbSPLocal.IsActive = False
        Else
            objBulbSPRemoto.IsActive = False
            objBulbSPLocal.IsActive = True
        End If

        objStopLightPVFreq = VbWidgetPVFreq.Widget.DeviceList(0)
        objBulbPVFreq = objStopLightPVFreq.BulbList.GetBulb(0)
        objStopLightPVAna = VbWidgetPVAna.Widget.DeviceList(0)
        objBulbPVAna = objStopLightPVAna.BulbList.GetBulb(0)
        ' The PV source bulbs follow offset 4: 0 lights the frequency bulb, otherwise the analog
        ' bulb.
        If FunIntGetValue(4) = 0 Then
            objBulbPVFreq.IsActive = True
            objBulbPVAna.IsActive = False
        Else
            objBulbPVFreq.IsActive = False
            objBulbPVAna.IsActive = True
        End If

        ' Sets both options explicitly so exactly one is checked, whatever the earlier assignments
        ' left.
        If FunIntGetValue(5) = 0 Then
            optSPRemoto.Checked = True
            optSPLocal.Checked = False
        Else
            optSPLocal.Checked = True
            optSPRemoto.Checked = False
        End If

        ' The calibration boxes (offsets 29–34, plus copies of PV and setpoint) are filled only
        ' when gblnSenhaOk is True.
        If gblnSenhaOk = True Then
            'disponibilizar para o modo calibracao 1 x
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


        ' The flag is lowered only after the refresh. Exit Sub keeps the normal path out of the
        ' error handler.
        Me.Refresh()
        gblnComesFromUpdWMP = False

        Exit Sub
' Shows the error text in a critical box and returns, leaving the controls partly filled.
Sub_AtualizaCampos_Erro:
        '**** NAO CONTATO COM ESCRAVO
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub


    ''' <summary>
    ''' Copies the form back into WMP511_Config. Most empty or non-numeric text boxes leave the
    ''' stored value unchanged, but the filter and the local setpoint write 0 instead. There is no
    ''' error handler here, so an exception leaves the sub before the flag is lowered.
    ''' </summary>
    Public Sub Sub_UpdTableWMP511()
        'Sub usada para atualizacao da tabela do TWMP511 a partir de UI

        Dim strDeviceName As String
        Dim objMeterDevice As GraphicsServer.GSNet.Widgets.Meter
        Dim objNeedlePV As GraphicsServer.GSNet.Widgets.NeedleBase
        Dim objNeedleSP As GraphicsServer.GSNet.Widgets.NeedleBase

        Dim objStopLightUp As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbUp As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightDown As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbDown As GraphicsServer.GSNet.Widgets.Bulb

        Dim objStopLightAlarme1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbAlarme1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightAlarme2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbAlarme2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightSPRemoto As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbSPRemoto As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightSPLocal As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbSPLocal As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightPVAna As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbPVAna As GraphicsServer.GSNet.Widgets.Bulb
        Dim objStopLightPVFreq As GraphicsServer.GSNet.Widgets.StopLight
        Dim objBulbPVFreq As GraphicsServer.GSNet.Widgets.Bulb

        ' Stays True if a conversion or database error escapes. This sub has no handler.
        gblnComesFromUpdWMP = True

        '*** INPUTS A/D NA =0 , FREQ NA =1
        If optInputPVFreq.Checked Then
            ' Inverse of the load mapping: frequency checked gives 0, analog gives 1.
            SubSetValue(4, 0)
        Else
            SubSetValue(4, 1)
        End If

        ' An empty or non-numeric filter box writes 0, unlike the other boxes, which leave the
        ' stored value alone.
        If IsNumeric(txtFiltroPV.Text) Then
            SubSetValue(17, txtFiltroPV.Text)
        Else
            SubSetValue(17, 0)
        End If

        ' Numeric text is converted to Integer when passed, with banker's rounding, so "12.5"
        ' stores 12 and "13.5" stores 14. Text beyond the Integer range overflows and leaves the
        ' sub.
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
        '*** SP Remoto =0, SP Local =1
        If optSPLocal.Checked Then
            ' Local gives 1 and remote gives 0, matching how AtualizaCampos reads offset 5.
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

        '*** AL1 >> EVENTO B & A
        '*** 0x4000 >> 16.384 LOW
        '*** 0x8000 >> 32.768 HIGH
        If optAlarme1_Off.Checked Then
            ' Off, low and high become 0, 1 and 2. High is whatever remains when neither off nor
            ' low is checked.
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
        If IsNumeric(txtHistereseAlarme1.Text) Then SubSetValue(22, txtHistereseAlarme1.Text)

        '*** AL2 >> EVENTO B & A
        If optAlarme2_Off.Checked Then
            ' Alarm 2 uses the same three-way encoding into offset 23.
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
        '*** DISABLE A 0 >> 4800,1 >> 9600, OUTROS 19200

        If FunIntGetValue(27) = 0 Then
            ' The baud rate box is refreshed from offset 27 rather than saved, so edits to txtBR
            ' are overwritten.
            txtBR.Text = "4800"
        Else
            If FunIntGetValue(27) = 1 Then
                txtBR.Text = "9600"
            Else
                txtBR.Text = "19200"
            End If
        End If

        'PV  
        'PV SETPOINT
        'PV INTEG

        strDeviceName = VbWidgetPVSP.Widget.DeviceList.GetDevice(0).DeviceName
        ' The needles are redrawn from the table before the setpoint write below. The SP needle
        ' therefore shows the value stored before this call.
        objMeterDevice = VbWidgetPVSP.Widget.DeviceList.GetDevice(0)

        objNeedlePV = objMeterDevice.NeedleList(1)
        objNeedleSP = objMeterDevice.NeedleList(0)

        objNeedlePV.Value = FunIntGetValue(0)

        objNeedleSP.Value = FunIntGetValue(2)

        ' Setpoint offset 2 is written only when remote is not selected, and an empty or
        ' non-numeric box writes 0. In remote mode the stored setpoint is left alone.
        If optSPRemoto.Checked = False Then
            If IsNumeric(txtAterarParaSPLocal.Text) Then
                SubSetValue(2, txtAterarParaSPLocal.Text)
            Else
                SubSetValue(2, 0)
            End If
        End If


        objStopLightUp = VbWidgetUp.Widget.DeviceList(0)
        objBulbUp = objStopLightUp.BulbList.GetBulb(0)

        objStopLightDown = VbWidgetDown.Widget.DeviceList(0)
        objBulbDown = objStopLightDown.BulbList.GetBulb(0)

        objStopLightAlarme1 = VbWidgetAlarme1.Widget.DeviceList(0)
        objBulbAlarme1 = objStopLightAlarme1.BulbList.GetBulb(0)

        objStopLightAlarme2 = VbWidgetAlarme2.Widget.DeviceList(0)
        objBulbAlarme2 = objStopLightAlarme2.BulbList.GetBulb(0)

        objStopLightSPLocal = VbWidgetSPLocal.Widget.DeviceList(0)
        objBulbSPLocal = objStopLightSPLocal.BulbList.GetBulb(0)
        objStopLightSPRemoto = VbWidgetSPRemoto.Widget.DeviceList(0)
        objBulbSPRemoto = objStopLightSPRemoto.BulbList.GetBulb(0)

        objStopLightPVFreq = VbWidgetPVFreq.Widget.DeviceList(0)
        objBulbPVFreq = objStopLightPVFreq.BulbList.GetBulb(0)
        objStopLightPVAna = VbWidgetPVAna.Widget.DeviceList(0)
        objBulbPVAna = objStopLightPVAna.BulbList.GetBulb(0)

        '*** SP Remoto =0, SP Local =1
        'PV Analogico =0 , PV Frequencia =1.

        Dim intRes1 As Integer
        Dim intRes2 As Integer

        intRes1 = 0
        ' Starts from the stored status word so other bits survive. However, the 16-bit masks
        ' below also clear every bit above bit 15.
        intRes2 = FunIntGetValue(3)
        '*** Modo Auto =0, Modo Jog =1.
        '***  TECLAS UP/DOWN
        '***  0x10 UP
        '***  0x20 DOWN
        '***  0x10 & 0x20 PARAR

        If optManual.Checked Then
            intRes2 = intRes2 Or &H1
        Else
            ' 65534 is &HFFFE and clears bit &H1. Likewise 65519 (&HFFEF) clears &H10 and 65503
            ' (&HFFDF) clears &H20. Trace: &H531 with automatic, up on and down off gives &H530,
            ' then &H530, then &H510.
            intRes1 = 65534
            intRes2 = intRes2 And intRes1
        End If

        If optUp.Checked Then
            intRes2 = intRes2 Or &H10
        Else
            intRes1 = 65519
            intRes2 = intRes2 And intRes1
        End If

        If optDown.Checked Then
            intRes2 = intRes2 Or &H20
        Else
            intRes1 = 65503
            intRes2 = intRes2 And intRes1
        End If

        ' The three option groups are written back as one combined word.
        SubSetValue(3, intRes2)

        Me.Refresh()
        gblnComesFromUpdWMP = False
    End Sub
#End Region

#Region "ROTINAS DE BANCO DE DADOS"
    ''' <summary>
    ''' Returns Valor for the row with this offset. It returns 0 when there is no row, when Valor is
    ''' null, or when any exception occurs, because the catch discards it. Callers therefore cannot
    ''' tell a stored 0 from a failed read.
    ''' </summary>
    Private Function FunIntGetValue(ByVal pintOffset As Integer) As Integer

        ' Rotina que trata a procura do banco de dados

        Dim rsTrab As Recordset = Nothing
        Dim sSQL As String = ""
        Dim intValor As Integer = 0

        Try
            ' The offset is an Integer, so only digits are concatenated into the query.
            sSQL = "SELECT * " & _
                "FROM WMP511_Config " & _
                "WHERE Offset = " & pintOffset & ";"

            rsTrab = gdbTrab.OpenRecordset(sSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rsTrab.EOF Then
                If Not IsDBNull(rsTrab.Fields("Valor").Value) Then
                    ' Assigning to Integer converts the field value. A value that cannot convert
                    ' throws, the exception is swallowed, and 0 is returned.
                    intValor = rsTrab.Fields("Valor").Value
                End If
            End If
        Catch ex As Exception
        Finally
            ' rsTrab is still Nothing if OpenRecordset itself failed, so it is closed only when it
            ' was opened.
            If Not rsTrab Is Nothing Then
                rsTrab.Close()
                rsTrab = Nothing
            End If
        End Try

        Return intValor
    End Function

    ''' <summary>
    ''' Writes one Integer into Valor for the row with this offset. If no such row exists, nothing
    ''' is written and no error is raised. Text passed by callers is converted to Integer at the
    ''' call, so callers pass only numeric text.
    ''' </summary>
    Private Sub SubSetValue(ByVal pintOffset As Integer, ByVal pintValor As Integer)
        'Sub usada para atualizacao da tabela do WMP511

        Dim sSQL As String = ""
        Dim rsTrab As Recordset
        Dim intTipoEvento As Integer = 0
        Dim strBanda As String = ""

        sSQL = "SELECT * " & _
                    "FROM WMP511_Config " & _
                    "WHERE Offset = " & pintOffset & ";"
        ' No exception handling here. Database errors propagate to the caller.
        rsTrab = gdbTrab.OpenRecordset(sSQL, RecordsetTypeEnum.dbOpenDynaset)
        If Not rsTrab.EOF Then
            ' Only the current record, the first row matching the offset, is edited, even if
            ' duplicates exist.
            rsTrab.Edit()
            rsTrab.Fields("Valor").Value = pintValor
            rsTrab.Update(UpdateTypeEnum.dbUpdateRegular, False)

        End If
        rsTrab.Close()
    End Sub
#End Region

#Region "Defs rotinas freq."

#End Region


#Region "Defs rotinas analog."
#End Region


#Region "EVENTOS DO FORM"




    ''' <summary>
    ''' Toggles reading by comparing the caption with localized string 77 + gintLanguage. Entering
    ''' read mode shows string 127, disables cmdEnviar and sets bit 16 of gintOnLineStatus. Any
    ''' other caption takes the Else path.
    ''' </summary>
    Private Sub cmdLeitura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click

        If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
            cmdLeitura.Text = GetStrings(127 + gintLanguage)
            cmdEnviar.Enabled = False
            gintOnLineStatus = gintOnLineStatus Or 16
        Else
            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            cmdEnviar.Enabled = True
            ' &HFFFFFFEF is -17 as an Integer literal, so the And clears only bit 16.
            gintOnLineStatus = gintOnLineStatus And &HFFFFFFEF
        End If
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Stops polling and restores the main menu and toolbar. It then clears the read bit, just as
    ''' the button does, and saves the current controls to the table through Sub_UpdTableWMP511.
    ''' </summary>
    Private Sub frmWMP511_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        gblnIsCommPolling.IsCommPoll = False
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
        gintOnLineStatus = gintOnLineStatus And &HFFFFFFEF
        Sub_UpdTableWMP511()
    End Sub

    Private Sub frmWMP511_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If cmdLeitura.Text = GetStrings(127 + gintLanguage) Then
        Else
            Exit Sub
        End If

    End Sub
    Private Sub frmWMP511_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Rotina que carrega a inicializacao do Form de WMP511
    End Sub

#End Region

End Class
