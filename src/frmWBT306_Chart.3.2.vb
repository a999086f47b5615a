' Builds a trend chart of seven colored line series and keeps the form's readouts in step with the
' chart's scrolling time axis. Initialize sets up the red primary Y axis, a hidden secondary Y
' axis, five hidden custom axes and their color-matched scales, and then hooks the primary X
' scrollbar and the print page handler. Moving the scrollbar calls ShowSeriesChart and
' UpdatePreviewChart, and when the interactivity combo is on index 3 it also reads the stored
' history row at the scrolled instant into the channel text boxes. fblnCameFromScroll is True only
' while that handler runs. Initialize must run before scrolling, since it assigns the axis field
' the handlers read.
#Region " Imports "

Imports Nevron
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.UI.WinForm.Controls
Imports Nevron.ComponentModel
Imports Nevron.Dom
Imports Nevron.Chart.Windows
Imports Nevron.Chart.WinForm

Imports Microsoft.VisualBasic.Compatibility


#End Region

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

#Region "Declarations Variables"


#End Region

    Public Sub Initialize()
        chartControl.Settings.RenderDevice = RenderDevice.GDIPlus
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Add a header label
        Dim headerLabel As NLabel = chartControl.Labels.AddHeader("Trend")
        ' With XML text format the header string is parsed as formatted markup rather than shown
        ' literally.
        headerLabel.TextStyle.TextFormat = TextFormat.XML
        headerLabel.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        headerLabel.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        headerLabel.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        headerLabel.TextStyle.ShadowStyle.Type = ShadowType.Solid
        headerLabel.TextStyle.ShadowStyle.Color = Color.White
        headerLabel.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        ' The label's bottom-right corner is aligned to a point 2% in from the parent's left and
        ' top edges.
        headerLabel.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        m_Chart = Me.chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        ' The plot starts 5% from the left and 15% from the top, which leaves room for the header
        ' above it.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' The green axis uses the standard secondary Y slot but stays hidden. Only the red primary
        ' Y axis is made visible here.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False

        ' Five custom vertical axes share the front-left dock zone. Each is created hidden and
        ' later carries exactly one series.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        m_VioletAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_VioletAxis.Visible = False

        m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BrownAxis.Visible = False


        m_OrangeAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_OrangeAxis.Visible = False

        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = False

        NlineCanalXS = CreateLineSeries(Color.Red, Color.Red)
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)


        ' The legend name comes from GetStrings at the base index plus gintLanguage, so the
        ' current language shifts which entry is read.
        NlineCanalXS.Name = GetStrings(584 + gintLanguage)
        ' "#0.##" keeps at most two decimals and drops trailing zeros, so 3.456 shows as 3.46 and
        ' 5 shows as 5.
        NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


        NlineCanalXSLin = CreateLineSeries(Color.Green, Color.Green)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)


        NlineCanalXSLin.Name = "Brix XS"

        NlineRSLin = CreateLineSeries(Color.Blue, Color.Blue)
        NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' Each series from here on is removed from both standard Y axes and bound to its own
        ' custom axis, so every channel gets its own independent value range.
        NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineRSLin.Name = "Brix RS"

        NlineMETA = CreateLineSeries(Color.DimGray, Color.DimGray)
        NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
        NlineMETA.Name = GetStrings(588 + gintLanguage)


        NlineCanalCorrente = CreateLineSeries(Color.Brown, Color.Brown)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
        NlineCanalCorrente.Name = GetStrings(238 + gintLanguage)

        NlineCanalRS = CreateLineSeries(Color.Orange, Color.Orange)
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
        NlineCanalRS.Name = GetStrings(456 + gintLanguage)


        NlineTAMB = CreateLineSeries(Color.Turquoise, Color.Turquoise)
        NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTAMB.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
        NlineTAMB.Name = "Temp Amb"

        ' Restyle the axes
        Dim acrs As NLinearScaleConfigurator = New NLinearScaleConfigurator
        ' A fresh configurator is created for each axis and the variable is then reassigned. Each
        ' axis therefore owns its own style objects, and later color changes do not spill onto the
        ' previous axis.
        m_RedAxis.ScaleConfigurator = acrs
        acrs.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
        acrs.RulerStyle.BorderStyle.Color = Color.Red
        acrs.InnerMajorTickStyle.LineStyle.Color = Color.Red
        acrs.OuterMajorTickStyle.LineStyle.Color = Color.Red

        ' Major grid lines for this scale are drawn on the left and back chart walls.
        acrs.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        acrs.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)
        acrs.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        acrs = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = acrs
        acrs.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        acrs.RulerStyle.BorderStyle.Color = Color.Green
        acrs.InnerMajorTickStyle.LineStyle.Color = Color.Green
        acrs.OuterMajorTickStyle.LineStyle.Color = Color.Green
        acrs.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)
        acrs.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        acrs.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        acrs = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = acrs
        acrs.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        acrs.RulerStyle.BorderStyle.Color = Color.Blue
        acrs.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        acrs.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        acrs.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
        acrs.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        acrs.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        acrs = New NLinearScaleConfigurator
        m_VioletAxis.ScaleConfigurator = acrs
        acrs.RulerStyle.FillStyle = New NColorFillStyle(Color.DimGray)
        acrs.RulerStyle.BorderStyle.Color = Color.DimGray
        acrs.InnerMajorTickStyle.LineStyle.Color = Color.DimGray
        acrs.OuterMajorTickStyle.LineStyle.Color = Color.DimGray
        acrs.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DimGray)
        acrs.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        acrs.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        acrs = New NLinearScaleConfigurator
        m_BrownAxis.ScaleConfigurator = acrs
        acrs.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        acrs.RulerStyle.BorderStyle.Color = Color.Brown
        acrs.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        acrs.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        acrs.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        acrs.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        acrs.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        acrs = New NLinearScaleConfigurator
        m_OrangeAxis.ScaleConfigurator = acrs
        acrs.RulerStyle.FillStyle = New NColorFillStyle(Color.Orange)
        acrs.RulerStyle.BorderStyle.Color = Color.Orange
        acrs.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        acrs.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        acrs.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Orange)
        acrs.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        acrs.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        acrs = New NLinearScaleConfigurator
        m_TurquoiseAxis.ScaleConfigurator = acrs
        acrs.RulerStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        acrs.RulerStyle.BorderStyle.Color = Color.Turquoise
        acrs.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        acrs.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        acrs.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        ' Unlike the other six configurators, this one leaves the major grid walls at their
        ' default.
        acrs.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' Refresh the axis anchors (to fix the positions of the axes)
        UpdateAxisAnchors()

        ' Refresh the chart control
        Me.chartControl.Refresh()

        ' The form-level axis field keeps the primary X axis, whose scrollbar value the
        ' ValueChanged handler reads as an OLE Automation date. Every call of Initialize attaches
        ' another pair of handlers to the same scrollbar.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' Initialize the PrintDocument object

        m_PrintDocument = New System.Drawing.Printing.PrintDocument()
        ' Printing is routed through OnPrintPage whenever this document prints.
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

    End Sub

    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The wait cursor is set application-wide while the history chart is rebuilt.
        Application.UseWaitCursor = True
        SubHistoricoWBT306Chart()
        Application.UseWaitCursor = False

    End Sub
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim intID As Integer = 0 : Dim strNomeEqui As String = ""
            ' strNomeEqui is filled by reference and becomes the table-name prefix
            ' "<name>_grafico" in the query below.
            Sub_GetIDandNomeEqui(intID, strNomeEqui)


            Dim auxrs As DAO.Recordset = Nothing
            Dim aux As DAO.Database
            Dim SQLaux As Object
            Dim DataAux As Date
            ' The flag stays True from here through the preview update and is cleared at the
            ' end of the Try. An exception in between goes to the Catch, which also clears it.
            fblnCameFromScroll = True

            ' Series visibility is refreshed first, then the date pickers and span controls are
            ' synced to the new paging window.
            ShowSeriesChart()
            UpdatePreviewChart()
            ' The stored record is read only when the interactivity combo's fourth entry (index 3)
            ' is selected.
            If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
                ' In the scrollbar value, the integer part counts days and the fraction is the
                ' time of day, so a fraction of .25 is 06:00.
                DataAux = Date.FromOADate(axis.ScrollBar.Value)

                ' The history database is opened on every scroll event and closed in the Finally
                ' below. If opening fails, control jumps to the outer Catch.
                aux = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend, )
                Try

                ' The row must match the current sequence and the scrolled time down to the
                ' second. Any fraction of a second in the scroll value is dropped because only
                ' Year through Second are used.
                SQLaux = "SELECT * FROM " & strNomeEqui & "_grafico WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia _
                    & " AND Ano = " & DataAux.Year & " AND MES = " & DataAux.Month _
                    & " AND DIA = " & DataAux.Day & " AND HORA = " & DataAux.Hour _
                    & " And Minuto = " & DataAux.Minute & " And Segundo = " & DataAux.Second & ";"

                auxrs = aux.OpenRecordset(SQLaux, DAO.RecordsetTypeEnum.dbOpenDynaset)

                'Run the query and store the records into a recordset 
                If auxrs.EOF = False Then
                    ' Only checked channels copy their field value; unchecked ones are blanked.
                    ' When no row matches, every text box, txtAxisX included, keeps its previous
                    ' value.
                    If chkCanalXS.Checked = True Then txtCanalXS.Text = auxrs.Fields("CXSV").Value Else txtCanalXS.Text = String.Empty
                    If chkCanalRS.Checked = True Then txtCanalRS.Text = auxrs.Fields("CRSV").Value Else txtCanalRS.Text = String.Empty
                    If chkCanalXSLin.Checked = True Then txtXSLin.Text = auxrs.Fields("CXSL").Value Else txtXSLin.Text = String.Empty

                    If chkRSLin.Checked = True Then txtRSLin.Text = auxrs.Fields("CRSL").Value Else txtRSLin.Text = String.Empty
                    If chkMeta.Checked = True Then txtMeta.Text = auxrs.Fields("CM").Value Else txtMeta.Text = String.Empty

                    If chkCanalCorrente.Checked = True Then txtCanalCorrente.Text = auxrs.Fields("CCOR").Value Else txtCanalCorrente.Text = String.Empty
                    If chkTAMB.Checked = True Then txtTAMB.Text = auxrs.Fields("TEMPI").Value Else txtTAMB.Text = String.Empty
                    txtAxisX.Text = DataAux.ToString
                End If

                Finally
                    ' The recordset is closed only if it was opened, while the database is always
                    ' closed, even if the query throws.
                    If auxrs IsNot Nothing Then auxrs.Close()
                    aux.Close()
                End Try

            End If
            ' These cursor readouts update on every scroll, whatever combo entry is selected. The
            ' vertical value is rounded to three decimals, so 12.34567 shows as 12.346.
            XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

            fblnCameFromScroll = False

        Catch ex As Exception
            ' Any failure is swallowed here, but the flag is still reset so later non-scroll
            ' updates are not treated as scroll-driven.
            fblnCameFromScroll = False
        End Try

    End Sub

    Private Sub UpdatePreviewChart()
        Try

            ' IIf evaluates both branches and returns Object. If the paging view is not a
            ' date-time view, view is Nothing, the next line throws, and the empty Catch leaves
            ' every control unchanged.
            Dim view As NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)

            Dim beginDateTime As Date = view.Begin
            dtpDataInicial.Value = view.Begin
            dtpTimeInicial.Value = view.Begin

            ' The view length is rebuilt as a TimeSpan from its tick count so it can be added to
            ' Begin.
            Dim span As New TimeSpan(view.Length.Ticks)


            ' The end of the window is Begin plus Length, and it goes to both the date picker and
            ' the time picker.
            dtpDataFinal.Value = view.Begin + span
            dtpTimeFinal.Value = view.Begin + span


            ' Whole days of the difference count as hours. A 26 h 05 min window shows as
            ' 26:05:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' The labels use 24-hour time, so the date part of a multi-day window is not shown
            ' there.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' This span is rebuilt from the full difference, days included.
            Dim spanValue As New TimeSpan((dtpTimeFinal.Value - dtpTimeInicial.Value).Ticks)


            ' The largest nonzero unit picks the option button. A 26 h 05 min span gives Days = 1
            ' and selects days with a value of 1. A 3 h span selects hours with 3. A span under
            ' one minute changes neither the options nor the numeric boxes. Abs accepts a negative
            ' span, but a value outside a NumericUpDown's range throws and is swallowed by the
            ' Catch.
            If Math.Abs(spanValue.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = spanValue.Days
            ElseIf Math.Abs(spanValue.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = spanValue.Hours
            ElseIf Math.Abs(spanValue.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = spanValue.Minutes
            End If

        Catch ex As Exception
        End Try

    End Sub


End Class
