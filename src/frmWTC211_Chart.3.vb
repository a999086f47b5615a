' Part of the WTC211 chart form that keeps the chart's legend, axes and X-axis paging window in
' step with the channel checkboxes and time-range controls, and logs each new reading to a history
' database. FunblnUpdateChartWTC211 adds one row per call, numbering it from the last stored row.
' It then either shows the X scrollbar or redraws through SubUpdateWTC211Chart, and finally starts
' frmMain.tmrFormShow for at most one waiting screen. UpdateAxis takes its end time from the last
' row of a DataTable and sets a paging window of the chosen length that ends there. Closing the
' form restores frmMain's menu and toolbar, clears the history file path that the logging function
' opens, and closes frmHistorico.
Imports DAO
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.GraphicsCore

Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives all six axes the same FrontLeft dock zone and then refreshes the chart so the new
    ''' layout is drawn. Any failure only shows a generic critical message box.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True) 'Only the first axis of a zone will produce an anchor.
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_Gray.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_Brown.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_Black.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            chartControl.Refresh()
        Catch ex As System.Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the legend from the checkbox states on every call. The legend is cleared first, so
    ''' repeated calls never duplicate entries. Each checked channel gets one 3-pixel line-sample
    ''' item, in the fixed order Canal0, Canal1, TAMB, Canal2, Canal3, Canal4. For example, with
    ''' only chkCanal1 and chkTemp checked, the legend shows a green Canal1 and a blue TAMB.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Dim loLegendItem As NLegendItemCellData
        Dim lLegend As NLegend

        Try

            lLegend = chartControl.Legends(0)
            lLegend.Visible = True
            ' In manual mode the legend shows only the items added below, so hidden series leave
            ' no entry behind.
            lLegend.Mode = LegendMode.Manual
            lLegend.Data.Items.Clear()
            If chkCanal0.Checked Then
                NlineCanal0.Visible = True
                loLegendItem = New NLegendItemCellData()
                loLegendItem.Text = "Canal0"
                loLegendItem.MarkShape = LegendMarkShape.LineSample
                With loLegendItem
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Red
                    lLegend.Data.Items.Add(loLegendItem)
                End With
            Else
                ' An unchecked channel has its line hidden and its value box blanked, so no stale
                ' reading stays on screen.
                NlineCanal0.Visible = False
                txtCanal0.Text = String.Empty
            End If
            If chkCanal1.Checked Then
                loLegendItem = New NLegendItemCellData()
                loLegendItem.Text = "Canal1"
                loLegendItem.MarkShape = LegendMarkShape.LineSample
                With loLegendItem
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Green
                    lLegend.Data.Items.Add(loLegendItem)
                End With
                NlineCanal1.Visible = True
            Else
                NlineCanal1.Visible = False
                txtCanal1.Text = String.Empty
            End If
            If chkTemp.Checked Then
                loLegendItem = New NLegendItemCellData()
                loLegendItem.Text = "TAMB"
                loLegendItem.MarkShape = LegendMarkShape.LineSample
                With loLegendItem
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Blue
                    lLegend.Data.Items.Add(loLegendItem)
                End With
                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If
            If chkCanal2.Checked Then
                loLegendItem = New NLegendItemCellData()
                loLegendItem.Text = "Canal2"
                loLegendItem.MarkShape = LegendMarkShape.LineSample
                With loLegendItem
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Gray
                    lLegend.Data.Items.Add(loLegendItem)
                End With
                NlineCanal2.Visible = True
            Else
                NlineCanal2.Visible = False
                txtCanal2.Text = String.Empty
            End If
            If ChkCanal3.Checked Then
                loLegendItem = New NLegendItemCellData()
                loLegendItem.Text = "Canal3"
                loLegendItem.MarkShape = LegendMarkShape.LineSample
                With loLegendItem
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Brown
                    lLegend.Data.Items.Add(loLegendItem)
                End With
                NlineCanal3.Visible = True
            Else
                NlineCanal3.Visible = False
                txtCanal3.Text = String.Empty
            End If
            If ChkCanal4.Checked Then
                loLegendItem = New NLegendItemCellData()
                loLegendItem.Text = "Canal4"
                loLegendItem.MarkShape = LegendMarkShape.LineSample
                With loLegendItem
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Black
                    lLegend.Data.Items.Add(loLegendItem)
                End With
                NlineCanal4.Visible = True
            Else
                NlineCanal4.Visible = False
                txtCanal4.Text = String.Empty
            End If
            chartControl.Refresh()
        Catch ex As System.Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Expects a table whose Date_Time column runs in ascending order, because row 0 is read as the
    ''' start and the last row as the end. If the table is Nothing or empty, the row lookup throws
    ''' and the error lands in one of the Catch blocks, which only print the message.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        If m_Chart Is Nothing Then
            Exit Sub
        End If
        Try
            Dim ldatTimeFinal As Date = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            Dim ldatTimeInicial As Date = pDT_Inicial.Rows(0).Item("Date_Time")
            Dim lDtimeDiferente As New TimeSpan
            Dim lDtime As New TimeSpan
            lDtimeDiferente = ldatTimeFinal - ldatTimeInicial
            Dim lNChartDateTimePagingView As NDateTimeAxisPagingView = Nothing
            ' The window length comes from whichever option is checked: minutes, then hours, and
            ' days otherwise. For example, with optHoras checked, nUDHoras at 2 and a last row at
            ' 14:15:00, the view starts at 12:15:00 and spans 2 hours.
            If (optMinutos.Checked = True) Then
                lDtime = New TimeSpan(0, nUDMinutos.Value, 0)
                lNChartDateTimePagingView = New NDateTimeAxisPagingView(ldatTimeFinal - lDtime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf (optHoras.Checked = True) Then
                lDtime = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                lNChartDateTimePagingView = New NDateTimeAxisPagingView(ldatTimeFinal - lDtime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else
                lDtime = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                lNChartDateTimePagingView = New NDateTimeAxisPagingView(ldatTimeFinal - lDtime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If
            ' The paging view is enabled and installed on the primary X axis, and the scrollbar's
            ' reset button is made visible.
            lNChartDateTimePagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = lNChartDateTimePagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' Adds the scroll tool only if none is registered yet; without the check, every call
            ' would add another tool to the controller.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
            ' The flag stays True only while the labels and date pickers below are written, and is
            ' lowered before the refresh.
            fblnControlChart = True
            ' "HH" is the 24-hour clock, so 14:15:00 shows as 14:15:00.
            lblTimeInicial.Text = Format(ldatTimeFinal - lDtime, "HH:mm:ss")
            Me.dtpTimeInicial.Value = ldatTimeFinal - lDtime
            Me.dtpDataInicial.Value = ldatTimeFinal - lDtime
            ' The start time equals the end minus the selected span. Their difference is therefore
            ' the selected span itself, not the full extent of the table.
            Dim lDatTimeInicialZero As Date = ldatTimeFinal - lDtime
            lblTimeFinal.Text = Format(ldatTimeFinal, "HH:mm:ss")

            Me.dtpTimeFinal.Value = ldatTimeFinal
            Me.dtpDataFinal.Value = ldatTimeFinal
            ' Whole days of the span count as hours. A 2-hour span shows 02:00:00, and a 1-day
            ' span 24:00:00.
            MaskedTextBox1.Text = Format(Fix((ldatTimeFinal - lDatTimeInicialZero).TotalHours), "00") & ":" & Format((ldatTimeFinal - lDatTimeInicialZero).Minutes, "00") & ":" & Format((ldatTimeFinal - lDatTimeInicialZero).Seconds, "00")


            fblnControlChart = False
            chartControl.Refresh()
        Catch ex As System.IndexOutOfRangeException
            Debug.Print(ex.Message)
        Catch ex As System.Exception
            Debug.Print(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Appends one reading per call to WTC211_grafico in the history database, updates the channel
    ''' text boxes, redraws or scrolls the chart, then hands control to at most one waiting screen.
    ''' Any runtime error jumps to Erro, prints the description and closes the history file.
    ''' </summary>
    Public Function FunblnUpdateChartWTC211(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim lintIndex As Integer = 0
        Dim lintSequencia As Integer = 0
        Dim lintTotalIndex As Integer = 0
        Dim lstrSQL As String = ""
        Dim llngValue As Single = 0
        'Salva em MDB
        On Error GoTo Erro

        Dim ldb As DAO.Database
        ldb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim rs As DAO.Recordset

        ' Ordering by IndexTotal makes MoveLast land on the newest row, whose counters the new row
        ' continues.
        lstrSQL = "SELECT * FROM WTC211_grafico ORDER BY IndexTotal ASC;"
        rs = ldb.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' With an empty table, all three counters start at 1.
        If Not rs.EOF Then

            rs.MoveLast()
            lintTotalIndex = rs.Fields("IndexTotal").Value
            lintIndex = rs.Fields("Index").Value
            lintSequencia = rs.Fields("Sequencia").Value
            lintIndex = lintIndex + 1
            lintTotalIndex = lintTotalIndex + 1
        Else
            lintTotalIndex = 1
            lintIndex = 1
            lintSequencia = 1
        End If
        ' Index wraps while IndexTotal keeps counting. If the last row has Sequencia 1, Index
        ' 32767 and IndexTotal 32767, the new row gets Sequencia 2, Index 1 and IndexTotal 32768.
        If lintIndex = 32768 Then
            lintSequencia = lintSequencia + 1
            lintIndex = 1
        End If

        rs.AddNew()
        rs.Fields("Sequencia").Value = lintSequencia
        rs.Fields("Index").Value = lintIndex
        ' Varredura and Tipo_Grafico are always written as 1 by this function.
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = lintTotalIndex
        ' After a read error, all six channel fields are stored as 0 and the text boxes keep
        ' whatever they showed before.
        If pblnErrorLeitura = True Then
            rs.Fields("EAI0").Value = 0
            rs.Fields("EAI1").Value = 0
            rs.Fields("EAI2").Value = 0
            rs.Fields("EAI3").Value = 0
            rs.Fields("EAI4").Value = 0
            rs.Fields("TAMB").Value = 0
        Else

            ' Each channel is read from the WTC211_Modbus row with the matching Mnemonico in
            ' Trab.mdb. The value is stored whether or not its checkbox is set; the checkbox only
            ' decides whether the text box shows it.
            lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI0' ;"

            llngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            rs.Fields("EAI0").Value = llngValue
            If chkCanal0.Checked = True Then
                txtCanal0.Text = llngValue
            Else
                txtCanal0.Text = String.Empty
            End If

            lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI1' ;"
            llngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            rs.Fields("EAI1").Value = llngValue
            If chkCanal1.Checked = True Then
                txtCanal1.Text = llngValue
            Else
                txtCanal1.Text = String.Empty
            End If
            lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI2' ;"
            llngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            rs.Fields("EAI2").Value = llngValue
            If chkCanal2.Checked = True Then
                txtCanal2.Text = llngValue
            Else
                txtCanal2.Text = String.Empty
            End If
            lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI3' ;"
            llngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            rs.Fields("EAI3").Value = llngValue
            If ChkCanal3.Checked = True Then
                txtCanal3.Text = llngValue
            Else
                txtCanal3.Text = String.Empty
            End If
            lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI4' ;"
            llngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            rs.Fields("EAI4").Value = llngValue
            If ChkCanal4.Checked = True Then
                txtCanal4.Text = llngValue
            Else
                txtCanal4.Text = String.Empty
            End If
            lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'TAMB' ;"
            llngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
            rs.Fields("TAMB").Value = llngValue
            If chkTemp.Checked = True Then
                txtTemp.Text = llngValue
            Else
                txtTemp.Text = String.Empty
            End If
        End If
        ' The time is stored twice, once as a Date and once as text in the current culture's
        ' default date format.
        rs.Fields("Date_Time").Value = Date.Now
        rs.Fields("date_Time_Text").Value = Date.Now.ToString

        Dim lintTypeEquip As Integer = 0
        Dim lstrTypeEquip As String = ""
        Sub_GetIDandNomeEqui(lintTypeEquip, lstrTypeEquip)
        ' Only the numeric equipment type filled in by the call above is saved with the row.
        rs.Fields("Tipo_Equip").Value = lintTypeEquip

        ' Update commits the row started by AddNew. On success, the recordset and database are
        ' closed here; on failure, the Fecha block closes them instead.
        rs.Update()

        rs.Close()
        ldb.Close()

        ' Selection index 3 only makes the X scrollbar visible and repaints, without redrawing the
        ' data. Any other choice hides the scrollbar and redraws through SubUpdateWTC211Chart with
        ' the current Sequencia, including one just advanced by the Index wrap.
        If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            SubUpdateWTC211Chart(lintSequencia)
        End If


        ' Only the first raised flag in this chain is handled per call. That flag is cleared and
        ' tmrFormShow is started with a distinct Interval (1 to 8, 12, 17, 42 or 48). Any other
        ' raised flags wait for later calls, so the order of the checks sets the priority.
        If gblnShowFormGrafico = True Then
            ' The Interval values work as codes telling the timer which screen was requested, so
            ' each must stay distinct from the others in this chain.
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        Else
            If gblnShowFormMonitoracao = True Then
                gblnShowFormMonitoracao = False
                frmMain.tmrFormShow.Interval = 2
                frmMain.tmrFormShow.Enabled = True
            Else
                If gblnShowfrmConfigWUI211 = True Then
                    gblnShowfrmConfigWUI211 = False
                    frmMain.tmrFormShow.Interval = 3
                    frmMain.tmrFormShow.Enabled = True
                Else
                    If gblnShowfrmTestComm = True Then
                        gblnShowfrmTestComm = False
                        frmMain.tmrFormShow.Interval = 4
                        frmMain.tmrFormShow.Enabled = True
                    Else
                        If gblnShowfrmMonitoraAlarme = True Then
                            gblnShowfrmMonitoraAlarme = False
                            frmMain.tmrFormShow.Interval = 5
                            frmMain.tmrFormShow.Enabled = True
                        Else
                            If gblnShowfrmWMP511 = True Then
                                gblnShowfrmWMP511 = False
                                frmMain.tmrFormShow.Interval = 6
                                frmMain.tmrFormShow.Enabled = True
                            Else
                                If gblnShowfrmConfigWUC711 = True Then
                                    gblnShowfrmConfigWUC711 = False
                                    frmMain.tmrFormShow.Interval = 7
                                    frmMain.tmrFormShow.Enabled = True
                                Else
                                    If gblnShowfrmWUC711_Dwl_Up = True Then
                                        gblnShowfrmWUC711_Dwl_Up = False
                                        frmMain.tmrFormShow.Interval = 8
                                        frmMain.tmrFormShow.Enabled = True
                                    Else
                                        If gblnShowfrmMonitoraAlarmeWTC211 = True Then
                                            gblnShowfrmMonitoraAlarmeWTC211 = False
                                            frmMain.tmrFormShow.Interval = 42
                                            frmMain.tmrFormShow.Enabled = True
                                        Else
                                            If gblnShowfrmConfigWTC211 = True Then
                                                gblnShowfrmConfigWTC211 = False
                                                frmMain.tmrFormShow.Interval = 48
                                                frmMain.tmrFormShow.Enabled = True
                                            Else
                                                If gblnShowfrmConfigWUC401 = True Then
                                                    gblnShowfrmConfigWUC401 = False
                                                    frmMain.tmrFormShow.Interval = 12
                                                    frmMain.tmrFormShow.Enabled = True
                                                Else
                                                    If gblnShowfrmConfigI200 = True Then
                                                        gblnShowfrmConfigI200 = False
                                                        frmMain.tmrFormShow.Interval = 17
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

        ' True is returned only on this path. An error exits through Fecha and leaves the
        ' function's default value of False.
        FunblnUpdateChartWTC211 = True
        Exit Function


' Resume Fecha clears the error state and continues at the cleanup. On Error Resume Next there
' lets a failing Close be ignored. If OpenDatabase itself failed, both objects are still Nothing
' and the checks skip them.
Erro:
        Debug.Print(Err.Description)
        Resume Fecha
Fecha:
        On Error Resume Next
        If Not rs Is Nothing Then rs.Close()
        If Not ldb Is Nothing Then ldb.Close()


    End Function


    ''' <summary>
    ''' Hands the chart's menu item and toolbar button back to frmMain through
    ''' sub_AjustaMenuToolBar.
    ''' </summary>
    Private Sub frmWTC211_Chart_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        ' Empties the history file path that FunblnUpdateChartWTC211 passes to OpenDatabase.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        ' frmHistorico is closed only if a form with that name is currently open.
        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If

    End Sub

End Class
