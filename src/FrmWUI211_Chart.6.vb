' Each call appends one sample row to the equipment's "_Grafico" table in the trend history
' database and redraws the Nevron line chart from that table. FunblnUpdateChartWUI211 takes the
' next Sequencia, Index and IndexTotal from the last stored row. It fills the channel and
' ambient-temperature columns with zeros after a read error, or otherwise with values mirrored
' from the "_Modbus" table in Trab.mdb, copying them into the form's text boxes. It then calls
' SubUpdateWUI211Chart, which reloads the current sequence through OLE DB and binds every series,
' and ShowScale, which toggles the per-channel axes. gstructDadosTrend.strPathFileHistoricoTrend
' must hold the history file path before an update; closing the form clears it.
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore

Imports System.Data.OleDb

Imports DAO

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

#Region "Declara Variáveis"

    ''' <summary>
    ''' Selector whose SelectedIndex decides after each stored sample whether the chart is only
    ''' refreshed with a scrollbar (index 3) or reloaded from the database.
    ''' </summary>
    Private Property InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
#End Region

    ''' <summary>
    ''' Returns True only when the row is stored and the follow-up steps finish; on any runtime
    ''' error the result is left at its default False. With pblnErrorLeitura set, the row is still
    ''' written, but every channel and the temperature are stored as 0 and the text boxes are left
    ''' unchanged.
    ''' </summary>
    Public Function FunblnUpdateChartWUI211(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim strSQL As String = ""
        Dim idZAux As String = String.Empty
        Dim intDemoTotal As Integer = 0
        Dim sngValorEspelho As Single = 0
        Dim intDemoSequencia As Short

        On Error GoTo Fun_ERR

        Dim intIndexTotal As Integer = 0
        Dim intIndex As Integer = 0
        Dim intSequenceIndex As Integer = 0
        Dim intNChannels As Integer = 0
        Dim intTipoEquipId As Integer
        Dim strTipoEquipName As String = ""
        ' The name becomes the table prefix for both "<name>_Grafico" and "<name>_Modbus", and the
        ' ID picks the channel count below.
        Call Sub_GetIDandNomeEqui(intTipoEquipId, strTipoEquipName)


        'Abre o Banco de Dados 'ZControl'
        Dim _
            dbsZControl As Database =
                UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' Sorting by IndexTotal makes MoveLast land on the newest row, so the counters continue
        ' from the highest IndexTotal rather than from insertion order.
        strSQL = "SELECT * FROM" + " [" + strTipoEquipName + "_Grafico] ORDER BY IndexTotal ASC;"
        Dim rstZControl As Recordset = dbsZControl.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        ' Example: a last row with IndexTotal 41, Index 40 and Sequencia 2 gives a new row with
        ' 42, 41 and 2. An empty table starts all three counters at 1.
        If Not rstZControl.EOF Then
            rstZControl.MoveLast()
            intIndexTotal = rstZControl.Fields("IndexTotal").Value
            intIndex = rstZControl.Fields("Index").Value
            intSequenceIndex = rstZControl.Fields("Sequencia").Value

            intIndex = intIndex + 1
            intIndexTotal = intIndexTotal + 1
        Else
            intIndexTotal = 1
            intIndex = 1
            intSequenceIndex = 1
        End If


        ' Rollover: Index within a sequence runs 1 to 19999. A last Index of 19999 in Sequencia 3
        ' increments to 20000, which becomes Sequencia 4, Index 1, while IndexTotal keeps counting
        ' without reset.
        If intIndex = 20000 Then
            intSequenceIndex = intSequenceIndex + 1
            intIndex = 1
        End If


        ' The new record exists only in the edit buffer until Update. An error before that point
        ' jumps to the handler and nothing is saved.
        rstZControl.AddNew()
        rstZControl.Fields("Sequencia").Value = intSequenceIndex
        rstZControl.Fields("Index").Value = intIndex
        rstZControl.Fields("Varredura").Value = 1
        rstZControl.Fields("Tipo_Grafico").Value = 1
        rstZControl.Fields("IndexTotal").Value = intIndexTotal

        ' Equipment type 5 records 16 channels, every other type 10.
        If intTipoEquipId <> 5 Then
            intNChannels = 10
        Else
            intNChannels = 16
        End If

        ' The loop runs one step more than the channel count, and the last step writes
        ' TempAmbiente instead of a Canal_ column. For type 5 it runs 1 to 17, with 17 being the
        ' temperature; for other types it runs 1 to 11.
        For intDemoSequencia = 1 To (intNChannels + 1) 'um canal que eh temperatura
            'Novo Canal
            If pblnErrorLeitura Then
                If intDemoSequencia <> intNChannels + 1 Then
                    ' Column names are built from the loop counter, so the table must have Canal_1
                    ' up to Canal_N for the chosen channel count.
                    rstZControl.Fields("Canal_" & intDemoSequencia).Value = 0
                Else
                    rstZControl.Fields("TempAmbiente").Value = 0
                End If
            Else
                If intDemoSequencia <> intNChannels + 1 Then
                    'Utiliza espelhamento.
                    strSQL = String.Format("SELECT * FROM [" & strTipoEquipName & "_Modbus]" & " WHERE Mnemonico = 'EAI{0}' ;", intDemoSequencia)
                    sngValorEspelho = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQL, "Mnemonico")
                    rstZControl.Fields("Canal_" & intDemoSequencia).Value = sngValorEspelho
                    'Atualiza a tela
                    If fArrayOfCheckBox(intDemoSequencia).Checked Then
                        ' The Single value is converted implicitly to its string form for display.
                        fArrayOfTextBox(intDemoSequencia).Text = sngValorEspelho
                    Else
                        fArrayOfTextBox(intDemoSequencia).Text = String.Empty
                    End If
                Else
                    'Utiliza espelhamento.
                    strSQL = "SELECT * FROM [" & strTipoEquipName & "_Modbus]" & " WHERE Mnemonico = 'TAMB' ;"
                    sngValorEspelho = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strSQL, "Mnemonico")
                    rstZControl.Fields("TempAmbiente").Value = sngValorEspelho
                    'Atualiza a tela
                    If fArrayOfCheckBox(intDemoSequencia).Checked Then
                        ' The temperature shares the arrays at position N+1, which is 11 or 17, so
                        ' both arrays must extend that far.
                        fArrayOfTextBox(intDemoSequencia).Text = sngValorEspelho
                    Else
                        fArrayOfTextBox(intDemoSequencia).Text = String.Empty
                    End If
                End If
            End If
        Next
        ' The time is stored twice, as a date value and as text in the current culture's default
        ' format. Each DateTime.Now call reads the clock separately.
        rstZControl.Fields("Date_Time").Value = DateTime.Now
        rstZControl.Fields("date_Time_Text").Value = DateTime.Now.ToString
        rstZControl.Fields("Tipo_Equip").Value = intTipoEquipId
        ' Update commits the record; the database handles are then closed before any chart work,
        ' so later chart errors do not leave the file open.
        rstZControl.Update()

        rstZControl.Close()
        dbsZControl.Close()

        'Atualiza Grafico com último
        If InteractivityToolComboBox.SelectedIndex = 3 Then 'Novo Grafico
            ' With index 3 the new row is not reloaded and the chart is only repainted with the X
            ' scrollbar visible. Otherwise the scrollbar is hidden and the series are rebuilt from
            ' the rows of the current sequence, so the chart never holds more than one sequence
            ' (at most 19999 points).
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            Call SubUpdateWUI211Chart(intSequenceIndex)
        End If

        ' Only the first raised flag in this order is consumed: it is cleared and its code is
        ' written to the main form's timer interval before the timer is enabled. Any other raised
        ' flags stay set for a later call.
        If gblnShowFormGrafico Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 Then
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWMB101 Then
            gblnShowfrmMonitoraAlarmeWMB101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWMB101 Then
            gblnShowfrmConfigWMB101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC401 Then
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If

        ' Reached only when every step above ran without an error.
        FunblnUpdateChartWUI211 = True
        Exit Function

