' Keeps a per-equipment history table and the chart on this form in step. FunblnUpdateChartWUI211
' reads the last row of the equipment's "_Grafico" table in the history file through DAO. It
' appends one row of live values read from the "_Modbus" table in Trab.mdb, then has
' SubUpdateWUI211Chart reload the rows of the current sequence into the Nevron line series over
' OleDb. ShowScale runs last in that refresh and decides which series leave the primary Y axis.
' Every method takes the equipment ID and name from Sub_GetIDandNomeEqui and the file path from
' gstructDadosTrend.strPathFileHistoricoTrend, and ID 5 means 16 channels instead of 10.
Imports System.Data.OleDb
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    '------------- CANAIS
    'Define Variáveis 


    ''' <summary>
    ''' Appends one history row per call, with every channel plus ambient temperature, then redraws
    ''' the chart and serves at most one pending form-show flag. On a read error (pblnErrorLeitura
    ''' True), zeros are stored and the text boxes keep their previous text. Returns True once the
    ''' row is stored and the chart redrawn. Any runtime error jumps to Shared_ErrorHandler, which
    ''' closes the history file and returns False.
    ''' </summary>
    Public Function FunblnUpdateChartWUI211(ByVal pblnErrorLeitura As Boolean) As Boolean
        '--------------------------------------------------------------------------------
        Dim strsql As String = ""
        Dim strFieldName As String = String.Empty
        Dim sngValor As Single = 0
        Dim intLastIDTab As Integer = 0
        Dim intLastIndex As Integer = 0
        Dim intLastSequencia As Integer = 0
        Dim n As Short
        Dim intIDEqui As Integer = 0
        Dim intCanal_Final As Integer = 0
        Dim strNomeEqui As String = ""
        '--- Funções 
        On Error GoTo Shared_ErrorHandler
        '----------------------------------------------------
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        ''--- Obter Dr
        Dim objRs As DAO.Recordset
        Dim objDb As DAO.Database
        ' The history file is opened afresh on every call and closed again before the chart is
        ' redrawn, so no DAO handle stays open between updates.
        objDb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ''--- Obtem o ultimo IndexTotal do Grafico e o Ultimo Numero de sequencia 
        strsql = "SELECT * FROM " & "[" & strNomeEqui & "_Grafico] ORDER BY IndexTotal ASC;"
        ' The recordset holds the whole table sorted by IndexTotal, so MoveLast reaches the row
        ' with the highest IndexTotal. The new row is then added through this same recordset.
        objRs = objDb.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The three counters of the next row come from the last stored row. On an empty table all
        ' three start at 1.
        If Not objRs.EOF Then '--- Tem um registro 
            objRs.MoveLast()
            intLastIDTab = objRs.Fields("IndexTotal").Value
            intLastIndex = objRs.Fields("Index").Value
            intLastSequencia = objRs.Fields("Sequencia").Value
            ' Index counts rows inside one sequence, while IndexTotal counts rows across the whole
            ' table and never restarts.
            intLastIndex = intLastIndex + 1
            intLastIDTab = intLastIDTab + 1
        Else
            intLastIDTab = 1
            intLastIndex = 1
            intLastSequencia = 1
        End If
        ' The rollover test runs after the increment. Example: if the last row has Index 19999,
        ' the new value is 20000, so Sequencia goes up by one and Index restarts at 1. IndexTotal
        ' keeps climbing.
        If intLastIndex = 20000 Then
            intLastSequencia = intLastSequencia + 1
            intLastIndex = 1
        End If
        '--- Adiciona um registro 
        objRs.AddNew()
        ' Varredura and Tipo_Grafico are written as constant 1 on every row. Tipo_Equip is written
        ' after the loop.
        objRs.Fields("Sequencia").Value = intLastSequencia
        objRs.Fields("Index").Value = intLastIndex
        objRs.Fields("Varredura").Value = 1
        objRs.Fields("Tipo_Grafico").Value = 1
        objRs.Fields("IndexTotal").Value = intLastIDTab
        '--- Equipamentos 
        If intIDEqui <> 5 Then
            intCanal_Final = 10
        Else
            intCanal_Final = 16
        End If
        ' The loop runs one step past the last channel, and that extra step handles ambient
        ' temperature. Example: equipment 5 gives channels 1 to 16, with n = 17 for
        ' temperature. Every other equipment gives 1 to 10, with n = 11.
        For n = 1 To intCanal_Final + 1
            ' On a read error the history row still gets a value in every column written by the
            ' loop, as zero, so the timeline keeps one row per call.
            If pblnErrorLeitura Then
                If n <> intCanal_Final + 1 Then
                    '--- Canal de modbus
                    objRs.Fields("Canal_" & n).Value = 0
                Else
                    '--- Limpa tempreatura ambiente no Trend
                    objRs.Fields("TempAmbiente").Value = 0
                End If
            Else 'Error Leitura
                If n <> intCanal_Final + 1 Then
                    '--- Canal de modbus
                    strsql = String.Format("SELECT * FROM " & "[" & strNomeEqui & "_Modbus]" & " WHERE Mnemonico = 'EAI{0}' ;", n)
                    ' The value is read from Trab.mdb, not from the history file, so the two
                    ' databases are touched in the same call.
                    sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
                    objRs.Fields("Canal_" & n).Value = sngValor
                    ' fArrayOfCheckBox and fArrayOfTextBox are indexed by the same n, including
                    ' the temperature index, so each needs an entry up to intCanal_Final + 1. An
                    ' unchecked channel still gets its value stored; only its text box is blanked.
                    If fArrayOfCheckBox(n).Checked Then
                        fArrayOfTextBox(n).Text = sngValor
                    Else
                        fArrayOfTextBox(n).Text = String.Empty
                    End If
                Else 'n <> intCanal_Final + 1
                    '--- Temperatura ambiente 
                    strsql = "SELECT * FROM " & "[" & strNomeEqui & "_Modbus]" & " WHERE Mnemonico = 'TAMB' ;"
                    sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
                    objRs.Fields("TempAmbiente").Value = sngValor
                    If fArrayOfCheckBox(n).Checked Then
                        fArrayOfTextBox(n).Text = sngValor
                    Else
                        fArrayOfTextBox(n).Text = String.Empty
                    End If
                End If
            End If 'End GError Leitura 
        Next n
        ' The timestamp is stored twice: as a date, which the chart uses for its X values, and as
        ' text formatted with the current culture.
        objRs.Fields("Date_Time").Value = DateTime.Now
        objRs.Fields("date_Time_Text").Value = DateTime.Now.ToString
        objRs.Fields("Tipo_Equip").Value = intIDEqui
        ' Update commits the new row. Only after this is the file closed and the chart reloaded,
        ' so the reload sees the row just added.
        objRs.Update()
        objRs.Close()
        ''--- Fecha dados 
        objDb.Close()
        ' With tool index 3 selected, only the X scroll bar is shown and the control repainted,
        ' and the series are not reloaded. Any other choice hides the scroll bar and reloads the
        ' current sequence.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            ' The sequence passed on is the one just written, so after a rollover the chart starts
            ' over with a single point.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            '--- Grafico 
            Call SubUpdateWUI211Chart(intLastSequencia)
        End If
        '--- Grafico 
        If gblnShowFormGrafico Then
            ' Only the first flag that is set, in this order, is cleared and turned into a timer
            ' start on frmMain. Other set flags wait for later calls, one per update.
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

        ' True is set only on this path. The error path leaves the function's default False.
        FunblnUpdateChartWUI211 = True
        Exit Function
        '----------------------------------------------------
Shared_ErrorHandler:
        ' Resume clears the pending error before the cleanup label runs, and Resume Next there
        ' lets the cleanup go on even if either object was never opened.
        Resume Shared_Fecha
Shared_Fecha:
        On Error Resume Next
        objRs.Close()
        objDb.Close()
    End Function

    Private Sub frmWUI211_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the chart hands the chart menu item and toolbar button back to frmMain through
        ' its adjust routine.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        ' Both update methods read this path, so it has to be set again before either is called
        ' after the form closes.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        ' frmHistorico is closed only when it is found open, so it closes together with this form.
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads every stored row of one sequence, ordered by IndexTotal, into the line series, with
    ''' Date_Time as X. It then rebuilds the X axis formatting and hands off to the axis, visibility
    ''' and scale helpers.
    ''' </summary>
    Public Sub SubUpdateWUI211Chart(ByVal pintSequence As Integer)
        '--------------------------------------------------------------------------------
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        '----------------------------------------------------
        ''--- Obtem informacao equipamento 
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        Dim objConnection As New OleDbConnection()
        Dim objcommand As New OleDbCommand()
        Dim objDataAdapter As New OleDbDataAdapter()
        ' The same history file that the DAO side writes is read here through the Jet 4.0 OLE DB
        ' provider.
        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        objcommand.Connection = objConnection
        '--- Obtem grafico 
        objcommand.CommandText = "Select * From " & "[" & strNomeEqui & "_Grafico]" & " WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"
        objDataAdapter.SelectCommand = objcommand
        Dim objDataTable As New DataTable()
        ' Fill opens and closes the connection itself, which is why the connection is never opened
        ' explicitly here.
        objDataAdapter.Fill(objDataTable)
        NlineCanal1.Values.Clear()
        ' Column names must match those written by FunblnUpdateChartWUI211, for example "Canal_1"
        ' and "TempAmbiente".
        NlineCanal1.Values.FillFromDataTable(objDataTable, "Canal_1")
        NlineCanal1.XValues.Clear()
        NlineCanal1.XValues.FillFromDataTable(objDataTable, "Date_Time")
        ' Every series is emptied before it is filled again, so a new fill does not add the
        ' points already shown a second time. Series 11 to 16 exist only for ID 5 and are
        ' skipped while Nothing.
        For Each objSerie As NLineSeries In New NLineSeries() {NlineCanal2, NlineCanal3, NlineCanal4, NlineCanal5, NlineCanal6, NlineCanal7, NlineCanal8, NlineCanal9, NlineCanal10, NlineCanal11, NlineCanal12, NlineCanal13, NlineCanal14, NlineCanal15, NlineCanal16, NlineTempAmb}
            If objSerie Is Nothing Then Continue For
            objSerie.Values.Clear()
            objSerie.XValues.Clear()
        Next
        ' Series 2 to 10 and temperature are filled for every equipment, so their columns must
        ' exist in every "_Grafico" table.
        NlineCanal2.Values.FillFromDataTable(objDataTable, "Canal_2")
        NlineCanal2.XValues.FillFromDataTable(objDataTable, "Date_Time")
        NlineCanal3.Values.FillFromDataTable(objDataTable, "Canal_3")
        NlineCanal3.XValues.FillFromDataTable(objDataTable, "Date_Time")
        NlineCanal4.Values.FillFromDataTable(objDataTable, "Canal_4")
        NlineCanal4.XValues.FillFromDataTable(objDataTable, "Date_Time")
        NlineCanal5.Values.FillFromDataTable(objDataTable, "Canal_5")
        NlineCanal5.XValues.FillFromDataTable(objDataTable, "Date_Time")
        NlineCanal6.Values.FillFromDataTable(objDataTable, "Canal_6")
        NlineCanal6.XValues.FillFromDataTable(objDataTable, "Date_Time")
        NlineCanal7.Values.FillFromDataTable(objDataTable, "Canal_7")
        NlineCanal7.XValues.FillFromDataTable(objDataTable, "Date_Time")
        NlineCanal8.Values.FillFromDataTable(objDataTable, "Canal_8")
        NlineCanal8.XValues.FillFromDataTable(objDataTable, "Date_Time")
        NlineCanal9.Values.FillFromDataTable(objDataTable, "Canal_9")
        NlineCanal9.XValues.FillFromDataTable(objDataTable, "Date_Time")
        NlineCanal10.Values.FillFromDataTable(objDataTable, "Canal_10")
        NlineCanal10.XValues.FillFromDataTable(objDataTable, "Date_Time")
        '--- WUI 511 tem mais canais 
        If intIDEqui = 5 Then
            NlineCanal11.Values.FillFromDataTable(objDataTable, "Canal_11")
            NlineCanal11.XValues.FillFromDataTable(objDataTable, "Date_Time")
            NlineCanal12.Values.FillFromDataTable(objDataTable, "Canal_12")
            NlineCanal12.XValues.FillFromDataTable(objDataTable, "Date_Time")
            NlineCanal13.Values.FillFromDataTable(objDataTable, "Canal_13")
            NlineCanal13.XValues.FillFromDataTable(objDataTable, "Date_Time")
            NlineCanal14.Values.FillFromDataTable(objDataTable, "Canal_14")
            NlineCanal14.XValues.FillFromDataTable(objDataTable, "Date_Time")
            NlineCanal15.Values.FillFromDataTable(objDataTable, "Canal_15")
            NlineCanal15.XValues.FillFromDataTable(objDataTable, "Date_Time")
            NlineCanal16.Values.FillFromDataTable(objDataTable, "Canal_16")
            NlineCanal16.XValues.FillFromDataTable(objDataTable, "Date_Time")
        End If
        '--- temp ambiente 
        NlineTempAmb.Values.FillFromDataTable(objDataTable, "TempAmbiente")
        NlineTempAmb.XValues.FillFromDataTable(objDataTable, "Date_Time")

        ''--- Ajuste de tempo 
        Call AjusteScalaEixos()
        ''--- Formata Grafico
        Dim formatter As NDateTimeValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        Dim dateTimeConfigurator As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator()
        ' With unit-sensitive formatting off, every X label uses the formatter below, whatever the
        ' zoom level.
        dateTimeConfigurator.EnableUnitSensitiveFormatting = False
        dateTimeConfigurator.LabelValueFormatter = formatter
        ' Labels are turned 45 degrees in view mode and drawn in bold Arial 8.
        dateTimeConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
        dateTimeConfigurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeConfigurator
        '------------ Canal 1
        Call MostrarMarcador_Valor(NlineCanal1, False, False)
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        '------------ Canal 2
        Call MostrarMarcador_Valor(NlineCanal2, False, False)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
        '------------ Canal 3
        Call MostrarMarcador_Valor(NlineCanal3, False, False)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
        '------------ Canal 4
        Call MostrarMarcador_Valor(NlineCanal4, False, False)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"
        '------------ Canal 5
        Call MostrarMarcador_Valor(NlineCanal5, False, False)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"
        '------------ Canal 6
        Call MostrarMarcador_Valor(NlineCanal6, False, False)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"
        '------------ Canal 7
        Call MostrarMarcador_Valor(NlineCanal7, False, False)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"
        '------------ Canal 8
        Call MostrarMarcador_Valor(NlineCanal8, False, False)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"
        '------------ Canal 9
        Call MostrarMarcador_Valor(NlineCanal9, False, False)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"
        '------------ Canal 10
        Call MostrarMarcador_Valor(NlineCanal10, False, False)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"
        ' Series 11 to 16 are set up only for equipment 5, the same condition used when they are
        ' filled.
        If intIDEqui = 5 Then
            '------------ Canal 11
            Call MostrarMarcador_Valor(NlineCanal11, False, False)
            NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal11.Name = "Canal 11"
            '------------ Canal 12
            Call MostrarMarcador_Valor(NlineCanal12, False, False)
            NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal12.Name = "Canal 12"
            '------------ Canal 13
            Call MostrarMarcador_Valor(NlineCanal13, False, False)
            NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal13.Name = "Canal 13"
            '------------ Canal 14
            Call MostrarMarcador_Valor(NlineCanal14, False, False)
            NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal14.Name = "Canal 14"
            '------------ Canal 15
            Call MostrarMarcador_Valor(NlineCanal15, False, False)
            NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal15.Name = "Canal 15"
            '------------ Canal 16
            Call MostrarMarcador_Valor(NlineCanal16, False, False)
            NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal16.Name = "Canal 16"
        End If
        Call MostrarMarcador_Valor(NlineTempAmb, False, False)
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"
        ''--- Atualiza Axis
        Call UpdateAxis(objDataTable)
        ''--- Series de Canais Visiveis
        Call ShowSeriesChart()
        ''--- Esacala 
        Call ShowScale(chkShowScale.Checked)
        ''--- Ajusta scala do Chart
        chartControl.Refresh()
        ''---- Clenup
        objConnection.Dispose()
        objcommand.Dispose()
        objDataAdapter.Dispose()
        objDataTable.Dispose()
    End Sub

    ''' <summary>
    ''' Shows or hides the separate axes for channels 2 to 16 and temperature. It also moves the
    ''' matching series off or back onto the primary Y axis. Channel 1 is never touched, so it
    ''' always stays on the primary Y axis.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        '---------------------------------------------------------
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        '--------------------------------------------------------------
        m_AxDarkBlue_C2.Visible = pblnShow
        m_AxDarkCyan_C3.Visible = pblnShow
        m_AxDarkGoldenrod_C4.Visible = pblnShow
        m_AxDarkGray_C5.Visible = pblnShow
        m_AxDarkGreen_C6.Visible = pblnShow
        m_AxDarkKhaki_C7.Visible = pblnShow
        m_AxDarkMagenta_C8.Visible = pblnShow
        m_AxDarkOrange_C9.Visible = pblnShow
        m_AxDarkRed_C10.Visible = pblnShow
        ' The axes for channels 11 to 16 are changed only for equipment 5, and otherwise keep
        ' whatever visibility they already had.
        If intIDEqui = 5 Then
            m_AxDarkSalmon_C11.Visible = pblnShow
            m_AxDarkSeaGreen_C12.Visible = pblnShow
            m_AxDarkTurquoise_C13.Visible = pblnShow
            m_AxDarkViolet_C14.Visible = pblnShow
            m_AxDeepPink_C15.Visible = pblnShow
            m_AxLightBlue_C16.Visible = pblnShow
        End If
        m_AxMagenta_TEMP.Visible = pblnShow
        ' When the scales are shown, each series is taken off the primary Y axis. When they are
        ' hidden, it is put back there, the same state the reload sets up.
        If pblnShow Then
            '------------ Canal 2
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            '------------ Canal 3
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            '------------ Canal 4
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            '------------ Canal 5
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, False)
            '------------ Canal 6
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, False)
            '------------ Canal 7
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            '------------ Canal 8
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, False)
            '------------ Canal 9
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, False)
            '------------ Canal 10
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, False)
            ' The same ID 5 test limits the series changes to the channels that equipment has.
            If intIDEqui = 5 Then
                '------------ Canal 11
                NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, False)
                '------------ Canal 12
                NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, False)
                '------------ Canal 13
                NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, False)
                '------------ Canal 14
                NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, False)
                '------------ Canal 15
                NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, False)
                '------------ Canal 16
                NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, False)
            End If
            '------ Temp amb
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Else
            '------------ Canal 2
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            '------------ Canal 3
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            '------------ Canal 4
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
            '------------ Canal 5
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
            '------------ Canal 6
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
            '------------ Canal 7
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            '------------ Canal 8
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
            '------------ Canal 9
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
            '------------ Canal 10
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ' The restore branch uses the same ID 5 condition as the branch above.
            If intIDEqui = 5 Then
                '------------ Canal 11
                NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
                '------------ Canal 12
                NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
                '------------ Canal 13
                NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
                '------------ Canal 14
                NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
                '------------ Canal 15
                NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
                '------------ Canal 16
                NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            End If
            '------ Temp amb
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        End If
    End Sub

End Class
