' Runs a trend chart form that plots Entrada, Saida and Temperatura readings over time, plus two
' totalizer series for equipment ID 40, using a per-equipment "_grafico" table in a Jet history
' database. FunblnUpdateChartWUI101 appends one reading per call and, unless the Scroll Bar tool
' is selected, reloads the current sequence through SubUpdateWUI101Chart. SubHistoricoWUI101Chart
' loads a chosen past sequence instead. Both loaders fill the series, restyle the axes and set a
' date-time paging view on the X axis, whose range is mirrored in four date and time pickers,
' three unit spinners and a duration box. Edits to the pickers or spinners rebuild the paging
' view, and the flags fblnControlChart and fblnCameFromScroll stop the picker handlers from
' rebuilding it while code writes the pickers itself.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Dom

Public Class frmWUI101_Chart

  Private m_Chart As NChart
  ''' <summary>
  ''' Five Y axes, one per series colour: red is the chart's primary Y (Entrada), green the
  ''' secondary Y (Saida), and blue, gray and brown are custom axes for Temperatura, Tot Parcial and
  ''' Tot Total. Initialize hides all but red, and ShowScale shows or hides the others together.
  ''' </summary>
  Private m_RedAxis As NAxis
  Private m_GreenAxis As NAxis
  Private m_BlueAxis As NAxis
  Private m_GrayAxis As NAxis
  Private m_BrownAxis As NAxis
  ''' <summary>
  ''' Checked by UpdateDateTimeScale, which does nothing while this is Nothing.
  ''' </summary>
  Private m_DateTimeScale As NDateTimeScaleConfigurator
  Private dataBindingManager As NDataBindingManager
  ''' <summary>
  ''' One line series per measured column of the _grafico table. Each Name matches its legend text,
  ''' and the loaders fill it from the Entrada, Saida, Temperatura, TotParcial or TotTotal column.
  ''' </summary>
  Private NlineEntrada As NLineSeries
  Private NlineSaida As NLineSeries
  Private NlineTemperatura As NLineSeries
  Private NlineTotParcial As NLineSeries
  Private NlineTotTotal As NLineSeries

  ''' <summary>
  ''' Last values of the four pickers. Load sets them to Now, and each picker's ValueChanged handler
  ''' stores its value after the paging view has been rebuilt.
  ''' </summary>
  Private dtDataInicial As Date
  Private dtTimeInicial As Date
  Private dtDataFinal As Date
  Private dtTimeFinal As Date

  ''' <summary>
  ''' Cursors whose snap mode chartControl_MouseDown sets. The crosshair cursors placed on axes are
  ''' m_HorizontalAxisCursor and m_VerticalAxisCursor, not these.
  ''' </summary>
  Private horzAxisCursor As New NAxisCursor
  Private vertAxisCursor As New NAxisCursor
  ''' <summary>
  ''' Created in Sub_LoadControls. The horizontal one is added to the PrimaryX axis and the vertical
  ''' one to the chosen Y axis, and OnValueChanged reads them as a date and a number.
  ''' </summary>
  Private m_HorizontalAxisCursor As NAxisCursor
  Private m_VerticalAxisCursor As NAxisCursor
  Private m_DataCursorTool As NDataCursorTool
  Private m_DataZoomTool As NDataZoomTool
  ''' <summary>
  ''' The X axis and Y axis that currently hold the crosshair cursors, set by
  ''' UpdateCursorFromControls. Other handlers call Cursors.Clear on them, so they must be set
  ''' before those handlers run.
  ''' </summary>
  Private primaryXAxis As NAxis
  Private primaryYAxis As NAxis
  ''' <summary>
  ''' PrimaryX axis. Initialize hooks its scroll bar events, and ScrollBar_ValueChanged reads its
  ''' ScrollBar.Value.
  ''' </summary>
  Private axis As NAxis
  Private axisY As NAxis
  ''' <summary>
  ''' While True, SubUpdateScalaTempoXFromDateTimePicker returns at once. Code sets it around its
  ''' own writes to the pickers so that those writes do not rebuild the paging view.
  ''' </summary>
  Private fblnControlChart As Boolean
  ''' <summary>
  ''' True only during ScrollBar_ValueChanged, so the picker writes done by UpdatePreviewChart leave
  ''' the scrolled view alone.
  ''' </summary>
  Private fblnCameFromScroll As Boolean
  '----
  Private m_PrintDocument As System.Drawing.Printing.PrintDocument
  '------

  Public fdbdMaxValueXS As Double = 0.0, fdbdMinValueXS As Double = 0.0

  ''' <summary>
  ''' Joins the main MDI window, builds the chart and creates the zoom and data-cursor tools that
  ''' InteractivityToolComboBox later selects. Initialize runs after InitializeComponent because it
  ''' styles chartControl, which the designer code creates.
  ''' </summary>
  Public Sub New()

    InitializeComponent()

    ' Set the MdiParent
    Me.MdiParent = frmMain
    frmMain.Show()

    ' Initialize the chart
    Initialize()
    ' Both time labels show the current time until a paging view is first set.
    lblTimeInicial.Text = Format(Now, "HH:mm:ss")
    lblTimeFinal.Text = Format(Now, "HH:mm:ss")

    m_DataCursorTool = New NDataCursorTool
    m_DataZoomTool = New NDataZoomTool

  End Sub

  ''' <summary>
  ''' Styles the control, creates the five Y axes and five line series, colours their scales, hooks
  ''' the X scroll bar events and prepares the print document. Each series is detached from the
  ''' primary Y axis here; the loaders attach each one to its own axis once data is in.
  ''' </summary>
  Public Sub Initialize()

    chartControl.Settings.RenderDevice = RenderDevice.GDI

    ' Set up interior background
    Me.chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, _
        Color.White, Color.FromArgb(234, 234, 244))

    ' Set a light title at the top
    Dim title As NLabel = Me.chartControl.Labels.AddHeader("Trend")
    title.TextStyle.TextFormat = TextFormat.XML
    title.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
    title.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
    title.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
    title.TextStyle.ShadowStyle.Type = ShadowType.Solid
    title.TextStyle.ShadowStyle.Color = Color.White

    title.ContentAlignment = ContentAlignment.BottomRight
    title.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

    ' m_Chart must be assigned before CreateLineSeries runs, since that function adds each series
    ' to m_Chart.Series.
    m_Chart = Me.chartControl.Charts(0)


    ' Layout the chart surface
    m_Chart.BoundsMode = BoundsMode.Stretch
    ' The plot starts 5% across and 15% down, which leaves room for the header label above it.
    m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

    m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
    m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
    m_GreenAxis.Visible = False
    ' Three custom vertical axes in the front-left dock zone, each hidden until ShowScale(True) is
    ' called.
    m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
    m_BlueAxis.Visible = False
    m_GrayAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
    m_GrayAxis.Visible = False
    m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
    m_BrownAxis.Visible = False

    '^---------------

    NlineEntrada = Me.CreateLineSeries(Color.Red, Color.DarkRed)
    ' Detached from PrimaryY for now. SubUpdateWUI101Chart and SubHistoricoWUI101Chart later put
    ' Entrada back on PrimaryY and move the other series to their own axes.
    NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
    NlineEntrada.Name = "Entrada"

    NlineSaida = Me.CreateLineSeries(Color.Green, Color.DarkGreen)
    NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
    NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
    NlineSaida.Name = "Saida"

    NlineTemperatura = Me.CreateLineSeries(Color.Blue, Color.DarkBlue)
    NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
    NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
    NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
    NlineTemperatura.Name = "Temperatura"

    NlineTotParcial = Me.CreateLineSeries(Color.Gray, Color.DarkGray)
    NlineTotParcial.DisplayOnAxis(StandardAxis.PrimaryY, False)
    NlineTotParcial.DisplayOnAxis(StandardAxis.SecondaryY, False)
    NlineTotParcial.DisplayOnAxis(m_GrayAxis.AxisId, False)
    NlineTotParcial.Name = "Tot Parcial"

    NlineTotTotal = Me.CreateLineSeries(Color.Brown, Color.Brown)
    NlineTotTotal.DisplayOnAxis(StandardAxis.PrimaryY, False)
    NlineTotTotal.DisplayOnAxis(StandardAxis.SecondaryY, False)
    NlineTotTotal.DisplayOnAxis(m_BrownAxis.AxisId, False)
    NlineTotTotal.Name = "Tot Total"


    '^---------------

    ' Set up the scale configurator for the red axis
    Dim axisConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator
    ' The red scale is the only one that draws major grid lines, on the left and back walls, so
    ' the grid follows Entrada's scale. AjusteScalaEixos replaces this configurator on every load.
    m_RedAxis.ScaleConfigurator = axisConfigurator
    axisConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
    axisConfigurator.RulerStyle.BorderStyle.Color = Color.Red
    axisConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
    axisConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
    axisConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
    axisConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

    ' Set up the scale configurator for the green axis
    axisConfigurator = New NLinearScaleConfigurator
    ' The green, blue, gray and brown configurators repeat the red styling in their own colour,
    ' without grid lines.
    m_GreenAxis.ScaleConfigurator = axisConfigurator
    axisConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
    axisConfigurator.RulerStyle.BorderStyle.Color = Color.Green
    axisConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
    axisConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
    axisConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

    ' Set up the scale configurator for the blue axis
    axisConfigurator = New NLinearScaleConfigurator
    m_BlueAxis.ScaleConfigurator = axisConfigurator
    axisConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
    axisConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
    axisConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
    axisConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
    axisConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

    ' Set up the scale configurator for the Gray axis
    axisConfigurator = New NLinearScaleConfigurator
    m_GrayAxis.ScaleConfigurator = axisConfigurator
    axisConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
    axisConfigurator.RulerStyle.BorderStyle.Color = Color.Gray
    axisConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Gray
    axisConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Gray
    axisConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)

    ' Set up the scale configurator for the Brown axis
    axisConfigurator = New NLinearScaleConfigurator
    m_BrownAxis.ScaleConfigurator = axisConfigurator
    axisConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
    axisConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
    axisConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
    axisConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
    axisConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)

    ' Docks all five axes, so the three custom axes must already exist.
    UpdateAxisAnchors()

    ' Refresh the entire chart
    Me.chartControl.Refresh()
    '---- Scroll events for the date-time axis
    axis = m_Chart.Axis(StandardAxis.PrimaryX)
    ' Dragging or paging the X scroll bar updates the pickers and reading boxes. The reset button
    ' reloads the historical sequence.
    AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
    AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

    ''' - For print ---
    m_PrintDocument = New System.Drawing.Printing.PrintDocument
    ' OnPrintPage draws each page when the print preview in NButton1_Click renders
    ' m_PrintDocument.
    AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

  End Sub

  ''' <summary>
  ''' Reset button of the X scroll bar. Reloads the selected historical sequence, which also resets
  ''' the paging view to the full span, and shows a wait cursor meanwhile.
  ''' </summary>
  Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)

    System.Windows.Forms.Application.UseWaitCursor = True

    Me.SubHistoricoWUI101Chart()

    System.Windows.Forms.Application.UseWaitCursor = False

  End Sub

  ''' <summary>
  ''' Keeps the pickers, duration box and reading boxes in step with the scrolled X position.
  ''' fblnCameFromScroll is set first because UpdatePreviewChart writes the pickers, and their
  ''' handlers would otherwise rebuild the view the user just scrolled. The flag is cleared at the
  ''' end.
  ''' </summary>
  Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    fblnCameFromScroll = True
    ' Rebuilds the legend and series visibility from the check boxes.
    ShowSeriesChart()
    ' Update the controls to display the current paging view used by the datetime axis
    Me.UpdatePreviewChart()

    Dim intEquipID As Integer = 0
    Dim strNomeEquip As String = ""
    Call Sub_GetIDandNomeEqui(intEquipID, strNomeEquip)
    ' The scroll bar value is read as an OLE Automation date, and FromOADate turns it back into
    ' the DateTime at the scroll position.
    Dim dtData As DateTime = DateTime.FromOADate(axis.ScrollBar.Value)

    Dim lRS As DAO.Recordset
    ' Opens the trend history file through DAO to look up the row of the historical sequence whose
    ' stored text timestamp equals the scroll position.
    Dim lDB As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

    Dim sSQL
    ' The date is formatted with DateTime.ToString, the same call used to write date_Time_Text. A
    ' row therefore matches only when the scroll position lands on a stored reading to the second.
    ' Single quotes are doubled so the text stays inside the SQL literal.
    sSQL = "SELECT * FROM " + strNomeEquip + "_grafico WHERE Sequencia = " & _
    gstructDadosTrend.sintHistoricoSequencia & " AND date_Time_Text = '" & Replace(dtData.ToString, "'", "''") & "';"
    
    lRS = lDB.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

    ' The reading boxes are filled from the row only when the Scroll Bar tool (combo index 3) is
    ' selected and a row matched. Otherwise they keep their previous text.
    If InteractivityToolComboBox.SelectedIndex = 3 Then

      If lRS.EOF = False Then

        ' Preenche os campos
        If chkEntrada.Checked Then txtEntrada.Text = lRS.Fields("Entrada").Value Else txtEntrada.Text = String.Empty
        If chkSaida.Checked Then txtSaida.Text = lRS.Fields("Saida").Value Else txtSaida.Text = String.Empty
        If chkTemp.Checked Then txtTemp.Text = lRS.Fields("Temperatura").Value Else txtTemp.Text = String.Empty
        ' Totalizer columns are read only for equipment ID 40, matching the controls shown in
        ' Load.
        If intEquipID = 40 Then
          If chkTotParcial.Checked Then txtTotParcial.Text = lRS.Fields("TotParcial").Value Else txtTotParcial.Text = String.Empty
          If chkTotTotal.Checked Then txtTotTotal.Text = lRS.Fields("TotTotal").Value Else txtTotTotal.Text = String.Empty
        End If
        txtAxisX.Text = dtData.ToString
      End If
    End If
    ' Both are closed on every path that reaches here, whether or not a row matched.
    lRS.Close()
    lDB.Close()

    ' Update the crosshair cursors label text
    XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
    ' The vertical cursor value is rounded to three decimals, so 12.34567 shows as 12.346.
    YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

    fblnCameFromScroll = False

  End Sub

  ''' <summary>
  ''' Copies the X axis paging view into the pickers, labels, duration box and unit controls after a
  ''' scroll. IIf evaluates both branches and yields Nothing when the view is another type, so
  ''' reading Begin then throws. That error, like any other here, is swallowed and ends the update
  ''' where it stopped.
  ''' </summary>
  Private Sub UpdatePreviewChart()
    '^------------
    Try
      ' Mostrar todos os dados contidos no eixo com os valores visiveis encontrados
      Dim axisPagingView As NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)

      Dim begin As DateTime = axisPagingView.Begin
      dtpDataInicial.Value = axisPagingView.Begin
      dtpTimeInicial.Value = axisPagingView.Begin

      ' The end pickers get Begin plus the view length. For example, Begin 08:00 with a 2-hour
      ' length gives 10:00.
      Dim length As TimeSpan = New TimeSpan(axisPagingView.Length.Ticks)
      dtpDataFinal.Value = axisPagingView.Begin + length
      dtpTimeFinal.Value = axisPagingView.Begin + length
      ' Duration is shown as hh:mm:ss with hours taken from Fix(TotalHours), so 26 h 5 min 0 s
      ' shows as 26:05:00.
      MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")

      lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
      lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

      Dim differece As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

      ' Picks the largest non-zero unit of the span. For example, 1 day 5 h selects days with 1, 5
      ' h 30 min selects hours with 5, and a span under a minute leaves the controls unchanged.
      ' Days are capped at the spinner's Maximum. Changing these radio buttons or the hour and
      ' minute spinners raises their handlers, which run SubUpdateScalaTempoX; that method does
      ' not check fblnCameFromScroll.
      If Math.Abs(differece.Days) > 0 Then
        optDias.Checked = True
        nUDDias.Value = Math.Min(differece.Days, nUDDias.Maximum)
      ElseIf Math.Abs(differece.Hours) > 0 Then
        optHoras.Checked = True
        nUDHoras.Value = differece.Hours
      ElseIf Math.Abs(differece.Minutes) > 0 Then
        optMinutos.Checked = True
        nUDMinutos.Value = differece.Minutes
      End If
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Rebuilds the X paging view from the unit radio buttons and spinners, then writes the resulting
  ''' range back into the pickers. The view ends at the date of dtpDataFinal joined with the time of
  ''' dtpTimeFinal. For example, an end of 10:00 with hours selected and 2 in the spinner gives a
  ''' view from 08:00 lasting 2 hours.
  ''' </summary>
  Private Sub SubUpdateScalaTempoX()

    Try

      ' Date and time come from separate pickers, so the date part of one is joined with the clock
      ' part of the other. The pickers' milliseconds are dropped.
      Dim datDataFinal As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, _
                                       dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

      Dim datDatainicial As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, _
                                        dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)


      Dim Diferenca As TimeSpan = datDataFinal - datDatainicial

      ' Nothing is rebuilt when the end is not after the start, or before Initialize has set
      ' m_Chart.
      If (Diferenca.TotalSeconds <= 0 Or m_Chart Is Nothing) Then
        Exit Sub
      End If

      Dim tsPeriodo As TimeSpan
      'the begin property of the paging view should be positioned after the arcel began

      Dim axisPagingView As NDateTimeAxisPagingView

      ' The view reaches back from the end time by the spinner count of the checked unit. When
      ' neither minutes nor hours is checked, days are used.
      If optMinutos.Checked Then
        tsPeriodo = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
        axisPagingView = New NDateTimeAxisPagingView(datDataFinal - tsPeriodo, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
        axisPagingView.Enabled = True

      ElseIf optHoras.Checked Then
        tsPeriodo = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
        axisPagingView = New NDateTimeAxisPagingView(datDataFinal - tsPeriodo, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
        axisPagingView.Enabled = True
      Else
        tsPeriodo = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
        axisPagingView = New NDateTimeAxisPagingView(datDataFinal - tsPeriodo, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
        axisPagingView.Enabled = True
      End If

      ' Replacing the paging view moves the visible X range at once. The reset button and a scroll
      ' tool are then made available so the user can page through the rest.
      m_Chart.Axis(StandardAxis.PrimaryX).PagingView = axisPagingView

      m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

      ' An NAxisScrollTool is added only if the controller holds none, so repeated rebuilds do not
      ' stack tools.
      If Not Me.chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New NAxisScrollTool())

      ' Mostrar todos os dados contidos no eixo com os valores visiveis encontrados
      Dim begin As DateTime = axisPagingView.Begin
      ' Writing the pickers raises their ValueChanged handlers.
      ' SubUpdateScalaTempoXFromDateTimePicker then rebuilds the view unless fblnControlChart or
      ' fblnCameFromScroll is set, so fblnControlChart is held True while they are written.
      fblnControlChart = True
      dtpDataInicial.Value = axisPagingView.Begin
      dtpTimeInicial.Value = axisPagingView.Begin

      Dim length As TimeSpan = New TimeSpan(axisPagingView.Length.Ticks)
      dtpDataFinal.Value = axisPagingView.Begin + length
      dtpTimeFinal.Value = axisPagingView.Begin + length
      fblnControlChart = False
      ' Computed from the pickers after they were written, so it shows the length of the view just
      ' set.
      MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
      lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
      lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

      Me.chartControl.Refresh()

    Catch ex As Exception
      ' The flag is cleared here as well, so an error while writing the pickers does not leave the
      ' picker handlers disabled.
      fblnControlChart = False
      MsgBox("Internal error!", MsgBoxStyle.Critical)
    End Try
  End Sub


  ''' <summary>
  ''' Rebuilds the X paging view from the four pickers when the user edits one of them, and sets the
  ''' unit radio buttons and spinners to match. Returns without change while fblnControlChart or
  ''' fblnCameFromScroll is set, because then code is writing the pickers.
  ''' </summary>
  Private Sub SubUpdateScalaTempoXFromDateTimePicker()

    Try
      Dim DiffDatas As TimeSpan

      If fblnControlChart Then
        Exit Sub
      End If

      If fblnCameFromScroll Then
        Exit Sub
      End If

      Dim datDataFinal As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, _
                                       dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

      Dim datDatainicial As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, _
                                        dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

      DiffDatas = datDataFinal - datDatainicial

      ' An end before the start is refused with a message. An equal start and end does nothing.
      If (DiffDatas.TotalDays < 0) Then
        MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
        Exit Sub
      End If

      If (DiffDatas.TotalSeconds = 0) Then
        Exit Sub
      End If

      Dim pagingview As NDateTimeAxisPagingView

      ' The view starts at the start picker, and its length is the span cut down to its largest
      ' whole unit. For example, 1 day 20 h gives a 1-day view, 2 h 45 min a 2-hour view, and 40 s
      ' a 40-second view.
      If DiffDatas.Days > 0 Then
        pagingview = New NDateTimeAxisPagingView(datDatainicial, New NDateTimeSpan(Fix(DiffDatas.Days), NDateTimeUnit.Day))
        pagingview.Enabled = True
      ElseIf DiffDatas.Hours > 0 Then
        pagingview = New NDateTimeAxisPagingView(datDatainicial, New NDateTimeSpan(Fix(DiffDatas.Hours), NDateTimeUnit.Hour))
        pagingview.Enabled = True
      ElseIf DiffDatas.Minutes > 0 Then
        pagingview = New NDateTimeAxisPagingView(datDatainicial, New NDateTimeSpan(Fix(DiffDatas.Minutes), NDateTimeUnit.Minute))
        pagingview.Enabled = True
      Else
        pagingview = New NDateTimeAxisPagingView(datDatainicial, New NDateTimeSpan(Fix(DiffDatas.Seconds), NDateTimeUnit.Second))
        pagingview.Enabled = True
      End If

      ' Sets up the scroll tool and reset button the same way as SubUpdateScalaTempoX.
      chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingview
      chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
      If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())
      ' The duration here is the full picker span, not the shortened view length. For example, 2 h
      ' 45 min shows 02:45:00 even though the view is 2 hours long.
      MaskedTextBox1.Text = Format(Fix((datDataFinal - datDatainicial).TotalHours), "00") & ":" & Format((datDataFinal - datDatainicial).Minutes, "00") & ":" & Format((datDataFinal - datDatainicial).Seconds, "00")
      lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
      lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

      Dim differece As TimeSpan = datDataFinal - datDatainicial

      ' When these radio buttons and spinners change, their handlers run SubUpdateScalaTempoX.
      ' That rebuilds the view so it ends at the end pickers instead of starting at the start
      ' picker.
      If Math.Abs(differece.Days) > 0 Then
        optDias.Checked = True
        nUDDias.Value = Math.Min(differece.Days, nUDDias.Maximum)
      ElseIf Math.Abs(differece.Hours) > 0 Then
        optHoras.Checked = True
        nUDHoras.Value = differece.Hours
      ElseIf Math.Abs(differece.Minutes) > 0 Then
        optMinutos.Checked = True
        nUDMinutos.Value = differece.Minutes
      End If
      Me.chartControl.Refresh()
    Catch ex As Exception
      MsgBox("Internal error!", MsgBoxStyle.Critical)
    End Try

  End Sub

  ''' <summary>
  ''' Docks all five Y axes in the front-left zone with margin on, then refreshes so the layout
  ''' applies at once.
  ''' </summary>
  Private Sub UpdateAxisAnchors()

    Try
      Dim margin As Boolean = True

      m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, margin)
      m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, margin)
      m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, margin)
      m_GrayAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, margin)
      m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, margin)

      Me.chartControl.Refresh()
    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Rebuilds the legend by hand from the check boxes and shows or hides each series to match; an
  ''' unchecked series also has its reading box cleared. Because the legend is manual, it lists only
  ''' the items added here, in the order Entrada, Saida, Temperatura, then the totalizers. For
  ''' equipment other than ID 40, the totalizer series and boxes are left as they are.
  ''' </summary>
  Private Sub ShowSeriesChart()
    Try
      Dim intEquipID As Integer = 0
      Dim strNomeEquip As String = ""
      Call Sub_GetIDandNomeEqui(intEquipID, strNomeEquip)

      ' "Legenda" 
      Dim barlegend As NLegend
      barlegend = chartControl.Legends(0)
      barlegend.Visible = True
      barlegend.Mode = LegendMode.Manual
      ' Cleared first so that repeated calls do not duplicate legend entries.
      barlegend.Data.Items.Clear()

      If chkEntrada.Checked Then

        Me.NlineEntrada.Visible = True
        Dim legendItem As New NLegendItemCellData()
        legendItem.Text = "Entrada"
        legendItem.MarkShape = LegendMarkShape.Rectangle
        With legendItem
          ' Each legend item draws a 3-pixel rectangle mark in the series' light colour.
          .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
          .MarkLineStyle.Color = Color.Red
        End With
        barlegend.Data.Items.Add(legendItem)
      Else
        Me.NlineEntrada.Visible = False
        txtEntrada.Text = String.Empty
      End If

      If chkSaida.Checked Then
        Dim legendItemSaida As New NLegendItemCellData()
        legendItemSaida.Text = "Saida"
        legendItemSaida.MarkShape = LegendMarkShape.Rectangle
        With legendItemSaida
          .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
          .MarkLineStyle.Color = Color.Green
        End With
        barlegend.Data.Items.Add(legendItemSaida)
        Me.NlineSaida.Visible = True
      Else
        Me.NlineSaida.Visible = False
        txtSaida.Text = String.Empty
      End If

      If chkTemp.Checked Then
        Dim legendItemTemp As New NLegendItemCellData()
        legendItemTemp.Text = "Temperatura"
        legendItemTemp.MarkShape = LegendMarkShape.Rectangle
        With legendItemTemp
          .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
          .MarkLineStyle.Color = Color.Blue
        End With
        barlegend.Data.Items.Add(legendItemTemp)
        Me.NlineTemperatura.Visible = True
      Else
        Me.NlineTemperatura.Visible = False
        txtTemp.Text = String.Empty
      End If

      If intEquipID = 40 Then

        If chkTotParcial.Checked Then
          Dim legendItemTemp As New NLegendItemCellData()
          legendItemTemp.Text = "Tot Parcial"
          legendItemTemp.MarkShape = LegendMarkShape.Rectangle
          With legendItemTemp
            .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            .MarkLineStyle.Color = Color.Gray
          End With
          barlegend.Data.Items.Add(legendItemTemp)
          Me.NlineTotParcial.Visible = True
        Else
          Me.NlineTotParcial.Visible = False
          txtTotParcial.Text = String.Empty
        End If

        If chkTotTotal.Checked Then
          Dim legendItemTemp As New NLegendItemCellData()
          legendItemTemp.Text = "Tot Total"
          legendItemTemp.MarkShape = LegendMarkShape.Rectangle
          With legendItemTemp
            .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            .MarkLineStyle.Color = Color.Brown
          End With
          barlegend.Data.Items.Add(legendItemTemp)
          Me.NlineTotTotal.Visible = True
        Else
          Me.NlineTotTotal.Visible = False
          txtTotTotal.Text = String.Empty
        End If

      End If

      Me.chartControl.Refresh()

    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try

  End Sub

  ''' <summary>
  ''' Sets the X paging view to the chosen spinner period ending at the newest reading in
  ''' pDT_Inicial, and writes that range into the labels, pickers and duration box. The table must
  ''' be ordered by IndexTotal ascending, because the last row is taken as the newest. An empty
  ''' table makes Rows(-1) throw IndexOutOfRangeException, and a Nothing table throws a general
  ''' exception; both catches only print the message.
  ''' </summary>
  Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
    If m_Chart Is Nothing Then
      Return
    End If
    Try
      ' Get the begin and the end of the data range contained in the table
      Dim dtDatainicial As DateTime = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time"))
      ' The first row is the oldest reading, so datDataFinal holds the start of the data despite
      ' its name.
      Dim datDataFinal As DateTime = CDate(pDT_Inicial.Rows(0).Item("Date_Time"))
      Dim DiffTempo As TimeSpan = dtDatainicial - datDataFinal
      Dim tsPeriodo As TimeSpan
      'the begin property of the paging view should be positioned after the arcel began

      Dim axisPagingView As NDateTimeAxisPagingView
      ' For example, a newest reading at 14:30 with minutes selected and 15 in the spinner gives a
      ' view from 14:15 to 14:30.
      If optMinutos.Checked Then
        tsPeriodo = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
        axisPagingView = New NDateTimeAxisPagingView(dtDatainicial - tsPeriodo, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
      ElseIf optHoras.Checked Then
        tsPeriodo = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
        axisPagingView = New NDateTimeAxisPagingView(dtDatainicial - tsPeriodo, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
      Else
        tsPeriodo = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
        axisPagingView = New NDateTimeAxisPagingView(dtDatainicial - tsPeriodo, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
      End If
      axisPagingView.Enabled = True

      m_Chart.Axis(StandardAxis.PrimaryX).PagingView = axisPagingView

      m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
      If Not Me.chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New NAxisScrollTool())
      ' Held True while the pickers are written so their handlers do not rebuild the view set
      ' above.
      fblnControlChart = True

      lblTimeInicial.Text = Format(dtDatainicial - tsPeriodo, "HH:mm:ss")
      dtpTimeInicial.Value = dtDatainicial - tsPeriodo
      dtpDataInicial.Value = dtDatainicial - tsPeriodo

      Dim dtinicialConfig As DateTime = dtDatainicial - tsPeriodo
      lblTimeFinal.Text = Format(dtDatainicial, "HH:mm:ss")
      dtpTimeFinal.Value = dtDatainicial
      dtpDataFinal.Value = dtDatainicial

      ' Whole days count as hours, so a 1-day period shows as 24:00:00 in the duration box.
      MaskedTextBox1.Text = Format(Fix((dtDatainicial - dtinicialConfig).TotalHours), "00") & ":" & Format((dtDatainicial - dtinicialConfig).Minutes, "00") & ":" & Format((dtDatainicial - dtinicialConfig).Seconds, "00")
      fblnControlChart = False

      Me.chartControl.Refresh()
    Catch ex As IndexOutOfRangeException
      Debug.Print(ex.Message)
    Catch ex As Exception
      Debug.Print(ex.Message)
    End Try


  End Sub

  ''' <summary>
  ''' Appends one reading to the equipment's _grafico table and refreshes the chart. Returns True on
  ''' success and False when an error jumps to L0. Index numbers rows within a sequence and
  ''' IndexTotal numbers all rows; both continue from the row with the highest IndexTotal, and all
  ''' three counters start at 1 on an empty table. With pblnErrorLeitura True, the three main
  ''' columns are written as 0; otherwise each value is read by its mnemonic from Trab.mdb.
  ''' </summary>
  Function FunblnUpdateChartWUI101(ByVal pblnErrorLeitura As Boolean) As Boolean

    Dim intSequencia As Integer = 0
    Dim intIndex As Integer = 0
    Dim strSql As String = ""
    Dim sngValorLido As Single = 0
    Dim strNomeEquip As String = ""

    ' Any runtime error below jumps to L0, which closes the recordset and database and leaves the
    ' function's result False.
    On Error GoTo L0
    Dim intEquipID As Integer = 0

    Call Sub_GetIDandNomeEqui(intEquipID, strNomeEquip)
    '----------------------


    Dim lRS As DAO.Recordset
    Dim lDB As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

    ' Sorted by IndexTotal so that MoveLast reaches the row with the highest IndexTotal, from
    ' which the counters continue.
    strSql = "SELECT * FROM " & strNomeEquip & "_grafico ORDER BY IndexTotal ASC;"
    lRS = lDB.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

    Dim intIndexTotal As Integer = 0

    If lRS.EOF = False Then

      ' Localiza o último registro:
      lRS.MoveLast()

      'Determina o index total:
      intIndexTotal = lRS.Fields("IndexTotal").Value
      ' Determina o referencia de tabela:
      intIndex = lRS.Fields("Index").Value

      ' Determina o número de Sequência de pontos:
      intSequencia = lRS.Fields("Sequencia").Value

      ' Soma um para o index:
      intIndex = intIndex + 1
      ' Soma um para o indexTotal:
      intIndexTotal = intIndexTotal + 1

    Else
      intIndexTotal = 1
      intIndex = 1
      intSequencia = 1
    End If

    ' Se intIndex = 32768 então incrementa a sequencia. Isto
    ' é necessário para evitar que estoure a tabela:

    If intIndex = 32768 Then
      ' For example, a last Index of 32767 becomes 32768 here, so the new row starts sequence n+1
      ' at Index 1 while IndexTotal keeps counting.
      intSequencia = intSequencia + 1
      intIndex = 1
    End If

    ' Adiciona registro:
    lRS.AddNew()

    ' Sequencia groups rows for SubUpdateWUI101Chart, which loads only the sequence passed to it.
    lRS.Fields("Sequencia").Value = intSequencia
    lRS.Fields("Index").Value = intIndex
    lRS.Fields("Varredura").Value = 1
    lRS.Fields("Tipo_Grafico").Value = 1 ' Gráfico nº1

    ' Atualiza a propriedade IndexTotal:
    lRS.Fields("IndexTotal").Value = intIndexTotal

    ' Se deu erro da leitura ModBus deve ler dados
    ' inválidos para o histórico:

    If pblnErrorLeitura Then
      ' On a read error, the totalizer columns are not written at all.
      lRS.Fields("Entrada").Value = 0
      lRS.Fields("Saida").Value = 0
      lRS.Fields("Temperatura").Value = 0

    Else

      ' Carrega a entrada:

      strSql = "Select * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'EAI1' ;"

      sngValorLido = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

      lRS.Fields("Entrada").Value = sngValorLido

      ' Each reading goes into the row and, if its check box is ticked, into its box. Unticked
      ' boxes are emptied so they never show stale text.
      If chkEntrada.Checked Then
        txtEntrada.Text = sngValorLido
      Else
        txtEntrada.Text = String.Empty
      End If

      ' Saida
      strSql = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'VOUT' ;"

      sngValorLido = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

      lRS.Fields("Saida").Value = sngValorLido

      If chkSaida.Checked Then
        txtSaida.Text = sngValorLido
      Else
        txtSaida.Text = String.Empty
      End If

      ' Temperatura
      strSql = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'TAMB' ;"

      sngValorLido = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

      lRS.Fields("Temperatura").Value = sngValorLido

      If chkTemp.Checked Then
        txtTemp.Text = sngValorLido
      Else
        txtTemp.Text = String.Empty
      End If
      '--- Parcial e Total

      If intEquipID = 40 Then
        ' Each totalizer is built from two register values: one read into bytGetLSB and one into
        ' bytGetMSB.
        Dim bytGetLSB As Integer
        Dim bytGetMSB As Integer
        Dim dblValorTot As Double
        ' ParcialAlto
        strSql = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'PARCL' ;"

        bytGetLSB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        ' A negative reading is moved into 0..65535 by adding 65536. For example, -1 becomes 65535
        ' and -32768 becomes 32768.
        If bytGetLSB < 0 Then bytGetLSB = 65536 - (bytGetLSB * -1)
        strSql = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'PARCH' ;"

        bytGetMSB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If bytGetMSB < 0 Then bytGetMSB = 65536 - (bytGetMSB * -1)
        ' Splits both words into bytes, low byte first. For example, 300 and 2 give {44, 1, 2, 0}.
        ' A word above 65535 would give a byte above 255, which cannot convert to Byte and ends at
        ' L0.
        Dim h As Byte() = {bytGetLSB Mod 256, bytGetLSB \ 256, bytGetMSB Mod 256, bytGetMSB \ 256}
        ' dblValorTot is passed along with the four bytes and then stored in the row and shown in
        ' its box.
        Call FunBln_Convert_4BytesToInt32(h, dblValorTot)

        lRS.Fields("TotParcial").Value = dblValorTot

        If chkTotParcial.Checked Then
          txtTotParcial.Text = dblValorTot
        Else
          txtTotParcial.Text = String.Empty
        End If

        ' Total
        strSql = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'ACUML' ;"

        bytGetLSB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If bytGetLSB < 0 Then bytGetLSB = 65536 - (bytGetLSB * -1)
        strSql = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'ACUMH' ;"

        bytGetMSB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If bytGetMSB < 0 Then bytGetMSB = 65536 - (bytGetMSB * -1)
        ' Same conversion for the accumulated total registers, reusing h and dblValorTot.
        h = {bytGetLSB Mod 256, bytGetLSB \ 256, bytGetMSB Mod 256, bytGetMSB \ 256}
        Call FunBln_Convert_4BytesToInt32(h, dblValorTot)

        lRS.Fields("TotTotal").Value = dblValorTot

        If chkTotTotal.Checked Then
          txtTotTotal.Text = dblValorTot
        Else
          txtTotTotal.Text = String.Empty
        End If

      End If

    End If

    ' Atualiza a data e hora do registro:
    lRS.Fields("Date_Time").Value = DateTime.Now

    ' ScrollBar_ValueChanged matches against this text copy of the timestamp, using the same
    ' DateTime.ToString formatting.
    lRS.Fields("date_Time_Text").Value = DateTime.Now.ToString

    lRS.Fields("Tipo_Equip").Value = intEquipID

    lRS.Update()
    lRS.Close()
    lDB.Close()

    ' With the Scroll Bar tool selected, the chart is not reloaded, so the view stays where the
    ' user scrolled while rows keep being stored. Otherwise the scroll bar is hidden and the
    ' current sequence is reloaded, which also moves the view to end at the newest reading.
    If InteractivityToolComboBox.SelectedIndex = 3 Then
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
        chartControl.Refresh()
    Else
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
    Call SubUpdateWUI101Chart(intSequencia)
    End If

    ' Volta ao Forms que há sido aberto previamente, se há sido o caso:
    If gblnShowFormGrafico Then
      ' Only the first set flag is handled: it is cleared, and frmMain.tmrFormShow is started with
      ' the Interval given for that flag. Any other set flags stay set for a later call.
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

    ElseIf gblnShowfrmConfigWUC711 Then
      gblnShowfrmConfigWUC711 = False
      frmMain.tmrFormShow.Interval = 7
      frmMain.tmrFormShow.Enabled = True

    ElseIf gblnShowfrmWUC711_Dwl_Up Then
      gblnShowfrmWUC711_Dwl_Up = False
      frmMain.tmrFormShow.Interval = 8
      frmMain.tmrFormShow.Enabled = True
    ElseIf gblnShowfrmMonitoraAlarmeWUI101 Then
      gblnShowfrmMonitoraAlarmeWUI101 = False
      frmMain.tmrFormShow.Interval = 10
      frmMain.tmrFormShow.Enabled = True
    ElseIf gblnShowfrmConfigWUI101 Then
      gblnShowfrmConfigWUI101 = False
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

    ' Reached only when no error occurred.
    FunblnUpdateChartWUI101 = True
    Exit Function

L0:
    Debug.Print(Err.Description)
    Call SubFechaDAO(lRS, lDB)
    Exit Function

  End Function

  ''' <summary>
  ''' Closes what an error left open; a pending new row is dropped with its recordset.
  ''' </summary>
  Private Sub SubFechaDAO(ByVal pRS As DAO.Recordset, ByVal pDB As DAO.Database)
    ' Each close is tried separately, so a failure closing the recordset still lets the database
    ' close. Nothing arguments are skipped.
    Try
      If pRS IsNot Nothing Then pRS.Close()
    Catch ex As Exception
    End Try
    Try
      If pDB IsNot Nothing Then pDB.Close()
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Calls frmMain.sub_AjustaMenuToolBar for the chart menu item and toolbar button, and clears the
  ''' history path so that Iniciar asks for a file again. Closes frmHistorico if it is open.
  ''' </summary>
  Private Sub frmWUI101_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, _
             frmMain._tbToolBar_Grafico, Nothing, True, False)

    gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

    If MGE_CheckIsFormOpened("frmHistorico") Then
      frmHistorico.Close()
    End If

  End Sub

  ''' <summary>
  ''' Reloads every row of one sequence into the series and rebuilds the axes, then sets the X view
  ''' to the spinner period ending at the newest reading. Called after each stored reading. The
  ''' totalizer series are filled and attached only for equipment ID 40.
  ''' </summary>
  Public Sub SubUpdateWUI101Chart(ByVal pintSequence As Integer)

    Try

      Dim intEquipID As Integer = 0
      Dim strNomeEquip As String = ""
      Call Sub_GetIDandNomeEqui(intEquipID, strNomeEquip)

      Dim connection As New OleDb.OleDbConnection
      Dim command As New OleDb.OleDbCommand
      Dim adapter As New OleDb.OleDbDataAdapter
      ' Reads the same history file as the DAO code, but through the Jet OLE DB provider.
      connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
      command.Connection = connection
      command.CommandText = "Select * From " & strNomeEquip & "_Grafico WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
      ' OleDb binds parameters by position, so the name is only a label for the single ?
      ' placeholder.
      command.Parameters.AddWithValue("@Sequencia", pintSequence)
      adapter.SelectCommand = command


      Dim table As New DataTable
      ' Fill opens the connection itself when it starts closed and closes it again afterwards.
      adapter.Fill(table)

      ' Each series is cleared before filling so old points do not remain. Values come from the
      ' measured column and XValues from Date_Time, row for row.
      Me.NlineEntrada.Values.Clear()
      NlineEntrada.Values.FillFromDataTable(table, "Entrada")
      NlineEntrada.XValues.Clear()
      NlineEntrada.XValues.FillFromDataTable(table, "Date_Time")


      NlineSaida.Values.Clear()
      NlineSaida.Values.FillFromDataTable(table, "Saida")
      NlineSaida.XValues.Clear()
      NlineSaida.XValues.FillFromDataTable(table, "Date_Time")

      NlineTemperatura.Values.Clear()
      NlineTemperatura.Values.FillFromDataTable(table, "Temperatura")
      NlineTemperatura.XValues.Clear()
      NlineTemperatura.XValues.FillFromDataTable(table, "Date_Time")

      If intEquipID = 40 Then

        NlineTotParcial.Values.Clear()
        NlineTotParcial.Values.FillFromDataTable(table, "TotParcial")
        NlineTotParcial.XValues.Clear()
        NlineTotParcial.XValues.FillFromDataTable(table, "Date_Time")

        NlineTotTotal.Values.Clear()
        NlineTotTotal.Values.FillFromDataTable(table, "TotTotal")
        NlineTotTotal.XValues.Clear()
        NlineTotTotal.XValues.FillFromDataTable(table, "Date_Time")

      End If

      ' Builds fresh Y configurators on each load, with labels limited to two decimals.
      AjusteScalaEixos()

      ' Create a Date-Time scale configurator and set up rotated labels
      Dim axisConfigurator As New NDateTimeScaleConfigurator()
      ' Unit-sensitive formatting is off, so every X label uses the fixed day/month/year
      ' hour:minute:second pattern below.
      axisConfigurator.EnableUnitSensitiveFormatting = False

      axisConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

      With axisConfigurator
        .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
        .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

        ' Don't round the min and max values of scale to tick values
        .RoundToTickMax = False
        .RoundToTickMin = False
      End With

      ' Assign the configurator to the scale of the bottom axis
      m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = axisConfigurator

      ' Markers and value labels, which CreateLineSeries turns on, are hidden for every loaded
      ' series.
      Me.MostrarMarcador_Valor(NlineEntrada, False, False)
      NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

      Me.MostrarMarcador_Valor(NlineSaida, False, False)

      ' Saida goes on SecondaryY (green), Temperatura on the blue axis, and the totalizers on gray
      ' and brown. ShowScale below may add these series back to PrimaryY.
      NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

      Me.MostrarMarcador_Valor(NlineTemperatura, False, False)

      NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
      NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)


      If intEquipID = 40 Then

        Me.MostrarMarcador_Valor(NlineTotParcial, False, False)
        NlineTotParcial.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTotParcial.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTotParcial.DisplayOnAxis(m_GrayAxis.AxisId, True)

        Me.MostrarMarcador_Valor(NlineTotTotal, False, False)
        NlineTotTotal.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTotTotal.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTotTotal.DisplayOnAxis(m_BrownAxis.AxisId, True)

      End If

      ' Relies on the table still being ordered by IndexTotal ascending, as the query returns it.
      UpdateAxis(table)

      ShowSeriesChart()

      ' Runs after the DisplayOnAxis calls above, which detached the other series from PrimaryY.
      ' With the scale check box off, ShowScale puts them back on it.
      ShowScale(chkShowScale.Checked)

      Me.chartControl.Refresh()

      connection.Dispose()
      command.Dispose()
      adapter.Dispose()
      table.Dispose()

    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try

  End Sub

  ''' <summary>
  ''' Shows or hides the green, blue, gray and brown axes together. When they are shown, each of
  ''' those series is plotted only against its own axis. When they are hidden, the series are also
  ''' attached to the red primary Y axis. The totalizer series are switched regardless of equipment.
  ''' </summary>
  Public Sub ShowScale(ByVal pblnShow As Boolean)

    Try
      Me.m_GreenAxis.Visible = pblnShow
      Me.m_BlueAxis.Visible = pblnShow
      Me.m_GrayAxis.Visible = pblnShow
      Me.m_BrownAxis.Visible = pblnShow

      If pblnShow Then
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTotParcial.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTotTotal.DisplayOnAxis(StandardAxis.PrimaryY, False)
      Else
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTotParcial.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTotTotal.DisplayOnAxis(StandardAxis.PrimaryY, True)
      End If
    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try


  End Sub

  ''' <summary>
  ''' Loads the historical sequence in gstructDadosTrend.sintHistoricoSequencia into all five series
  ''' and sets the X view to cover its whole time span, writing that range into the pickers.
  ''' Afterwards, the history file gets its Date_Time_Text column if it is missing, and the Entrada
  ''' minimum and maximum are kept for ResetAxesButton_Click.
  ''' </summary>
  Public Sub SubHistoricoWUI101Chart()

    Try

      Dim intEquipID As Integer = 0
      Dim strNomeEquip As String = ""
      Call Sub_GetIDandNomeEqui(intEquipID, strNomeEquip)

      ' Held True through the picker writes so they do not rebuild the view. It is cleared again
      ' near the end and in both catches.
      fblnControlChart = True

      Dim connection As New OleDb.OleDbConnection
      Dim command As New OleDb.OleDbCommand
      Dim adapter As New OleDb.OleDbDataAdapter
      connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
      command.Connection = connection
      command.CommandText = "Select * From " & strNomeEquip & "_Grafico  Where Sequencia = ?" & _
      " ORDER BY IndexTotal ASC  ;"
      command.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
      adapter.SelectCommand = command


      Dim table As New DataTable
      adapter.Fill(table)

      Me.NlineEntrada.Values.Clear()
      NlineEntrada.Values.FillFromDataTable(table, "Entrada")

      NlineEntrada.XValues.Clear()
      NlineEntrada.XValues.FillFromDataTable(table, "Date_Time")

      NlineSaida.Values.Clear()
      NlineSaida.Values.FillFromDataTable(table, "Saida")
      NlineSaida.XValues.Clear()
      NlineSaida.XValues.FillFromDataTable(table, "Date_Time")

      NlineTemperatura.Values.Clear()
      NlineTemperatura.Values.FillFromDataTable(table, "Temperatura")
      NlineTemperatura.XValues.Clear()
      NlineTemperatura.XValues.FillFromDataTable(table, "Date_Time")


      ' Unlike in SubUpdateWUI101Chart, the totalizer series are filled and attached here for any
      ' equipment.
      NlineTotParcial.Values.Clear()
      NlineTotParcial.Values.FillFromDataTable(table, "TotParcial")
      NlineTotParcial.XValues.Clear()
      NlineTotParcial.XValues.FillFromDataTable(table, "Date_Time")

      NlineTotTotal.Values.Clear()
      NlineTotTotal.Values.FillFromDataTable(table, "TotTotal")
      NlineTotTotal.XValues.Clear()
      NlineTotTotal.XValues.FillFromDataTable(table, "Date_Time")


      AjusteScalaEixos()

      ' Create a Date-Time scale configurator and set up rotated labels
      Dim axisConfigurator As New NDateTimeScaleConfigurator()
      ' Same fixed label format as in SubUpdateWUI101Chart, but tick rounding is left at its
      ' default here.
      axisConfigurator.EnableUnitSensitiveFormatting = False

      axisConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

      With axisConfigurator
        .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
        .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
      End With

      ' Assign the configurator to the scale of the bottom axis
      m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = axisConfigurator

      Me.MostrarMarcador_Valor(NlineEntrada, False, False)
      NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

      Me.MostrarMarcador_Valor(NlineSaida, False, False)

      NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

      Me.MostrarMarcador_Valor(NlineTemperatura, False, False)

      NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
      NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

      Me.MostrarMarcador_Valor(NlineTotParcial, False, False)
      NlineTotParcial.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineTotParcial.DisplayOnAxis(StandardAxis.SecondaryY, False)
      NlineTotParcial.DisplayOnAxis(m_GrayAxis.AxisId, True)

      Me.MostrarMarcador_Valor(NlineTotTotal, False, False)
      NlineTotTotal.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineTotTotal.DisplayOnAxis(StandardAxis.SecondaryY, False)
      NlineTotTotal.DisplayOnAxis(m_BrownAxis.AxisId, True)

      '--Configura a Paginação vizualização


      If m_Chart Is Nothing Then
        Return
      End If
      ' Get the begin and the end of the data range contained in the table
      Dim dtDatainicial As DateTime = CDate(table.Rows(table.Rows.Count - 1).Item("Date_Time"))
      ' The first row is the oldest reading and the last row the newest, because the query sorts
      ' by IndexTotal. An empty sequence makes Rows(-1) throw, which is caught below.
      Dim datDataFinal As DateTime = CDate(table.Rows(0).Item("Date_Time"))
      Dim DiffTempo As TimeSpan = dtDatainicial - datDataFinal
      Dim tsPeriodo As TimeSpan
      Dim axisPagingView As NDateTimeAxisPagingView

      ' The view starts at the oldest reading, and its length is the span in its largest unit,
      ' rounded up so the whole span is on it.
      ' SmallChange is about a twentieth of it: 3 days gives 3 * 24 / 20 = 3.6, fixed to 3 hours;
      ' 5 hours gives 15 minutes; 10 minutes gives 30 seconds. A span under one minute matches no
      ' branch.
      If (DiffTempo.Days > 0) Then
        tsPeriodo = New TimeSpan(0, DiffTempo.Days, 0)

        ' For example, a span of 2 days 6 h has TotalDays 2.25, so the view is 3 days long from
        ' the oldest reading.
        axisPagingView = New NDateTimeAxisPagingView(datDataFinal, New NDateTimeSpan(CInt(Math.Ceiling(DiffTempo.TotalDays)), NDateTimeUnit.Day))
        axisPagingView.SmallChange = New NDateTimeSpan(CLng(Fix(DiffTempo.Days * 24 / 20.0)), NDateTimeUnit.Hour)
        axisPagingView.Enabled = True
        axisPagingView.AutoSmallChange = True

      ElseIf (DiffTempo.Hours > 0) Then
        tsPeriodo = New TimeSpan(0, DiffTempo.Hours, 0)

        axisPagingView = New NDateTimeAxisPagingView(datDataFinal, New NDateTimeSpan(CInt(Math.Ceiling(DiffTempo.TotalHours)), NDateTimeUnit.Hour))
        axisPagingView.SmallChange = New NDateTimeSpan(CLng(Fix(DiffTempo.Hours * 60 / 20.0)), NDateTimeUnit.Minute)
        axisPagingView.Enabled = True
        axisPagingView.AutoSmallChange = True

      ElseIf DiffTempo.Minutes > 0 Then
        tsPeriodo = New TimeSpan(0, DiffTempo.Minutes, 0)

        axisPagingView = New NDateTimeAxisPagingView(datDataFinal, New NDateTimeSpan(CInt(Math.Ceiling(DiffTempo.TotalMinutes)), NDateTimeUnit.Minute))
        axisPagingView.SmallChange = New NDateTimeSpan(CLng(Fix(DiffTempo.Minutes * 60 / 20.0)), NDateTimeUnit.Second)
        axisPagingView.Enabled = True
        axisPagingView.AutoSmallChange = True

      End If

      m_Chart.Axis(StandardAxis.PrimaryX).PagingView = axisPagingView
      ' The scroll bar is shown here whatever tool is selected. InteractivityToolComboBox hides it
      ' again for other tools when the selection changes.
      m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
      m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
      If Not Me.chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New NAxisScrollTool())

      lblTimeInicial.Text = Format(datDataFinal, "HH:mm:ss")
      dtpTimeInicial.Value = datDataFinal
      dtpDataInicial.Value = datDataFinal

      ' dtTempo equals datDataFinal, so the duration box shows the span, days counted as hours.
      Dim dtTempo As DateTime = dtDatainicial - DiffTempo
      lblTimeFinal.Text = Format(dtDatainicial, "HH:mm:ss")
      dtpTimeFinal.Value = dtDatainicial
      dtpDataFinal.Value = dtDatainicial
      MaskedTextBox1.Text = Format(Fix((dtDatainicial - dtTempo).TotalHours), "00") & ":" & Format((dtDatainicial - dtTempo).Minutes, "00") & ":" & Format((dtDatainicial - dtTempo).Seconds, "00")

      ShowSeriesChart()

      Me.chartControl.Refresh()

      connection.Dispose()
      command.Dispose()
      adapter.Dispose()
      table.Dispose()

      fblnControlChart = False

      ' Runs after the load, so a file lacking Date_Time_Text gets the column and its values for
      ' later scroll lookups.
      Call Sub_CheckFieldDate_Time_Text()

      ' The results of FindMaxValue and FindMinValue are used as positions to read the values. For
      ' example, readings 3, 9, 5 store 9 and 3.
      Me.fdbdMaxValueXS = NlineEntrada.Values.Item(NlineEntrada.Values.FindMaxValue)
      Me.fdbdMinValueXS = NlineEntrada.Values.Item(NlineEntrada.Values.FindMinValue)

    Catch ex As System.IndexOutOfRangeException
      ' An empty sequence ends here without a message.
      Debug.Print(ex.Message)
      fblnControlChart = False
    Catch ex As Exception
      Debug.Print(ex.Message)
      fblnControlChart = False
      MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Try

  End Sub

  ''' <summary>
  ''' Replaces the scale configurators of all five Y axes with new ones styled as in Initialize. It
  ''' adds a "#0.##" label format, so 3.14159 shows as 3.14 and 7 as 7. Only the red configurator
  ''' draws grid lines.
  ''' </summary>
  Private Sub AjusteScalaEixos()

    ' Set up the scale configurator for the RED axis
    Dim axisConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator
    m_RedAxis.ScaleConfigurator = axisConfigurator
    axisConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
    axisConfigurator.RulerStyle.BorderStyle.Color = Color.Red
    axisConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
    axisConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
    axisConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
    axisConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
    axisConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


    ' Set up the scale configurator for the green axis
    axisConfigurator = New NLinearScaleConfigurator
    m_GreenAxis.ScaleConfigurator = axisConfigurator
    axisConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
    axisConfigurator.RulerStyle.BorderStyle.Color = Color.Green
    axisConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
    axisConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
    axisConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
    axisConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    ' Set up the scale configurator for the blue axis
    axisConfigurator = New NLinearScaleConfigurator
    ' The extra locals point to the same configurator object assigned to the axis, so styling
    ' through them styles the axis. Setting them to Nothing afterwards only drops the local
    ' reference.
    Dim AxisBlue As NLinearScaleConfigurator = axisConfigurator
    m_BlueAxis.ScaleConfigurator = axisConfigurator
    AxisBlue.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
    AxisBlue.RulerStyle.BorderStyle.Color = Color.Blue
    AxisBlue.InnerMajorTickStyle.LineStyle.Color = Color.Blue
    AxisBlue.OuterMajorTickStyle.LineStyle.Color = Color.Blue
    AxisBlue.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
    AxisBlue.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    AxisBlue = Nothing

    ' Set up the scale configurator for the Gray axis
    axisConfigurator = New NLinearScaleConfigurator
    Dim axGray As NLinearScaleConfigurator = axisConfigurator
    m_GrayAxis.ScaleConfigurator = axisConfigurator
    axGray.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
    axGray.RulerStyle.BorderStyle.Color = Color.Gray
    axGray.InnerMajorTickStyle.LineStyle.Color = Color.Gray
    axGray.OuterMajorTickStyle.LineStyle.Color = Color.Gray
    axGray.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
    axGray.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    axGray = Nothing

    ' Set up the scale configurator for the ToT axis
    axisConfigurator = New NLinearScaleConfigurator
    Dim axBrown As NLinearScaleConfigurator = axisConfigurator
    m_BrownAxis.ScaleConfigurator = axisConfigurator
    axBrown.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
    axBrown.RulerStyle.BorderStyle.Color = Color.Brown
    axBrown.InnerMajorTickStyle.LineStyle.Color = Color.Brown
    axBrown.OuterMajorTickStyle.LineStyle.Color = Color.Brown
    axBrown.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
    axBrown.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    axBrown = Nothing

  End Sub

  ''' <summary>
  ''' Gives m_DateTimeScale unit-sensitive labels with automatic units limited to seconds, minutes,
  ''' hours and days, then refreshes the chart. Returns at once while m_DateTimeScale is Nothing.
  ''' </summary>
  Private Sub UpdateDateTimeScale()
    If m_DateTimeScale Is Nothing Then
      Return
    End If

    Dim unitsList As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
    ' The upper bound is unitsList.Count - 1, so the array holds one slot per unit in the list.
    Dim units(unitsList.Count - 1) As NDateTimeUnit

    For i As Integer = 0 To units.Length - 1
      Try
        units(i) = CType(unitsList(i), NDateTimeUnit)
      Catch exp As Exception
      End Try
    Next i

    m_DateTimeScale.EnableUnitSensitiveFormatting = True
    m_DateTimeScale.AutoDateTimeUnits = units
    m_Chart.Refresh()
  End Sub

  ''' <summary>
  ''' Adds a line series to m_Chart with X values enabled, so points are placed by their Date_Time
  ''' value rather than by row index. Markers and value labels start visible; the loaders turn both
  ''' off through MostrarMarcador_Valor. darkColor sets the line border and the marker fill and
  ''' border.
  ''' </summary>
  Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

    ' Create the series 
    Dim line As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
    line.UseXValues = True

    line.BorderStyle.Color = darkColor

    ' Set up data label style and appearance
    line.DataLabelStyle.Format = "<value> <label>"
    line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
    line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
    line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
    line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
    line.DataLabelStyle.Visible = True

    ' Specify that the tick marks should be visible
    line.InflateMargins = True

    ' Make sure the markers are drawn
    line.MarkerStyle.Visible = True

    ' Set appearance of the markers
    line.MarkerStyle.BorderStyle.Color = darkColor
    line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
    line.MarkerStyle.PointShape = PointShape.Cylinder
    line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
    line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)


    Return line

  End Function
  ''' <summary>
  ''' Sets the marker and value-label visibility of one series.
  ''' </summary>
  Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
    line.MarkerStyle.Visible = pblnMarcador
    line.DataLabelStyle.Visible = pblnValor

  End Function

  ''' <summary>
  ''' Starts logging. Needs bit &amp;H1 of gintOnLineStatus set and a history file chosen; then it
  ''' sets bit &amp;H4, disables Iniciar and Histórico, and enables Parar. When bit &amp;H1 is
  ''' clear, a message from GetStrings is shown instead.
  ''' </summary>
  Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

    If (gintOnLineStatus And &H1) = 0 Then
      MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
      Exit Sub
    End If
    ' Verifica se há sido definido el archivo do Grafico:
    If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then

      ' Nothing and empty paths get the same message. Both are checked because reading Length on
      ' Nothing would throw.
      MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & _
             vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
      Exit Sub
    ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
      MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & _
             vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
      Exit Sub
    End If

    cmdIniciar.Enabled = False
    cmdHistorico.Enabled = False
    cmdParar.Enabled = True

    gintOnLineStatus = gintOnLineStatus Or &H4

  End Sub

  ''' <summary>
  ''' Stops logging by clearing bit &amp;H4. Ignored while Iniciar is still enabled.
  ''' </summary>
  Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click

    If cmdIniciar.Enabled = True Then
      Exit Sub
    End If

    cmdIniciar.Enabled = True
    cmdHistorico.Enabled = True
    cmdParar.Enabled = False

    ' And Not &H4 clears only that bit, so a status of &H5 becomes &H1.
    gintOnLineStatus = gintOnLineStatus And Not &H4

  End Sub

  ''' <summary>
  ''' Opens frmHistorico modelessly. FormClosed closes it together with this form.
  ''' </summary>
  Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

    Dim strNomeEquip As String = ""

    Dim intEquipID As Integer = 0
    Call Sub_GetIDandNomeEqui(intEquipID, strNomeEquip)

    frmHistorico.Show()

  End Sub

  ''' <summary>
  ''' Each picker handler first lets SubUpdateScalaTempoXFromDateTimePicker rebuild the view, then
  ''' stores the picker's value in its field.
  ''' </summary>
  Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dtpDataInicial.ValueChanged

    Call SubUpdateScalaTempoXFromDateTimePicker()

    dtDataInicial = Me.dtpDataInicial.Value

  End Sub

  Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dtpTimeFinal.CausesValidationChanged

  End Sub

  Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dtpTimeFinal.Enter

  End Sub

  Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) _
  Handles dtpTimeFinal.Invalidated

  End Sub

  Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dtpTimeFinal.ValueChanged

    Call SubUpdateScalaTempoXFromDateTimePicker()

    dtTimeFinal = Me.dtpTimeFinal.Value

  End Sub

  Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
  Handles dtpDataFinal.MouseDown

  End Sub

  Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
  Handles dtpDataFinal.Validating

  End Sub

  Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dtpDataFinal.ValueChanged

    Call SubUpdateScalaTempoXFromDateTimePicker()

    dtDataFinal = Me.dtpDataFinal.Value

  End Sub

  Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dtpTimeInicial.ValueChanged

    Call SubUpdateScalaTempoXFromDateTimePicker()

    dtTimeInicial = Me.dtpTimeInicial.Value

  End Sub


  ''' <summary>
  ''' Crosshair readout: the horizontal cursor, which sits on the X axis, is shown as a date, and
  ''' the vertical one, which sits on a Y axis, as a number.
  ''' </summary>
  Private Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Update the crosshair cursors label text
    XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
    YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

  End Sub


  ''' <summary>
  ''' Sets all pickers to now with fblnControlChart held True, so their ValueChanged handlers exit
  ''' instead of building a zero-length view. Then it fills the combo boxes and cursors, shows the
  ''' totalizer controls only for equipment ID 40, and puts gstrEquip in the title.
  ''' </summary>
  Private Sub frmWUI101_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles MyBase.Load

    fblnControlChart = True

    Me.dtpDataInicial.Value = Now
    Me.dtpTimeFinal.Value = Now
    Me.dtpDataFinal.Value = Now
    Me.dtpTimeInicial.Value = Now

    Me.dtDataInicial = Me.dtpDataInicial.Value
    Me.dtTimeInicial = Me.dtpTimeInicial.Value
    Me.dtDataFinal = Me.dtpDataFinal.Value
    Me.dtTimeFinal = Me.dtpTimeFinal.Value

    Call Sub_LoadControls()

    Dim intEquipID As Integer = 0
    Dim strNomeEquip As String = ""
    Call Sub_GetIDandNomeEqui(intEquipID, strNomeEquip)
    If intEquipID = 40 Then
      Me.chkTotTotal.Visible = True
      Me.txtTotTotal.Visible = True
      Me.chkTotParcial.Visible = True
      Me.txtTotParcial.Visible = True
    End If

    fblnControlChart = False
    Me.Text = "Trend " & gstrEquip
  End Sub

  ''' <summary>
  ''' Adds a 255-character text column Date_Time_Text to the _Grafico table when it is missing, and
  ''' copies every row's Date_Time into it with one edit per row. Files that already have the column
  ''' are left unchanged. ScrollBar_ValueChanged looks up rows by this text. The wait cursor is
  ''' reset on both paths, and an error closes whatever is open.
  ''' </summary>
  Private Sub Sub_CheckFieldDate_Time_Text()
    Dim lDB As DAO.Database = Nothing
    Dim lRS As DAO.Recordset = Nothing
    Try

      System.Windows.Forms.Application.UseWaitCursor = True

      Dim intEquipID As Integer = 0
      Dim strNomeEquip As String = ""
      Call Sub_GetIDandNomeEqui(intEquipID, strNomeEquip)

      lDB = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

      If MOD_FunBool_CampoExistente(lDB, strNomeEquip & "_Grafico", "Date_Time_Text") = False Then

        Call Mod_SubAdicionaCampo(lDB, strNomeEquip & "_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, _
                                     255, False, False, False)

        Dim strSql As Object = "SELECT * FROM " & strNomeEquip & "_Grafico ORDER BY IndexTotal ASC;"
        lRS = lDB.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If lRS.EOF = False Then

          Do While lRS.EOF = False
            lRS.Edit()
            lRS.Fields("Date_Time_Text").Value = lRS.Fields("Date_Time").Value
            lRS.Update()

            lRS.MoveNext()

          Loop

          lRS.MoveLast()

        End If

        lRS.Close()

      End If
      lDB.Close()

      System.Windows.Forms.Application.UseWaitCursor = False

    Catch ex As Exception

      System.Windows.Forms.Application.UseWaitCursor = False
      Call SubFechaDAO(lRS, lDB)
      MsgBox(ex.Message, MsgBoxStyle.Critical)

    End Try

  End Sub

  ''' <summary>
  ''' Fills the combo boxes, creates the two crosshair cursors and selects the chart. Setting
  ''' SelectedIndex raises the combo handlers. CursorPen is set before InteractivityToolComboBox
  ''' because the latter's handler clears cursors on primaryXAxis and primaryYAxis, which
  ''' UpdateCursorFromControls assigns.
  ''' </summary>
  Private Sub Sub_LoadControls()

    ' Add the different pen to the CursorPen combo
    CursorPen.Items.Add("Entrada")
    ' The index order picks the Y axis in UpdateCursorFromControls: 0 is PrimaryY, 1 SecondaryY
    ' and 2 the blue axis.
    CursorPen.Items.Add("Saída")
    CursorPen.Items.Add("Temperatura")

    ' Add the member names of the InteractivityTool enum to the combo box
    InteractivityToolComboBox.Items.Add("None")
    ' Indexes 0 to 5 are the cases of InteractivityToolComboBox_SelectedIndexChanged. Index 3 is
    ' also tested by the reading code.
    InteractivityToolComboBox.Items.Add("Data Zoom")
    InteractivityToolComboBox.Items.Add("Data Cursor")
    InteractivityToolComboBox.Items.Add("Scroll Bar")
    InteractivityToolComboBox.Items.Add("Zoom")
    InteractivityToolComboBox.Items.Add("Offset")

    ' Add the member names of the AxisValueSnapMode enum to the combo boxes
    HorizontalAxisSnapModeComboBox.Items.Add("None")
    ' The item order must match the AxisValueSnapMode values, because UpdateCursorFromControls
    ' casts SelectedIndex straight to that enum.
    HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
    HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
    HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
    HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")
    VerticalAxisSnapModeComboBox.Items.Add("None")
    VerticalAxisSnapModeComboBox.Items.Add("Ruler")
    VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
    VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
    VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

    ' Get the chart inside the chart control
    m_Chart = Me.chartControl.Charts(0)

    ' Create the horizontal cursor
    m_HorizontalAxisCursor = New NAxisCursor
    m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryY)
    ' Both cursors share OnValueChanged, which refreshes both readouts.
    AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

    ' Create the vertical cursor
    m_VerticalAxisCursor = New NAxisCursor
    m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)
    AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged


    ' Setup initial state of controls
    Me.MouseMoveCheckBox.Checked = True
    Me.CursorPen.SelectedIndex = 0
    Me.InteractivityToolComboBox.SelectedIndex = 0
    Me.HorizontalAxisSnapModeComboBox.SelectedIndex = 0
    Me.VerticalAxisSnapModeComboBox.SelectedIndex = 0

    ' Setup a new selection
    Dim chart As NChart = chartControl.Charts(0)
    Me.chartControl.Controller.Selection.Clear()
    Me.chartControl.Controller.Selection.Add(chart)

  End Sub

  ''' <summary>
  ''' Moves the crosshair cursors to the axes of the chosen pen, applies the snap modes, rebuilds
  ''' the mouse actions that move the cursors, and resets the range selection. The previous Y axis
  ''' loses its cursors first, because the new pen may use another Y axis and the cursor would
  ''' otherwise stay on the old one.
  ''' </summary>
  Private Sub UpdateCursorFromControls()
    Try
      ' Set the snap modes to the cursors
      m_HorizontalAxisCursor.AxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
      m_VerticalAxisCursor.AxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
      If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

      'Choose axis 
      ' Adiciona o cursor vertical e horizontal aos eixos escolhidos
      Select Case Me.CursorPen.SelectedIndex

        Case 0
          ' Entrada
          primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
          primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
          primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
          primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

        Case 1
          ' Saida
          primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
          primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
          primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
          primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

        Case 2
          ' Temperatura
          primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
          primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
          primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
          primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

        Case 3
          ' Tot. parcial:
          primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
          primaryYAxis = m_Chart.Axis(m_GrayAxis.AxisId)
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
          primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
          primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

        Case 4
          ' Tot. total
          primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
          primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
          primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
          primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

      End Select

      ' Mouse actions are rebuilt from zero and ORed in per check box, so unticking a box removes
      ' its action.
      Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
      Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

      If Me.MouseDownCheckBox.Checked Then
        Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
        Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = Me.m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
      End If

      If Me.MouseUpCheckBox.Checked Then
        Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
        Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = Me.m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
      End If

      If Me.MouseMoveCheckBox.Checked Then
        Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
        Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = Me.m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
      End If

      ' Add a range selection to the chart so that the user can select a range if using the zoom and offset tools
      Dim chart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)
      ' Cleared first so that exactly one range selection, on PrimaryX and PrimaryY, exists after
      ' each update.
      chart.RangeSelections.Clear()

      Dim rangeSelection As New NRangeSelection
      rangeSelection.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
      rangeSelection.VerticalAxisId = Fix(StandardAxis.PrimaryY)
      rangeSelection.HorizontalAxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
      rangeSelection.VerticalAxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

      chart.RangeSelections.Add(rangeSelection)
    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Shared by all three unit radio buttons. Enables only the spinner of the checked unit and
  ''' rebuilds the view. A switch raises CheckedChanged on both the radio that is cleared and the
  ''' one that is checked, so this can run twice.
  ''' </summary>
  Private Sub optMinutos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

    If optMinutos.Checked Then
      nUDMinutos.Enabled = True
      nUDHoras.Enabled = False
      nUDDias.Enabled = False
    ElseIf optHoras.Checked Then
      nUDMinutos.Enabled = False
      nUDHoras.Enabled = True
      nUDDias.Enabled = False
    Else
      nUDMinutos.Enabled = False
      nUDHoras.Enabled = False
      nUDDias.Enabled = True
    End If

    Call SubUpdateScalaTempoX()

  End Sub

  Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
    Call SubUpdateScalaTempoX()
  End Sub

  Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
    Call SubUpdateScalaTempoX()
  End Sub

  ''' <summary>
  ''' Applies the scale choice at once only while Iniciar is enabled. Otherwise the next
  ''' SubUpdateWUI101Chart applies the check box state.
  ''' </summary>
  Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
    If cmdIniciar.Enabled = True Then
      Call ShowScale(chkShowScale.Checked)
      Me.chartControl.Refresh()
    Else

    End If
  End Sub

  ''' <summary>
  ''' Enables paging on both axes, but only while Iniciar is enabled.
  ''' </summary>
  Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    If cmdIniciar.Enabled = True Then
      m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
      m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
      Me.chartControl.Refresh()
    Else
    End If

  End Sub

  ''' <summary>
  ''' Affects horzAxisCursor and vertAxisCursor only, not the crosshair cursors placed by
  ''' UpdateCursorFromControls.
  ''' </summary>
  Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
    vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
  End Sub

  ''' <summary>
  ''' Replaces the chart's tools with the one chosen: 0 scroll, 1 data zoom, 2 data cursor, 3 scroll
  ''' bar, 4 zoom, 5 offset. The crosshair cursors stay only for the data cursor, and the X scroll
  ''' bar can be shown only for index 3. primaryXAxis and primaryYAxis must already be set by
  ''' UpdateCursorFromControls, or the handler ends in the error message.
  ''' </summary>
  Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
    Dim tool As NTool = Nothing

    Try
      'Select the appropriate tool
      Select Case Me.InteractivityToolComboBox.SelectedIndex

        Case 0
          tool = New NAxisScrollTool
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
        Case 1
          Dim scrTool As New Nevron.Chart.WinForm.NAxisScrollTool
          Me.chartControl.Controller.Tools.Add(scrTool)
          Dim ncartCharts As NChart = chartControl.Charts(0)
          tool = m_DataZoomTool
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
        Case 2
          tool = m_DataCursorTool
          primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
          primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
        Case 3
          'NAxisScrollTool 
          If (gintOnLineStatus And &H4) = &H4 Then
            ' Warns while logging bit &H4 is set, because with this tool selected
            ' FunblnUpdateChartWUI101 still stores each row but does not reload the chart.
            MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
          End If
          tool = New NAxisScrollTool
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()

          ' The scroll bar and reset button appear only while Iniciar is enabled. During logging
          ' they are hidden.
          If cmdIniciar.Enabled = True Then
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            Me.chartControl.Refresh()
          Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            Me.chartControl.Refresh()
          End If

        Case 4
          tool = New NZoomTool
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
        Case 5
          tool = New NOffsetTool
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
      End Select


      If Not (Me.InteractivityToolComboBox.SelectedIndex = 3) Then
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
      End If

      ' Clear the tools and add the selected tool
      Me.chartControl.Controller.Tools.Clear()
      ' After Tools.Clear, only the chosen tool is left on the controller.
      Me.chartControl.Controller.Tools.Add(tool)
      Me.chartControl.Refresh()
    Catch ex As Exception
      MsgBox("Error Internal!", MsgBoxStyle.Critical)
    End Try


  End Sub

  Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
    Me.UpdateCursorFromControls()
  End Sub

  Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
    Me.UpdateCursorFromControls()
  End Sub

  Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
    Me.UpdateCursorFromControls()
  End Sub

  Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
    Me.UpdateCursorFromControls()
  End Sub

  Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
    Me.UpdateCursorFromControls()
  End Sub

  Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
    Me.UpdateCursorFromControls()
  End Sub

  ''' <summary>
  ''' Reloads the historical sequence, removes the crosshair cursors, turns off Y paging and fixes
  ''' the Y view to the Entrada range stored by the reload. A flat series would give a zero-width
  ''' range, so 10 is added; for example, readings all equal to 5 give 5 to 15.
  ''' </summary>
  Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
    System.Windows.Forms.Application.UseWaitCursor = True

    Me.SubHistoricoWUI101Chart()

    Dim axis As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

    ' Clear the cursors
    primaryXAxis.Cursors.Clear()
    primaryYAxis.Cursors.Clear()

    ' Disable the page view of the vertical axis
    chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

    ' Set the view to a range view
    If fdbdMinValueXS = fdbdMaxValueXS Then

      fdbdMaxValueXS = fdbdMinValueXS + 10

    End If
    axis.View = New NRangeAxisView(New NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)

    Me.chartControl.Refresh()
    System.Windows.Forms.Application.UseWaitCursor = False

  End Sub

  Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

  End Sub

  ''' <summary>
  ''' Saves a 500 by 400 JPEG of the chart at screen resolution to the chosen file, then copies a
  ''' JPEG to the clipboard as well. Any failure shows a single message.
  ''' </summary>
  Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

    Using oSFD As New SaveFileDialog

      Try

        oSFD.InitialDirectory = gstrAppPath & "Working"
        oSFD.Filter = "(*.jpg)|*.jpg"
        oSFD.Title = "Salvar gráfico."

        'Show the SaveFileDialog.
        If oSFD.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

          Dim Filename As String = oSFD.FileName

          'Export the image to the user-supplied Filename in JPEG format.
          Me.chartControl.ImageExporter.SaveToFile(Filename, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat)

          Me.chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat)

        End If

      Catch ex As Exception

        MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)

      End Try

    End Using

  End Sub

  ''' <summary>
  ''' The day spinner's handler is empty, so changing it alone does not rebuild the view. The value
  ''' is used at the next rebuild.
  ''' </summary>
  Private Sub nUDDias_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

  End Sub

  ''' <summary>
  ''' Forwards to the shared radio handler.
  ''' </summary>
  Private Sub optHoras_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
    optMinutos_CheckedChanged(sender, e)

  End Sub

  Private Sub optDias_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
    optMinutos_CheckedChanged(sender, e)
  End Sub

  Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles dtpDataFinal.CausesValidationChanged

  End Sub

  ''' <summary>
  ''' Prints one page inside the margins: fixed header text at the top, the chart in the middle and
  ''' fixed footer text at the bottom. The chart gets the height left after both text heights; for
  ''' example, a 900-unit margin height with a 23-unit header and footer leaves 854, starting 23
  ''' below the top margin.
  ''' </summary>
  Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

    Dim layoutRectangle As New System.Drawing.RectangleF(ev.MarginBounds.Left, _
     ev.MarginBounds.Top, _
     ev.MarginBounds.Width, _
     ev.MarginBounds.Height)


    Dim sHeader As String = "Custom Header"
    Dim sFooter As String = "Custom Footer"

    ' Fonte para desenhar texto no cabeçalho e rodapé
    Dim drawFont As New System.Drawing.Font("Arial", 15)

    Dim drawBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)

    ' Medidas do cabeçalho e rodapé:
    Dim headerSize As System.Drawing.SizeF = ev.Graphics.MeasureString(sHeader, drawFont)
    Dim footerSize As System.Drawing.SizeF = ev.Graphics.MeasureString(sFooter, drawFont)

    Dim headerRect As New System.Drawing.RectangleF(layoutRectangle.Left, layoutRectangle.Top, layoutRectangle.Width, _
                                                    headerSize.Height)

    ev.Graphics.DrawString(sHeader, drawFont, drawBrush, headerRect)

    Dim chartRect As New NRectangleF(layoutRectangle.Left, headerRect.Bottom, layoutRectangle.Width, _
                                     layoutRectangle.Height - headerSize.Height - footerSize.Height)

    ' Draws the chart document onto the printer Graphics inside chartRect, and is disposed after
    ' printing.
    Dim printView As System.IDisposable = New Nevron.Chart.View.NChartPrintView(chartControl.Document, ev.Graphics)

    CType(printView, Nevron.Chart.View.NChartPrintView).Print(chartRect)

    printView.Dispose()

    ' Define o retângulo área de desenho
    Dim footerRect As New System.Drawing.RectangleF(layoutRectangle.Left, _
                                                    layoutRectangle.Bottom - footerSize.Height, _
                                                    layoutRectangle.Width, footerSize.Height)

    ev.Graphics.DrawString(sFooter, drawFont, drawBrush, footerRect)

    drawFont.Dispose()
    drawBrush.Dispose()

  End Sub

  ''' <summary>
  ''' Shows page setup on m_PrintDocument's settings, stores the accepted choices back, and opens a
  ''' print preview, which raises PrintPage and so calls OnPrintPage. Cancel ends without a preview,
  ''' and errors are shown as their message.
  ''' </summary>
  Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click

    Try
      Using dlgSettings As New System.Windows.Forms.PageSetupDialog
      dlgSettings.PrinterSettings = m_PrintDocument.PrinterSettings
      dlgSettings.PageSettings = m_PrintDocument.DefaultPageSettings

      ' set the user options in the document settings
      If dlgSettings.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return

      m_PrintDocument.PrinterSettings = dlgSettings.PrinterSettings
      m_PrintDocument.DefaultPageSettings = dlgSettings.PageSettings

      Using ppd As New PrintPreviewDialog
      ppd.Document = m_PrintDocument
      ppd.ShowDialog()
      End Using
      End Using

    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try

  End Sub


End Class