' Any error jumps here, is written to debug output and the history file handles are closed.
Fun_ERR:
        ' Resume clears the pending error and continues at Fun_Fecha, so the function ends
        ' normally with its False default.
        Debug.Print(Err.Description)
        Resume Fun_Fecha
Fun_Fecha:
        ' Errors from the two Close calls are ignored here. This also covers handles that were
        ' never opened because the failure happened before OpenDatabase or OpenRecordset returned.
        On Error Resume Next
        rstZControl.Close()
        dbsZControl.Close()

    End Function

    ''' <summary>
    ''' On close, the main form's graph menu item and toolbar button are passed as enabled, the
    ''' history path is cleared, and any open frmHistorico is closed with this form.
    ''' </summary>
    Private Sub frmWUI211_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
        Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico,
                                      Nothing, True, False)  '(itemMnu, Name, Enabled, Visible, tbtn, Tag)

        ' The path must be set again before FunblnUpdateChartWUI211 or SubUpdateWUI211Chart is
        ' used.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        'Unload frmHistorico
        If Mod_General.MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads every row of one sequence, in IndexTotal order, into a DataTable through the Jet OLE
    ''' DB provider. It then binds each series with Y values from its Canal_ or TempAmbiente column
    ''' and X values from Date_Time, and reconfigures the axes.
    ''' </summary>
    Sub SubUpdateWUI211Chart(ByVal pintSequence As Integer)
        Dim intTipoEquipNChan As Integer
        Dim strTipoEquipName As String = ""
        ' The first output is the equipment type ID, not a channel count. It is compared with 5 to
        ' decide whether channels 11 to 16 are used.
        Call Sub_GetIDandNomeEqui(intTipoEquipNChan, strTipoEquipName) 'TipoEquip

        Dim objZControlConnection As New OleDbConnection
        Dim objZControlCommand As New OleDbCommand
        Dim objZControlDataAdapter As New OleDbDataAdapter

        ' Opens the same history file that FunblnUpdateChartWUI211 writes through DAO, this time
        ' via the Jet 4.0 OLE DB provider.
        objZControlConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " +
                                                 gstructDadosTrend.strPathFileHistoricoTrend
        objZControlCommand.Connection = objZControlConnection
        ' The sequence number is concatenated into the SQL as a number, and the table prefix comes
        ' from the equipment name.
        objZControlCommand.CommandText = "Select * From [" + strTipoEquipName + "_Grafico] WHERE Sequencia = " &
                                         pintSequence & " ORDER BY IndexTotal ASC ;"
        objZControlDataAdapter.SelectCommand = objZControlCommand

        Dim objZControlDataTable As New DataTable

        ' Fill opens the closed connection for the query and closes it again, so the connection is
        ' never explicitly opened here.
        objZControlDataAdapter.Fill(objZControlDataTable)

        ' Each series is cleared before filling so that it shows exactly the selected sequence
        ' instead of adding to earlier points.
        NlineCanal1.Values.Clear()
        NlineCanal1.Values.FillFromDataTable(objZControlDataTable, "Canal_1")
        NlineCanal1.XValues.Clear()
        NlineCanal1.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal2.Values.Clear()
        NlineCanal2.XValues.Clear()
        NlineCanal2.Values.FillFromDataTable(objZControlDataTable, "Canal_2")
        NlineCanal2.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal3.Values.Clear()
        NlineCanal3.XValues.Clear()
        NlineCanal3.Values.FillFromDataTable(objZControlDataTable, "Canal_3")
        NlineCanal3.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal4.Values.Clear()
        NlineCanal4.XValues.Clear()
        NlineCanal4.Values.FillFromDataTable(objZControlDataTable, "Canal_4")
        NlineCanal4.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal5.Values.Clear()
        NlineCanal5.XValues.Clear()
        NlineCanal5.Values.FillFromDataTable(objZControlDataTable, "Canal_5")
        NlineCanal5.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal6.Values.Clear()
        NlineCanal6.XValues.Clear()
        NlineCanal6.Values.FillFromDataTable(objZControlDataTable, "Canal_6")
        NlineCanal6.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal7.Values.Clear()
        NlineCanal7.XValues.Clear()
        NlineCanal7.Values.FillFromDataTable(objZControlDataTable, "Canal_7")
        NlineCanal7.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal8.Values.Clear()
        NlineCanal8.XValues.Clear()
        NlineCanal8.Values.FillFromDataTable(objZControlDataTable, "Canal_8")
        NlineCanal8.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal9.Values.Clear()
        NlineCanal9.XValues.Clear()
        NlineCanal9.Values.FillFromDataTable(objZControlDataTable, "Canal_9")
        NlineCanal9.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        NlineCanal10.Values.Clear()
        NlineCanal10.XValues.Clear()
        NlineCanal10.Values.FillFromDataTable(objZControlDataTable, "Canal_10")
        NlineCanal10.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        ' Series 11 to 16 are filled only for equipment type 5; for other types this method does
        ' not touch them.
        If intTipoEquipNChan = 5 Then
            NlineCanal11.Values.Clear()
            NlineCanal11.XValues.Clear()
            NlineCanal11.Values.FillFromDataTable(objZControlDataTable, "Canal_11")
            NlineCanal11.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

            NlineCanal12.Values.Clear()
            NlineCanal12.XValues.Clear()
            NlineCanal12.Values.FillFromDataTable(objZControlDataTable, "Canal_12")
            NlineCanal12.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

            NlineCanal13.Values.Clear()
            NlineCanal13.XValues.Clear()
            NlineCanal13.Values.FillFromDataTable(objZControlDataTable, "Canal_13")
            NlineCanal13.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

            NlineCanal14.Values.Clear()
            NlineCanal14.XValues.Clear()
            NlineCanal14.Values.FillFromDataTable(objZControlDataTable, "Canal_14")
            NlineCanal14.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

            NlineCanal15.Values.Clear()
            NlineCanal15.XValues.Clear()
            NlineCanal15.Values.FillFromDataTable(objZControlDataTable, "Canal_15")
            NlineCanal15.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

            NlineCanal16.Values.Clear()
            NlineCanal16.XValues.Clear()
            NlineCanal16.Values.FillFromDataTable(objZControlDataTable, "Canal_16")
            NlineCanal16.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")
        End If

        NlineTempAmb.Values.Clear()
        NlineTempAmb.XValues.Clear()
        NlineTempAmb.Values.FillFromDataTable(objZControlDataTable, "TempAmbiente")
        NlineTempAmb.XValues.FillFromDataTable(objZControlDataTable, "Date_Time")

        Call AjusteScalaEixos()

        ' A new date/time X scale is built on every call with a fixed day/month/year and time
        ' format and labels turned 45 degrees. It replaces whatever configurator the X axis had.
        Dim cX1 As New NDateTimeScaleConfigurator() ' construct a date/time scale configurator
        cX1.EnableUnitSensitiveFormatting = False
        cX1.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

        cX1.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
        cX1.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = cX1

        ' Every series is first attached to the primary Y axis. ShowScale at the end may detach
        ' series 2 onward again, so the final axis binding depends on chkShowScale. Series 1 to 3
        ' keep their existing names; series 4 onward are renamed here.
        Call MostrarMarcador_Valor(NlineCanal1, False, False)
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        Call MostrarMarcador_Valor(NlineCanal2, False, False)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
        Call MostrarMarcador_Valor(NlineCanal3, False, False)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
        Call MostrarMarcador_Valor(NlineCanal4, False, False)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"
        Call MostrarMarcador_Valor(NlineCanal5, False, False)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"
        Call MostrarMarcador_Valor(NlineCanal6, False, False)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"
        Call MostrarMarcador_Valor(NlineCanal7, False, False)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"
        Call MostrarMarcador_Valor(NlineCanal8, False, False)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"
        Call MostrarMarcador_Valor(NlineCanal9, False, False)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"
        Call MostrarMarcador_Valor(NlineCanal10, False, False)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"
        If intTipoEquipNChan = 5 Then
            Call MostrarMarcador_Valor(NlineCanal11, False, False)
            NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal11.Name = "Canal 11"

            Call MostrarMarcador_Valor(NlineCanal12, False, False)
            NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal12.Name = "Canal 12"

            Call MostrarMarcador_Valor(NlineCanal13, False, False)
            NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal13.Name = "Canal 13"

            Call MostrarMarcador_Valor(NlineCanal14, False, False)
            NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal14.Name = "Canal 14"

            Call MostrarMarcador_Valor(NlineCanal15, False, False)
            NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal15.Name = "Canal 15"

            Call MostrarMarcador_Valor(NlineCanal16, False, False)
            NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal16.Name = "Canal 16"
        End If

        Call MostrarMarcador_Valor(NlineTempAmb, False, False)
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        Call UpdateAxis(objZControlDataTable)

        ' These follow the binding and naming above, and the scale toggle comes last so that it
        ' overrides the primary-axis attachment made earlier.
        Call ShowSeriesChart()

        Call ShowScale(chkShowScale.Checked)

        chartControl.Refresh()

        ' The adapter's connection was already closed by Fill, so disposing here only releases the
        ' objects.
        objZControlConnection.Dispose()
        objZControlCommand.Dispose()
        objZControlDataAdapter.Dispose()
        objZControlDataTable.Dispose()
    End Sub

    ''' <summary>
    ''' Shows or hides the per-channel scale axes for channels 2 to 16 and the temperature. When
    ''' shown, those series are detached from the primary Y axis; when hidden, they are attached
    ''' again. Channel 1 has no scale of its own here and stays on the primary Y axis in both cases.
    ''' </summary>
    Sub ShowScale(ByVal pblnShow As Boolean)
        Dim intTipoEquipNChan As Integer
        Dim strTipoEquipName As String = ""
        Call Sub_GetIDandNomeEqui(intTipoEquipNChan, strTipoEquipName) 'TipoEquip

        ' The equipment type is read again here, so axes and series 11 to 16 are only switched for
        ' type 5 and otherwise keep their current state.
        m_AxDarkBlue_C2.Visible = pblnShow
        m_AxDarkCyan_C3.Visible = pblnShow
        m_AxDarkGoldenrod_C4.Visible = pblnShow
        m_AxDarkGray_C5.Visible = pblnShow
        m_AxDarkGreen_C6.Visible = pblnShow
        m_AxDarkKhaki_C7.Visible = pblnShow
        m_AxDarkMagenta_C8.Visible = pblnShow
        m_AxDarkOrange_C9.Visible = pblnShow
        m_AxDarkRed_C10.Visible = pblnShow
        If intTipoEquipNChan = 5 Then
            m_AxDarkSalmon_C11.Visible = pblnShow
            m_AxDarkSeaGreen_C12.Visible = pblnShow
            m_AxDarkTurquoise_C13.Visible = pblnShow
            m_AxDarkViolet_C14.Visible = pblnShow
            m_AxDeepPink_C15.Visible = pblnShow
            m_AxLightBlue_C16.Visible = pblnShow
        End If
        m_AxMagenta_TEMP.Visible = pblnShow

        ' While the scales are shown, the primary Y axis carries only channel 1, so its range
        ' follows that series alone.
        If pblnShow Then
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, False)
            If intTipoEquipNChan = 5 Then
                NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, False)
            End If
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Else
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
            If intTipoEquipNChan = 5 Then
                NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            End If
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        End If
    End Sub

End Class ' Class frmWUI211_Chart
