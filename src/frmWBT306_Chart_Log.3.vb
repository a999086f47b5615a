' Builds a multi-axis trend chart of logged channel readings and hosts it as an MDI child of
' frmMain. The constructor lays out the chart, sets up one line series per channel, each with its
' own colored Y scale, and then attaches handlers to the X-axis scrollbar and a print document.
' Moving the scrollbar redraws the series and syncs the date, time and duration controls to the
' visible page. When InteractivityToolComboBox is at index 3, it also looks up the log row whose
' timestamp matches the scroll position and copies the checked channels into their text boxes.
' Resetting the scrollbar reloads the history instead. fblnCameFromScroll is True only while the
' scroll handler redraws and queries, and Finally clears it on every path.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Xml
Imports Nevron
Imports Nevron.Dom
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    Dim horzAxisCursor As NAxisCursor = New NAxisCursor()
    Dim vertAxisCursor As NAxisCursor = New NAxisCursor()

    Public Sub New()
        Call InitializeComponent()
        ' The form becomes a child of frmMain's default instance, which is shown first so the
        ' child has a visible parent.
        MdiParent = frmMain
        frmMain.Show

        ' The chart, axes, series and scrollbar handlers must exist before the captions below are
        ' set and before any scroll event can fire.
        Initialize

        ' Both labels start at the same moment, so the displayed span reads as zero until the page
        ' is moved.
        lblTimeInicial.Text = Format(Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Now, "HH:mm:ss")

        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()

        ' Runs last so the language captions replace the designer text on controls that now exist.
        Call sub_UpdateLanguage_frmWBT306_Chart_Log()
    End Sub

    ''' <summary>
    ''' Each caption is read from the string table at a base index plus gintLanguage, so switching
    ''' language shifts every index by the same offset. With the empty Catch, a failing lookup stops
    ''' the remaining assignments while keeping the captions already set.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWBT306_Chart_Log()
        Try
            optMinutos.Text = GetStrings(572 + gintLanguage)
            optHoras.Text = GetStrings(573 + gintLanguage)
            optDias.Text = GetStrings(574 + gintLanguage)

            lblEixoX.Text = GetStrings(575 + gintLanguage)
            lblEixoY.Text = GetStrings(576 + gintLanguage)
            cmdSaveChart.Text = GetStrings(577 + gintLanguage)
            cmdImprimir.Text = GetStrings(578 + gintLanguage)
            lblDuracao.Text = GetStrings(579 + gintLanguage)
            cmdIniciar.Text = GetStrings(580 + gintLanguage)
            cmdParar.Text = GetStrings(581 + gintLanguage)
            cmdHistorico.Text = GetStrings(582 + gintLanguage)

            gbPenas.Text = GetStrings(583 + gintLanguage)
            chkCanalXS.Text = GetStrings(584 + gintLanguage)
            chkCanalRS.Text = GetStrings(585 + gintLanguage)
            chkTAMB.Text = GetStrings(591 + gintLanguage)
            lblEixoXPen.Text = GetStrings(592 + gintLanguage)

            gbTools.Text = GetStrings(593 + gintLanguage)
            chkShowScale.Text = GetStrings(594 + gintLanguage)
            ResetAxesButton.Text = GetStrings(595 + gintLanguage)
            lblInteratividade.Text = GetStrings(596 + gintLanguage)

            lblSelecPen.Text = GetStrings(597 + gintLanguage)
            lblModoEixoHoriz.Text = GetStrings(598 + gintLanguage)
            lblModoEixoVert.Text = GetStrings(599 + gintLanguage)

            gbSyncMouseEvent.Text = GetStrings(600 + gintLanguage)
        Catch ex As Exception
        End Try
    End Sub

    Sub Initialize()

        ' Rendering goes through GDI instead of a hardware device.
        chartControl.Settings.RenderDevice = RenderDevice.GDI
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
            GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        ' Add a header.
        Dim Header As NLabel = chartControl.Labels.AddHeader("Trend")
        Header.TextStyle.TextFormat = TextFormat.XML
        Header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", _
            18, FontStyle.Italic)
        Header.TextStyle.FillStyle = New NGradientFillStyle( _
            Color.SlateGray, Color.DarkSlateBlue)
        Header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        Header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        Header.TextStyle.ShadowStyle.Color = Color.White
        Header.ContentAlignment = ContentAlignment.BottomRight
        ' Places the header at 2% of the parent's width and height.
        Header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), _
            New NLength(2, NRelativeUnit.ParentPercentage))

        ' Get a reference to the chart.
        m_Chart = chartControl.Charts(0)
        ' The plot stretches to its bounds and starts 15% down, leaving room for the header above
        ' it.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), _
            New NLength(15, NRelativeUnit.ParentPercentage))

        ' Get access to the already present standard Y axes.
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' The secondary Y axis is used as the green axis but starts hidden. The blue to turquoise
        ' axes below are custom verticals, all docked FrontLeft and all hidden.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False

        ' Every custom axis shares the FrontLeft dock zone, so UpdateAxisAnchors is needed later
        ' to spread them apart.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, _
            AxisDockZone.FrontLeft)

        m_BlueAxis.Visible = False

        m_VioletAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, _
            AxisDockZone.FrontLeft)
        m_VioletAxis.Visible = False

        m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, _
            AxisDockZone.FrontLeft)
        m_BrownAxis.Visible = False

        m_OrangeAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, _
            AxisDockZone.FrontLeft)
        m_OrangeAxis.Visible = False

        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, _
            AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = False

        NlineCanalXS = CreateLineSeries(Color.Red, Color.DarkRed)
        ' Disable displaying the series on standard axes.
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)

        ' The name comes from the string table, so the legend entry follows the chosen language.
        NlineCanalXS.Name = GetStrings(584 + gintLanguage)
        ' "#0.##" keeps at most two decimals and at least one integer digit: 3.14159 shows as
        ' 3.14, 0.5 as 0.5 and 7 as 7.
        NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        NlineCanalXSLin = CreateLineSeries(Color.Green, Color.DarkGreen)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalXSLin.Name = "Brix Mel"

        NlineRSLin = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' Binding the series to its own axis gives it an independent range, so channels with very
        ' different magnitudes can share the plot.
        NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineRSLin.Name = "Brix Massa"

        NlineMETA = CreateLineSeries(Color.Violet, Color.DarkViolet)
        NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
        NlineMETA.Name = "Pol"

        NlineCanalCorrente = CreateLineSeries(Color.Brown, Color.Brown)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
        NlineCanalCorrente.Name = "Pureza"

        NlineCanalRS = CreateLineSeries(Color.Orange, Color.DarkOrange)
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
        NlineCanalRS.Name = GetStrings(456 + gintLanguage)

        NlineTAMB = CreateLineSeries(Color.Turquoise, Color.DarkTurquoise)
        NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTAMB.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
        NlineTAMB.Name = "Temp Amb"

        ' Create custom scale configurator for both the custom and the standard Y axis.
        Dim scaleConfigurator As NLinearScaleConfigurator = New _
            NLinearScaleConfigurator()
        ' The red styling goes on the primary Y axis. The green, blue, violet, brown, orange and
        ' turquoise blocks below repeat the same pattern.
        m_RedAxis.ScaleConfigurator = scaleConfigurator

        ' Prepare the scale
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red

        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red

        ' Major grid lines for this scale are drawn on the back wall and the floor.
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() _
            {ChartWallType.Back, ChartWallType.Floor}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' A new configurator is created for each axis so each one carries its own colors.
        scaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConfigurator

        ' Prepare the scale
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green

        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() _
            {ChartWallType.Back, ChartWallType.Floor}
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConfigurator

        ' Prepare the scale
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue

        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() _
            {ChartWallType.Back, ChartWallType.Floor}
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_VioletAxis.ScaleConfigurator = scaleConfigurator

        ' Prepare the scale
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Violet

        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Violet
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Violet
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() _
            {ChartWallType.Back, ChartWallType.Floor}
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_BrownAxis.ScaleConfigurator = scaleConfigurator

        ' Prepare the scale
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown

        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() _
            {ChartWallType.Back, ChartWallType.Floor}
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_OrangeAxis.ScaleConfigurator = scaleConfigurator

        ' Prepare the scale
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Orange

        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() _
            {ChartWallType.Back, ChartWallType.Floor}
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = scaleConfigurator

        ' Prepare the scale
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise

        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        ' Unlike the other scales, the turquoise scale sets no MajorGridStyle walls.
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Update the anchors of all custom axes so that they do not overlap
        UpdateAxisAnchors()

        '-------------------------------------
        ' Update the chart control
        '-------------------------------------
        chartControl.Refresh()

        ' The handlers are attached after the refresh, on the primary X axis stored in the axis
        ' field, which ScrollBar_ValueChanged also reads.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' Printing a page raises OnPrintPage through this PrintDocument.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()
        AddHandler m_PrintDocument.PrintPage, AddressOf Me.OnPrintPage
    End Sub

    ''' <summary>
    ''' A reset of the X scrollbar triggers a full history reload, with the wait cursor shown
    ''' application-wide for its duration.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        Application.UseWaitCursor = True
        SubHistoricoWBT306Chart()
        Application.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Runs on every X scrollbar move. It redraws the series, syncs the pickers, and in
    ''' interactivity mode 3 fills the channel text boxes from the log row at the new position.
    ''' Exceptions are swallowed, and Finally releases the DAO objects.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intEquipamento As Integer = 0
        Dim strNomeEqui As String = ""
        Dim rs As DAO.Recordset = Nothing 'Class Recordset
        Dim db As DAO.Database = Nothing

        Try
            ' Fills the equipment id and name by reference. The name becomes the log table prefix
            ' in the query below.
            Call Sub_GetIDandNomeEqui(intEquipamento, strNomeEqui)

            ' Raised before the redraw calls and cleared in Finally, so it is True only during
            ' this handler's work.
            fblnCameFromScroll = True
            ShowSeriesChart()
            UpdatePreviewChart()

            ' The scrollbar value is an OLE Automation date: the integer part counts days and the
            ' fraction is the time of day, so a fraction of .5 means noon.
            Dim dtData As DateTime = CDate(DateTime.FromOADate(axis.ScrollBar.Value))

            Dim strSql As String

            'CREATE CONNECTION TO A DATABASE
            db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' For equipment name ABC, the query reads table ABC_Log. Sequencia is compared
            ' unquoted to gstrFilePathLOG. date_Time_Text is matched as text against
            ' dtData.ToString(), so a row is found only when it was stored in the same culture
            ' format, to the second. Embedded single quotes are doubled.
            strSql = "SELECT * FROM " & _
                    strNomeEqui & "_Log " & _
                    "WHERE Sequencia = " & gstrFilePathLOG & " AND date_Time_Text = '" & Replace(dtData.ToString(), "'", "''") & "';"

            rs = db.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)


            ' In any other mode the query still runs, and its recordset is closed without being
            ' read. With no matching row, the boxes keep their previous values.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                If rs.EOF = False Then
                    If chkCanalXS.Checked = True Then
                        ' CStr throws on a Null field, so a Null channel jumps to the Catch and
                        ' the remaining boxes are left as they were.
                        txtCanalXS.Text = CStr(rs.Fields("XS").Value)
                    Else
                        txtCanalXS.Text = String.Empty
                    End If

                    If chkCanalRS.Checked = True Then
                        txtCanalRS.Text = CStr(rs.Fields("RS").Value)
                    Else
                        txtCanalRS.Text = String.Empty
                    End If

                    If chkBrixMel.Checked = True Then
                        txtBrixMel.Text = CStr(rs.Fields("BrixMel").Value)
                    Else
                        txtBrixMel.Text = String.Empty
                    End If

                    If chkBrixMassa.Checked = True Then
                        txtBrixMassa.Text = CStr(rs.Fields("BrixMassa").Value)
                    Else
                        txtBrixMassa.Text = String.Empty
                    End If

                    If chkPol.Checked = True Then
                        txtPol.Text = CStr(rs.Fields("Pol").Value)
                    Else
                        txtPol.Text = String.Empty
                    End If

                    If chkPureza.Checked = True Then
                        txtPureza.Text = CStr(rs.Fields("Pureza").Value)
                    Else
                        txtPureza.Text = String.Empty
                    End If

                    If chkTAMB.Checked = True Then
                        ' The ambient-temperature box reads the TempInterna column.
                        txtTAMB.Text = CStr(rs.Fields("TempInterna").Value)
                    Else
                        txtTAMB.Text = String.Empty
                    End If

                    txtAxisX.Text = dtData.ToString()
                End If
            End If

            ' Setting rs and db to Nothing after closing keeps the Finally block from closing them
            ' a second time.
            rs.Close()
            rs = Nothing
            db.Close()
            db = Nothing

            ' The horizontal cursor also holds an OLE Automation date, so it is converted back to
            ' a DateTime for display.
            XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))
            ' The vertical cursor value is rounded to three decimals: 12.34567 shows as 12.346.
            YAxisTextBox.Text = System.Math.Round(m_VerticalAxisCursor.Value, 3).ToString

            fblnCameFromScroll = False
        Catch ex As System.Exception
        Finally
            ' Clears the flag and releases the DAO objects even when an exception was swallowed by
            ' the empty Catch.
            fblnCameFromScroll = False
            If rs IsNot Nothing Then rs.Close()
            If db IsNot Nothing Then db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the X axis paging window into the start and end pickers, the duration mask and the
    ''' unit option buttons. Any failure is swallowed, leaving those controls unchanged.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try

            Dim dateAxisPagingView As NDateTimeAxisPagingView

            ' IIf evaluates both branches. When the paging view is not a date-time view, the
            ' variable becomes Nothing and the next line throws, which skips every update below.
            dateAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, _
                               chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)
            Dim begin As DateTime = dateAxisPagingView.Begin
            dtpDataInicial.Value = dateAxisPagingView.Begin
            dtpTimeInicial.Value = dateAxisPagingView.Begin

            ' The window length is rebuilt as a TimeSpan from its tick count, so the end equals
            ' begin plus length exactly.
            Dim tsEnd As New TimeSpan(dateAxisPagingView.Length.Ticks)

            ' The date and the time pickers both receive the full end value. Each control shows
            ' only its own part.
            dtpDataFinal.Value = begin + tsEnd
            dtpTimeFinal.Value = begin + tsEnd

            ' Whole days of the span count as hours. A span of 1 day 2h 3m 4s shows as 26:03:04.
            MaskedTextBox1.Text = Format(Fix(dtpTimeFinal.Value.Subtract(dtpTimeInicial.Value).TotalHours), "00") & ":" & Format(dtpTimeFinal.Value.Subtract(dtpTimeInicial.Value).Minutes, "00") & ":" & Format(dtpTimeFinal.Value.Subtract(dtpTimeInicial.Value).Seconds, "00")


            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


            ' The span is taken whole, days included.
            Dim tsTemp As TimeSpan = dtpTimeFinal.Value.Subtract(dtpTimeInicial.Value)

            ' Only the largest non-zero unit is recorded, and the smaller units are dropped. A
            ' span of 1 day 5 hours sets Dias to 1. A span of 45 minutes sets Minutos to 45. A
            ' span under one minute changes neither the options nor the counts. A count outside an
            ' up-down control's range makes it throw, which the Catch swallows.
            If Math.Abs(tsTemp.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = tsTemp.Days
            ElseIf Math.Abs(tsTemp.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = tsTemp.Hours
            ElseIf Math.Abs(tsTemp.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = tsTemp.Minutes
            End If


        Catch ex As System.Exception

        End Try
    End Sub


End Class
