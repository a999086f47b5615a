' Stores one reading per call in a per-equipment Access history table and redraws a Nevron line
' chart with seven series from that table. FunblnUpdateChartWBT306 appends the reading through
' DAO. It then either repaints the chart or calls SubUpdateWBT306Chart, which reloads the rows of
' the current Sequencia through OleDb and binds them to the series. SubUpdateWBT306Chart then
' hands the loaded table to UpdateAxis, which fits the X-axis paging window to its newest row.
' Both data paths share the file in gstructDadosTrend.strPathFileHistoricoTrend, which the form's
' close handler clears. The pause, start and finish flags decide whether a reading is drawn and
' whether it is stored as zeros.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron.Chart.WinForm
Imports System.Drawing
Imports System.Data
Imports System.Runtime.InteropServices

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

    ' Chart and NAxis

    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' Check the m_ChartControl
        If m_Chart Is Nothing Then
            ' Without a chart there is nothing to page, so no table row is read.
            Exit Sub
        End If

        Dim m_ToCustomDate As DateTime
        Dim m_FromCustomDate As DateTime
        Dim pCustomTimeSpan As TimeSpan
        Dim m_TimeView As NDateTimeAxisPagingView
        Dim MyPagingRange As TimeSpan

        Try
            ' Get the from-to range of the dates based on the current settings
            ' update from the last updated date
            m_ToCustomDate = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time"))
            ' Take the data from the position 0
            m_FromCustomDate = CDate(pDT_Inicial.Rows(0)("Date_Time"))
            pCustomTimeSpan = m_ToCustomDate - m_FromCustomDate

            ' Create a new PagingView for the time axis with the selected range
            If optMinutos.Checked Then
                ' The window always ends at the table's last row and spans the selected count back
                ' from it. For example, 15 minutes with a newest row at 10:30:00 gives a view
                ' starting at 10:15:00, with a 15-minute page length.
                MyPagingRange = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                m_TimeView = New NDateTimeAxisPagingView(m_ToCustomDate - MyPagingRange, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then
                MyPagingRange = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                m_TimeView = New NDateTimeAxisPagingView(m_ToCustomDate - MyPagingRange, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else
                ' Neither minutes nor hours is selected, so days are used: a TimeSpan of N whole
                ' days and a page of N day units.
                MyPagingRange = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0)
                m_TimeView = New NDateTimeAxisPagingView(m_ToCustomDate - MyPagingRange, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If

            ' The view is built fresh on each call and replaces the previous one on the primary X
            ' axis.
            m_TimeView.Enabled = True

            ' Set the paging-view to the time-axis
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = m_TimeView
            ' Since we change the time ranges, make sure the scrollbar reset button is visible
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' Adding the NAxisScrollTool to change the view in the visualization environment.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            ' The flag is True only while the labels and pickers below are written, and it is
            ' lowered before the repaint.
            fblnControlChart = True
            ' Set the new range of time
            lblTimeInicial.Text = Format(m_ToCustomDate - MyPagingRange, "HH:mm:ss")
            ' The date picker and the time picker both get the same window start, so each shows
            ' its own part of one instant.
            dtpTimeInicial.Value = m_ToCustomDate - MyPagingRange
            dtpDataInicial.Value = m_ToCustomDate - MyPagingRange
            Dim m_iniciodia As Date = m_ToCustomDate - MyPagingRange

            lblTimeFinal.Text = Format(m_ToCustomDate, "HH:mm:ss")
            dtpTimeFinal.Value = m_ToCustomDate
            dtpDataFinal.Value = m_ToCustomDate
            ' Whole days of the window count as hours. A 15-minute window gives 00:15:00, and a
            ' 2-day window 48:00:00.
            MaskedTextBox1.Text = Format(Fix((m_ToCustomDate - m_iniciodia).TotalHours), "00") & ":" & Format((m_ToCustomDate - m_iniciodia).Minutes, "00") & ":" & Format((m_ToCustomDate - m_iniciodia).Seconds, "00")

            ' This line is skipped if any assignment above throws, which leaves the flag True.
            fblnControlChart = False
            ' Refresh the m_ChartControl
            chartControl.Refresh()

        Catch ex As IndexOutOfRangeException
            ' An empty table reaches this handler, because Rows(Count - 1) becomes Rows(-1). The
            ' axis and pickers are then left as they were.
            Debug.Print(ex.Message)
        Catch ex As Exception
            ' A Nothing table, which is the optional default, fails on the first row access and
            ' ends here. Only the message is printed.
            Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one reading to the equipment's history table, refreshes or reloads the chart, then
    ''' queues at most one pending window. Returns True once the reading is stored, and False after
    ''' an error.
    ''' </summary>
    Public Function FunblnUpdateChartWBT306(ByVal pblnErrorLeitura As Boolean) As Boolean
        ' Inicializa variáveis
        Dim lngSequencia As Integer = 0
        Dim intIndex As Integer = 0
        Dim strSQL As String = ""
        Dim sglValue As Single = 0.0#
        Dim intTipo_Grafico As Integer = 0

        ' Any failure jumps to the handler, which skips the window queue
        ' below.
        On Error GoTo Erro_UpDateRecordset

        ' Checa qual o equipamento que esta sendo reconhecido na comunicação com microcontrolador WBT306_
        Dim intIDEquipamento As Integer = 0
        Dim strNomeEqui As String = ""
        ' The ID and the name come back through ByRef arguments. The name is the prefix of both
        ' tables used below, "<name>_grafico" in the history file and "<name>_Modbus" in Trab.mdb.
        Sub_GetIDandNomeEqui(intIDEquipamento, strNomeEqui)

        ' Faz um update no BD de acordo com os valores lidos
        Dim intIndexTotal As Integer = 0

        ' Open database
        Dim mDB As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' Ordering by IndexTotal makes MoveLast land on the reading with the highest IndexTotal,
        ' which is the one stored last by this function.
        strSQL = "SELECT * FROM " & strNomeEqui & "_grafico ORDER BY IndexTotal ASC;"
        Dim rst As DAO.Recordset = mDB.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        With rst
            If Not rst.EOF Then
                rst.MoveLast()
                intIndexTotal = rst.Fields("IndexTotal").Value
                ' Index counts within the current Sequencia, while IndexTotal keeps growing across
                ' sequences.
                intIndex = rst.Fields("Index").Value
                lngSequencia = rst.Fields("Sequencia").Value

                ' Both counters step by one from the last row. For example, a last row with Index
                ' 41, IndexTotal 1041 and Sequencia 3 gives 42, 1042 and 3 for the new row.
                intIndex += 1
                intIndexTotal += 1
            Else
                ' An empty table starts all three counters at 1.
                intIndexTotal = 1
                intIndex = 1
                lngSequencia = 1
            End If

            ' Se chegar a 32768 (único valor que estoura short!!!) (VB estourou isso aqui!!)
            If intIndex = 32768 Then
                ' After the rollover the new row opens a new Sequencia. SubUpdateWBT306Chart is
                ' later called with this number, so the plot restarts with this single reading.
                lngSequencia += 1
                intIndex = 1
            End If
            ' AddNew stages a row whose fields are only written to the file by the Update call at
            ' the end of this With block.
            .AddNew()
            .Fields("Sequencia").Value = lngSequencia
            .Fields("Index").Value = intIndex
            .Fields("Varredura").Value = 1
            .Fields("Tipo_Grafico").Value = 1 ' Diferenciador de gráficos = 1

            ' #################################################
            ' ADDED IN VERSION 1.3.3.3
            .Fields("IndexTotal").Value = intIndexTotal
            ' #################################################

            If pblnErrorLeitura = True Or fblnIsStartingTrendWBT306 = True Or fblnIsFinishingTrendWBT306 = True Then
                .Fields("CXSV").Value = 0
                .Fields("CXSL").Value = 0
                .Fields("CRSL").Value = 0
                .Fields("CM").Value = 0
                .Fields("CCOR").Value = 0
                .Fields("CRSV").Value = 0
                .Fields("TEMPI").Value = 0
                ' #################################################
                ' ADDED IN VERSION 1.3.3.3
                fblnIsStartingTrendWBT306 = False
                fblnIsFinishingTrendWBT306 = False
                ' #################################################
            Else
                Dim strMnemonico As String = ""
                For index As Byte = 1 To 7
                    ' Update the Values
                    Select Case index
                        ' Each pass picks the field name that is both the Mnemonico looked up in
                        ' the Modbus table and the column written in the history row. Passes 1 to
                        ' 6 map to CXSV, CXSL, CRSL, CM, CCOR and CRSV.
                        Case 1
                            strMnemonico = "CXSV"
                        Case 2
                            strMnemonico = "CXSL"
                        Case 3
                            strMnemonico = "CRSL"
                        Case 4
                            strMnemonico = "CM"
                        Case 5
                            strMnemonico = "CCOR"
                        Case 6
                            strMnemonico = "CRSV"
                    End Select

                    ' The mnemonic is concatenated into the SQL text. The current value comes from
                    ' Trab.mdb under gstrAppPathDB, not from the history file.
                    strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = '" & strMnemonico & "' ;"
                    sglValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    ' One value feeds both the stored field and the matching text box below, so
                    ' the screen shows exactly what was stored.
                    .Fields(strMnemonico).Value = sglValue

                    Select Case index
                        Case 1
                            ' Assigning a Single to Text converts it with the current culture's
                            ' number format.
                            txtCanalXS.Text = sglValue
                        Case 2
                            txtXSLin.Text = sglValue
                        Case 3
                            txtRSLin.Text = sglValue
                        Case 4
                            txtMeta.Text = sglValue
                        Case 5
                            txtCanalCorrente.Text = sglValue
                        Case 6
                            txtCanalRS.Text = sglValue
                    End Select
                Next

                ' The temperature is read outside the loop with the same lookup, into TEMPI and
                ' txtTAMB.
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'TEMPI' ;"
                sglValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                .Fields("TEMPI").Value = sglValue
                txtTAMB.Text = sglValue
            End If


            ' Now is taken once, so the date, its text, its OA number and its parts all describe
            ' the same instant.
            Dim pDateTime As DateTime = Now
            ' Update the Values
            ' Date and Time
            rst.Fields("Date_Time").Value = pDateTime
            rst.Fields("date_Time_Text").Value = pDateTime.ToString
            ' The date is read back from the field instead of using pDateTime, so ToOADate and the
            ' parts match what the field holds. ToOADate counts days from 30 December 1899, with
            ' the time of day as a fraction, so noon adds 0.5.
            Dim pDateTimeChart As Date = rst.Fields("Date_Time").Value
            Dim pDoubleOA As Double = pDateTimeChart.ToOADate
            rst.Fields("ToOADate").Value = pDoubleOA
            ' The year, month, day, hour, minute and second are stored in separate columns taken
            ' from the same field value.
            rst.Fields("Ano").Value = CDate(rst.Fields("Date_Time").Value).Year()
            rst.Fields("Mes").Value = CDate(rst.Fields("Date_Time").Value).Month()
            rst.Fields("Dia").Value = CDate(rst.Fields("Date_Time").Value).Day()
            rst.Fields("Hora").Value = CDate(rst.Fields("Date_Time").Value).Hour()
            rst.Fields("Minuto").Value = CDate(rst.Fields("Date_Time").Value).Minute()
            rst.Fields("Segundo").Value = CDate(rst.Fields("Date_Time").Value).Second()
            .Fields("Tipo_Equip").Value = intIDEquipamento

            ' The staged row is written here. Any failure up to this point leaves no new row, and
            ' the handler returns False.
            .Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        End With

        ' The DAO recordset and database are closed before the chart reload opens its own OleDb
        ' connection to the same file.
        rst.Close()
        rst = Nothing
        mDB.Close()
        mDB = Nothing

        ' Se o gráfico estiver sendo observado refresh the chart
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            ' If it is a NAxisScrollTool
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            ' Sub para Atualizar o Chart (Grafico de Linha)
            Call SubUpdateWBT306Chart(lngSequencia)
        End If

        ' Only the first raised flag in this chain is cleared and turned into a timer start. Its
        ' Interval value tells the requests apart, for example 1 for gblnShowFormGrafico and 18
        ' for gblnShowfrmWBT306_DataLog. Any other raised flags wait for later calls.
        If gblnShowFormGrafico Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        Else
            If gblnShowFormMonitoracao Then
                gblnShowFormMonitoracao = False
                frmMain.tmrFormShow.Interval = 2
                frmMain.tmrFormShow.Enabled = True
            Else
                If gblnShowfrmConfigWUI211 Then
                    gblnShowfrmConfigWUI211 = False
                    frmMain.tmrFormShow.Interval = 3
                    frmMain.tmrFormShow.Enabled = True
                Else
                    If gblnShowfrmTestComm Then
                        gblnShowfrmTestComm = False
                        frmMain.tmrFormShow.Interval = 4
                        frmMain.tmrFormShow.Enabled = True
                    Else
                        If gblnShowfrmMonitoraAlarme Then
                            gblnShowfrmMonitoraAlarme = False
                            frmMain.tmrFormShow.Interval = 5
                            frmMain.tmrFormShow.Enabled = True
                        Else
                            If gblnShowfrmWMP511 Then
                                gblnShowfrmWMP511 = False
                                frmMain.tmrFormShow.Interval = 6
                                frmMain.tmrFormShow.Enabled = True
                            Else
                                If gblnShowfrmConfigWUC711 Then
                                    gblnShowfrmConfigWUC711 = False
                                    frmMain.tmrFormShow.Interval = 7
                                    frmMain.tmrFormShow.Enabled = True
                                Else
                                    If gblnShowfrmWUC711_Dwl_Up Then
                                        gblnShowfrmWUC711_Dwl_Up = False
                                        frmMain.tmrFormShow.Interval = 8
                                        frmMain.tmrFormShow.Enabled = True
                                    Else
                                        If gblnShowfrmMonitoraAlarmeWBT306 Then
                                            gblnShowfrmMonitoraAlarmeWBT306 = False
                                            frmMain.tmrFormShow.Interval = 10
                                            frmMain.tmrFormShow.Enabled = True
                                        Else
                                            If gblnShowfrmConfigWBT306 Then
                                                gblnShowfrmConfigWBT306 = False
                                                frmMain.tmrFormShow.Interval = 11
                                                frmMain.tmrFormShow.Enabled = True
                                            Else
                                                If gblnShowfrmConfigWUC401 Then
                                                    gblnShowfrmConfigWUC401 = False
                                                    frmMain.tmrFormShow.Interval = 12
                                                    frmMain.tmrFormShow.Enabled = True
                                                Else
                                                    If gblnShowfrmConfigI200 Then
                                                        gblnShowfrmConfigI200 = False
                                                        frmMain.tmrFormShow.Interval = 17
                                                        frmMain.tmrFormShow.Enabled = True
                                                    Else
                                                        If gblnShowfrmWBT306_DataLog Then
                                                            gblnShowfrmWBT306_DataLog = False
                                                            frmMain.tmrFormShow.Interval = 18
                                                            frmMain.tmrFormShow.Enabled = True
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' True is returned only after the row is stored, the chart work is done and the flag chain
        ' has run.
        FunblnUpdateChartWBT306 = True
        Exit Function

' Errors anywhere after the On Error line land here and skip the flag chain. The function value
' stays at its default, False.
Erro_UpDateRecordset:
        ' Only printed. The caller gets False.
        Debug.Print(Err.Description)
        ' Objects that were never opened are still Nothing. After the normal close path they are
        ' set back to Nothing, so no object is closed twice.
        If rst IsNot Nothing Then rst.Close()
        If mDB IsNot Nothing Then mDB.Close()
        Exit Function
    End Function

    ''' <summary>
    ''' On close the chart menu and toolbar button are re-enabled, and the history path shared by
    ''' both data paths is emptied.
    ''' </summary>
    Private Sub frmWBT306_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Reabilita os menus para o frmMain
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        ' The history form is closed along with this one, but only if it is open.
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every series from the rows of one Sequencia, formats the axes, and then lets
    ''' UpdateAxis fit the paging window to the same rows. Any failure ends in a single message box.
    ''' </summary>
    Public Sub SubUpdateWBT306Chart(ByVal pintSequence As Integer)
        Try
            ' While paused, stored readings keep arriving but the chart is not reloaded.
            If fblnIsPauseTrendWBT306 Then
                Exit Sub
            End If

            Call Sub_CheckFieldDate_Time_Text()
            Call Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

            Dim mySQLConnection As New OleDb.OleDbConnection
            Dim mySQLCommand As New OleDb.OleDbCommand

            Dim myDataAdapter As New OleDb.OleDbDataAdapter
            Dim myDataTable As DataTable

            Dim intIDEquipamento As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intIDEquipamento, strNomeEqui)

            ' The Jet OLE DB provider opens the same history file that FunblnUpdateChartWBT306
            ' writes through DAO.
            mySQLConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            mySQLCommand.Connection = mySQLConnection
            ' Ascending IndexTotal puts the oldest row of the sequence first and the newest last.
            ' UpdateAxis depends on that order for its window end.
            mySQLCommand.CommandText = "Select * FROM " & strNomeEqui & "_Grafico WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"
            myDataAdapter.SelectCommand = mySQLCommand

            myDataTable = New DataTable
            ' The adapter opens the closed connection for the fill and closes it again, so the
            ' connection is never opened here.
            myDataAdapter.Fill(myDataTable)

            ' Values for Canal XS
            NlineCanalXS.Values.Clear()
            ' Each series is cleared and then filled with Y values from one column and X values
            ' from Date_Time. All seven series therefore hold the same count of points at the same
            ' times.
            NlineCanalXS.Values.FillFromDataTable(myDataTable, "CXSV")
            ' x Values for Canal XS
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(myDataTable, "Date_Time")

            ' Values for Canal XS LIN
            NlineCanalXSLin.Values.Clear()
            NlineCanalXSLin.Values.FillFromDataTable(myDataTable, "CXSL")
            ' x Values for Canal XS LIN
            NlineCanalXSLin.XValues.Clear()
            NlineCanalXSLin.XValues.FillFromDataTable(myDataTable, "Date_Time")

            ' Values for Canal RS LIN
            NlineRSLin.Values.Clear()
            NlineRSLin.Values.FillFromDataTable(myDataTable, "CRSL")
            ' x Values for Canal RS LIN
            NlineRSLin.XValues.Clear()
            NlineRSLin.XValues.FillFromDataTable(myDataTable, "Date_Time")


            ' Values for Meta
            NlineMETA.Values.Clear()
            NlineMETA.Values.FillFromDataTable(myDataTable, "CM")
            ' x Values for Meta
            NlineMETA.XValues.Clear()
            NlineMETA.XValues.FillFromDataTable(myDataTable, "Date_Time")


            ' Values for Canal Corrente
            NlineCanalCorrente.Values.Clear()
            NlineCanalCorrente.Values.FillFromDataTable(myDataTable, "CCOR")
            ' x Values for Canal Corrente
            NlineCanalCorrente.XValues.Clear()
            NlineCanalCorrente.XValues.FillFromDataTable(myDataTable, "Date_Time")

            ' Values for Canal RS
            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(myDataTable, "CRSV")
            ' x Values for Canal RS
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(myDataTable, "Date_Time")

            ' Values for Temp Amb
            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(myDataTable, "TEMPI")
            ' x Values for Temp Amb
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(myDataTable, "Date_Time")

            Call AjusteScalaEixos()

            ' A new configurator is built on each reload and replaces the one on the primary X
            ' axis.
            Dim timeConfiguratorX As New NDateTimeScaleConfigurator
            ' Do not apply unit sensitive formatting
            timeConfiguratorX.EnableUnitSensitiveFormatting = False
            ' X axis shows date and time.
            timeConfiguratorX.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            ' Rotate the result a 45 degrees
            timeConfiguratorX.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            ' Change the font
            timeConfiguratorX.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

            ' With rounding to ticks off, the axis ends at the first and last data times and is
            ' not widened to the next tick.
            timeConfiguratorX.RoundToTickMax = False
            timeConfiguratorX.RoundToTickMin = False

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = timeConfiguratorX

            ' Each series is detached from the axes it should not use and attached to exactly one.
            ' XS uses primary Y and XS Lin uses secondary Y, and the other five each use a custom
            ' axis such as m_BlueAxis or m_TurquoiseAxis.
            MostrarMarcador_Valor(NlineCanalXS, False, False)
            NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            ' The legend text comes from GetStrings, with gintLanguage added to a base id. Other
            ' series use fixed names such as "Brix XS".
            NlineCanalXS.Name = GetStrings(584 + gintLanguage)
            NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineCanalXSLin, False, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, True)
            NlineCanalXSLin.Name = "Brix XS"
            NlineCanalXSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineRSLin, False, False)
            NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
            NlineRSLin.Name = "Brix RS"
            NlineRSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineMETA, False, False)
            NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
            NlineMETA.Name = GetStrings(588 + gintLanguage)
            NlineMETA.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineCanalCorrente, False, False)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
            NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)
            NlineCanalCorrente.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineCanalRS, False, False)
            NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            NlineCanalRS.Name = GetStrings(585 + gintLanguage)
            NlineCanalRS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"
            NlineTAMB.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


            ' UpdateAxis gets the same table before it is disposed below. Its first and last rows
            ' set the paging window.
            Call UpdateAxis(myDataTable)
            Call ShowSeriesChart()
            Call ShowScale(chkShowScale.Checked)

            Call chartControl.Refresh()

            ' Dispose objects
            mySQLConnection.Dispose()
            mySQLCommand.Dispose()
            myDataAdapter.Dispose()
            ' The table is disposed only after UpdateAxis has read it.
            myDataTable.Dispose()

            ' Chart update
            chartControl.Refresh()

            ' FindMaxValue and FindMinValue return positions, so the value is read back through
            ' the indexer to store the XS extremes.
            fdbdMaxValueXS = NlineCanalXS.Values(NlineCanalXS.Values.FindMaxValue)
            fdbdMinValueXS = NlineCanalXS.Values(NlineCanalXS.Values.FindMinValue)


        Catch ex As Exception
            ' Any failure in the reload shows the same generic message, and the caller is not
            ' told.
            MsgBox("Error internal!", vbCritical)
        End Try

    End Sub

End Class
