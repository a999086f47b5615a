' Displays a trend chart of three readings (PesoBruto, PesoLiquido, Temperatura) for the current
' equipment, read from the "_grafico" table of the history database named in gstructDadosTrend.
' New and Initialize build the chart, its three coloured Y axes and three line series once; Load
' fills the option lists through Sub_LoadControls. While logging, FunblnUpdateChartWCC201 appends
' one row per call and, outside scroll-bar mode, reloads that sequence through
' SubUpdateWCC201Chart and UpdateAxis; SubHistoricoWCC201Chart loads a stored sequence instead.
' The flags fblnControlChart and fblnCameFromScroll stop the date-picker handlers from rebuilding
' the paging window while code itself writes the pickers.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports System.ComponentModel
Imports Nevron.Presentation
Imports Nevron.Chart.View
Imports Nevron.Dom
Imports DAO
Imports System.Reflection

''' <summary>
''' The chart objects, axes and series live in fields so that every handler works on the same
''' instances built once in Initialize; the loaders only refill data and restyle them.
''' </summary>
Public Class frmWCC201_Chart

#Region "Define variáveis"

    ''' <summary>
    ''' Taken from chartControl.Charts(0) in Initialize and again in Sub_LoadControls; the paging
    ''' methods test it for Nothing before touching the X axis.
    ''' </summary>
    Dim m_Chart As NChart
    ''' <summary>
    ''' Axis for PesoBruto: the chart's PrimaryY axis, coloured red in Initialize and
    ''' AjusteScalaEixos.
    ''' </summary>
    Dim m_RedAxis As NAxis
    ''' <summary>
    ''' Axis for PesoLiquido: the chart's SecondaryY axis, hidden until ShowScale(True) makes it
    ''' visible.
    ''' </summary>
    Dim m_GreenAxis As NAxis
    ''' <summary>
    ''' Custom vertical axis added in Initialize for Temperatura; series reach it through its
    ''' AxisId.
    ''' </summary>
    Dim m_BlueAxis As NAxis
    Dim m_BrownAxis As NAxis
    Dim m_DateTimeScale As NDateTimeScaleConfigurator
    Dim dataBindingManager As Nevron.Chart.NDataBindingManager
    ''' <summary>
    ''' One series per reading, created in Initialize by CreateLineSeries in the order red, green,
    ''' blue, and refilled by both loaders from the same DataTable.
    ''' </summary>
    Dim NlineEntrada, NlineSaida1, NlineTemperatura, NlineSaida2 As NLineSeries
    ''' <summary>
    ''' The four date fields keep the last value of each picker; each picker's ValueChanged handler
    ''' stores it after the paging window has been rebuilt.
    ''' </summary>
    Dim dtDataInicial As Date
    Dim dtTimeInicial As Date
    Dim dtDataFinal As Date
    Dim dtTimeFinal As Date
    ''' <summary>
    ''' These two cursors only receive a snap mode in chartControl_MouseDown; the cursors placed on
    ''' axes are m_HorizontalAxisCursor and m_VerticalAxisCursor.
    ''' </summary>
    Dim horzAxisCursor As New NAxisCursor
    Dim vertAxisCursor As New NAxisCursor
    ''' <summary>
    ''' Created in Sub_LoadControls with OnValueChanged attached; ScrollBar_ValueChanged also reads
    ''' their values, so they must exist before the scroll bar is used, which Load guarantees.
    ''' </summary>
    Dim m_HorizontalAxisCursor As NAxisCursor
    Dim m_VerticalAxisCursor As NAxisCursor
    Dim m_DataCursorTool As NDataCursorTool
    Dim m_DataZoomTool As NDataZoomTool
    ''' <summary>
    ''' Set by UpdateCursorFromControls to the axes that currently carry the cursors; the tool combo
    ''' box and ResetAxesButton clear cursors through these fields, so they must be assigned first.
    ''' </summary>
    Dim primaryXAxis As NAxis
    Dim primaryYAxis As NAxis
    ''' <summary>
    ''' PrimaryX axis whose scroll bar events are hooked in Initialize; ScrollBar_ValueChanged reads
    ''' its scroll value as a date.
    ''' </summary>
    Dim axis As NAxis
    Dim axisY As NAxis
    ''' <summary>
    ''' True while code writes the date pickers (Load, UpdateAxis, SubHistoricoWCC201Chart), so
    ''' SubUpdateScalaTempoXFromDateTimePicker returns at once instead of rebuilding the paging view
    ''' from half-updated values.
    ''' </summary>
    Dim fblnControlChart As Boolean
    ''' <summary>
    ''' True only during ScrollBar_ValueChanged, where UpdatePreviewChart copies the scrolled window
    ''' into the pickers; it blocks the same feedback path as fblnControlChart.
    ''' </summary>
    Dim fblnCameFromScroll As Boolean
    ''' <summary>
    ''' Built in Initialize with OnPrintPage attached; NButton1 applies page setup to it and
    ''' previews it.
    ''' </summary>
    Dim m_PrintDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Per-series extremes filled at the end of SubHistoricoWCC201Chart from the loaded values;
    ''' they stay 0 until a history load succeeds.
    ''' </summary>
    Public fdbdMaxValueEntrada As Double = 0
    Public fdbdMinValueEntrada As Double = 0
    Public fdbdMaxValueSaida1 As Double = 0
    Public fdbdMinValueSaida1 As Double = 0
    Public fdbdMaxValueTAMB As Double = 0
    Public fdbdMinValueTAMB As Double = 0
    Public fdbdMaxValueSaida2 As Double = 0
    Public fdbdMinValueSaida2 As Double = 0
    ''' <summary>
    ''' Overall maximum and minimum of the six series extremes after sorting; ResetAxesButton uses
    ''' them as the PrimaryY range.
    ''' </summary>
    Public fdblValorMax As Double = 0
    Public fdblValorMin As Double = 0

#End Region 'Define variáveis.

#Region "Procedimento de inicialização"
    ''' <summary>
    ''' InitializeComponent must run before Initialize, which reads chartControl and the other
    ''' designer controls.
    ''' </summary>
    Public Sub New()
        'InicializeComponent
        InitializeComponent()
        '
        MdiParent = frmMain
        ' The form is made an MDI child of frmMain, and frmMain is shown so the child has a
        ' visible parent.
        frmMain.Show()

        ' Initialize runs before the tools below are created; they are first needed when
        ' InteractivityToolComboBox selects Data Zoom or Data Cursor, which happens only after
        ' Load.
        Initialize()
        'update time with current
        lblTimeInicial.Text = Format(System.DateTime.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(System.DateTime.Now, "HH:mm:ss")

        'create the tools
        m_DataCursorTool = New NDataCursorTool
        m_DataZoomTool = New NDataZoomTool
    End Sub

    ''' <summary>
    ''' Builds the chart once: render device, background, header label, plot placement, the three Y
    ''' axes with colour-matched scales, the three series, axis anchors, scroll-bar handlers and the
    ''' print document.
    ''' </summary>
    Public Sub Initialize()
        Dim lngIDEquipamento, lblnReturn As Integer
        Dim strNomeEquipamento As String
        '
        lngIDEquipamento = Nothing
        strNomeEquipamento = String.Empty
        '
        Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
        '[ Specify RenderingDevice used for rendering.
        chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDIPlus
        '] Specify RenderingDevice used for rendering.

        '[ Setup the background style of the chartControl
        chartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        '] Setup the background style of the chartControl

        ' [ Add header label
        Dim label As NLabel = chartControl.Labels.AddHeader("Trend")
        'Specify general label style
        label.TextStyle.TextFormat = TextFormat.XML
        label.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        label.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        label.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        label.TextStyle.ShadowStyle.Type = ShadowType.Solid
        label.TextStyle.ShadowStyle.Color = Color.White

        'Dock the label into the bottom right corner of the chart with 2 percent horizontal and 
        'vertical margins.
        label.ContentAlignment = ContentAlignment.BottomRight
        label.Location = New Nevron.GraphicsCore.NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        '
        m_Chart = chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))
        '
        ' [ Add axes
        m_RedAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False
        '] Add axes
        '[ Add series
        NlineEntrada = CreateLineSeries(Color.Red, Color.Red)
        ' Each series starts detached from PrimaryY; SubUpdateWCC201Chart and
        ' SubHistoricoWCC201Chart later attach each one to its own axis.
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        ' Series names equal the database column names used by FillFromDataTable and the legend
        ' texts in ShowSeriesChart.
        NlineEntrada.Name = "PesoBruto"


        NlineSaida1 = CreateLineSeries(Color.Green, Color.Green)
        NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida1.Name = "PesoLiquido"

        NlineTemperatura = CreateLineSeries(Color.Blue, Color.Blue)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' Temperatura is bound by the custom axis id, the only way to reach an axis that is not
        ' one of the standard ones.
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineTemperatura.Name = "Temperatura"
        '
        ' 
        Dim scale As New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
        scale.RulerStyle.BorderStyle.Color = Color.Red
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Red
        scale.MajorGridStyle.ShowAtWalls = New ChartWallType() _
        {ChartWallType.Back, ChartWallType.Left}
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)


        ' The variable is reused; the red axis keeps the configurator assigned above, and this new
        ' instance goes to the green axis.
        scale = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        scale.RulerStyle.BorderStyle.Color = Color.Green
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)
        '
        scale = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        scale.RulerStyle.BorderStyle.Color = Color.Blue
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
        '
        '
        UpdateAxisAnchors()

        chartControl.Refresh()
        '---
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        '] Add axes
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' OnPrintPage draws each page; NButton1_Click shows page setup and preview for this
        ' document.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage
    End Sub

    ''' <summary>
    ''' Reset reloads the selected history sequence, which rebuilds the paging window from the
    ''' data's first and last timestamps; the wait cursor covers the database read.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        Application.UseWaitCursor = True
        Call SubHistoricoWCC201Chart()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Shows the readings at the scrolled position: syncs legend and pickers with the new window,
    ''' then looks up the row whose text timestamp equals the scroll value.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim db As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing
        Try
            ' Set before UpdatePreviewChart writes the pickers, so their ValueChanged handlers
            ' skip SubUpdateScalaTempoXFromDateTimePicker and the scrolled window is not rebuilt
            ' from the pickers.
            fblnCameFromScroll = True
            Dim lngIDEquipamento As Integer
            Dim strNomeEquipamento As String
            Dim Data1 As Date

            lngIDEquipamento = Nothing
            strNomeEquipamento = String.Empty

            Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)

            ShowSeriesChart()
            UpdatePreviewChart()

            ' The date axis works in OLE automation dates: the whole part counts days and the
            ' fraction is the time of day, so a fraction of .5 is noon.
            Data1 = Date.FromOADate(axis.ScrollBar.Value)

            'access data               
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend, Missing.Value, Missing.Value, Missing.Value)
            ' A row is found only when its date_Time_Text, written as dtAgora.ToString by
            ' FunblnUpdateChartWCC201 or copied by Sub_CheckFieldDate_Time_Text, equals
            ' Data1.ToString character for character, within the sequence chosen in
            ' gstructDadosTrend.
            Dim strSQL As Object = "SELECT * FROM [" & strNomeEquipamento & "_grafico] WHERE Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " AND date_Time_Text = '" & CStr(Data1.ToString) & "'" & ";"
            rs = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset, Missing.Value, Missing.Value)
            ' Index 3 is "Scroll Bar" in the list built by Sub_LoadControls; in any other mode, or
            ' when no row matches, the value boxes keep what they showed before.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                If Not rs.EOF Then

                    If chkPesoBruto.Checked Then
                        txtEntrada.Text = CStr(rs.Fields("PesoBruto").Value)
                    Else
                        txtEntrada.Text = String.Empty
                    End If
                    If chkPesoLiquido.Checked Then
                        txtSaida1.Text = CStr(rs.Fields("PesoLiquido").Value)
                    Else
                        txtSaida1.Text = String.Empty
                    End If
                    If chkTemp.Checked Then
                        txtTemp.Text = CStr(rs.Fields("Temperatura").Value)
                    Else
                        txtTemp.Text = String.Empty
                    End If

                    txtAxisX.Text = Data1.ToString
                End If

            End If

            ' Same cursor readout as OnValueChanged: the X cursor value is shown as a date, the Y
            ' value rounded to 3 decimals.
            XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

            fblnCameFromScroll = False
        Catch exp As Exception
            fblnCameFromScroll = False
        Finally
            Call SubFechaHistorico(rs, db)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current X paging window back into the date and time pickers, the labels, the
    ''' duration box and the unit radio buttons.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        '
        Try
            '
            Dim axis As NDateTimeAxisPagingView
            ' If the X paging view is not a date-time view, axis becomes Nothing, the next line
            ' throws and the empty Catch leaves every control unchanged.
            axis = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)

            Dim startDate As Date = axis.Begin
            '
            dtpDataInicial.Value = axis.Begin
            dtpTimeInicial.Value = axis.Begin

            ' End of window is Begin plus the view length; date and time pickers receive the same
            ' DateTime and each shows only its own part.
            Dim pagingViewTimeSpan As New TimeSpan(axis.Length.Ticks)
            dtpDataFinal.Value = axis.Begin + pagingViewTimeSpan
            dtpTimeFinal.Value = axis.Begin + pagingViewTimeSpan
            ' Whole days of the span count as hours, so 1 day 0:30 appears as 24:30.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            '
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim SpanTime As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            ' The largest non-zero unit picks the radio button: 1 day 3 h gives optDias with 1, 2
            ' h 40 min gives optHoras with 2. Days are capped at nUDDias.Maximum so the assignment
            ' cannot go out of range. Changing a radio or up-down raises its handler, which calls
            ' SubUpdateScalaTempoX.
            If Math.Abs(SpanTime.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(SpanTime.Days, nUDDias.Maximum)
            ElseIf Math.Abs(SpanTime.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = SpanTime.Hours
            ElseIf Math.Abs(SpanTime.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = SpanTime.Minutes
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds a paging window of the length chosen by the radio buttons and up-downs, ending at the
    ''' end date and time from the pickers, then writes the window back into the pickers.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            ' [ Initialize paging view
            Dim dtFinal As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, _
                                    dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtInicial As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, _
                                    dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim tsTimeInicialXFinal As TimeSpan


            tsTimeInicialXFinal = dtFinal - dtInicial
            ' Nothing is done while the pickers describe an empty or reversed range, or before the
            ' chart exists; after Load all pickers hold the same moment, so early events stop
            ' here.
            If tsTimeInicialXFinal.TotalSeconds <= 0 Or m_Chart Is Nothing Then Exit Sub

            Dim pagingView As NDateTimeAxisPagingView
            Dim axisTimeSpan As TimeSpan

            ' Example: end 10:00 with optHoras and 2 gives a view beginning 08:00 spanning 2
            ' hours; with optMinutos and 15 it begins 09:45.
            If optMinutos.Checked Then
                axisTimeSpan = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                pagingView = New NDateTimeAxisPagingView(dtFinal - axisTimeSpan, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                pagingView.Enabled = True
            ElseIf optHoras.Checked Then
                axisTimeSpan = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                pagingView = New NDateTimeAxisPagingView(dtFinal - axisTimeSpan, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                pagingView.Enabled = True
            Else
                axisTimeSpan = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                pagingView = New NDateTimeAxisPagingView(dtFinal - axisTimeSpan, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                pagingView.Enabled = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            '
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            Dim startDate As Date = pagingView.Begin
            '
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin

            Dim pagingViewTimeSpan As New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + pagingViewTimeSpan
            dtpTimeFinal.Value = pagingView.Begin + pagingViewTimeSpan
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            '
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            ' [ Refresh the chart
            chartControl.Refresh()

        Catch ex As Exception
            ' Any failure while building the view ends in a generic message and leaves the chart
            ' with its previous view.
            MsgBox("Internal error!", vbCritical)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the paging window from what the user typed in the pickers; unlike
    ''' SubUpdateScalaTempoX, the window starts at the start picker and its length comes from the
    ''' picker span.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        '
        Try

            ' Code that writes the pickers itself sets one of these flags, so those programmatic
            ' changes never come back here.
            If fblnControlChart Or fblnCameFromScroll Then Exit Sub
            Dim pagingView As NDateTimeAxisPagingView
            '
            Dim dtFinal As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, _
                                    dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtInicial As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, _
                                    dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim tsTimeInicialXFinal As TimeSpan

            tsTimeInicialXFinal = dtFinal - dtInicial
            ' A negative span warns the user; a zero span, such as identical pickers, exits
            ' silently without changing the view.
            If tsTimeInicialXFinal.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", vbExclamation)
                Exit Sub
            End If
            If tsTimeInicialXFinal.TotalSeconds = 0 Then Exit Sub

            ' Only the largest whole unit of the span is used, counted from the start. For
            ' example, 2 h 40 min gives a 2-hour view and 1 day 20 h gives a 1-day view. A span
            ' under one minute gets a window of its seconds.
            If tsTimeInicialXFinal.Days > 0 Then

                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(tsTimeInicialXFinal.Days)), NDateTimeUnit.Day))
                pagingView.Enabled = True
            ElseIf tsTimeInicialXFinal.Hours > 0 Then

                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(tsTimeInicialXFinal.Hours)), NDateTimeUnit.Hour))
                pagingView.Enabled = True

            ElseIf tsTimeInicialXFinal.Minutes > 0 Then

                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(tsTimeInicialXFinal.Minutes)), NDateTimeUnit.Minute))
                pagingView.Enabled = True

            Else

                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(tsTimeInicialXFinal.Seconds)), NDateTimeUnit.Second))
                pagingView.Enabled = True

            End If

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            '
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
            ' Example: start 08:00:00 and end 10:30:15 gives "02:30:15" in the duration box,
            ' though the window itself is only 2 hours.
            MaskedTextBox1.Text = Format(Fix((dtFinal - dtInicial).TotalHours), "00") & ":" & Format((dtFinal - dtInicial).Minutes, "00") & ":" & Format((dtFinal - dtInicial).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim SpanTime As TimeSpan = tsTimeInicialXFinal

            ' The radio buttons and up-downs follow the span; when one actually changes, its
            ' handler calls SubUpdateScalaTempoX, which re-anchors the window so it ends at the
            ' end pickers.
            If Math.Abs(SpanTime.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = SpanTime.Days
            ElseIf Math.Abs(SpanTime.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = SpanTime.Hours
            ElseIf Math.Abs(SpanTime.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = SpanTime.Minutes
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' Docks the red, green and blue axes into the FrontLeft zone so the visible ones line up on
    ''' the left of the plot.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        '
        Try
            Dim lngIDEquipamento As Integer
            Dim strNomeEquipamento As String
            '
            lngIDEquipamento = Nothing
            strNomeEquipamento = String.Empty


            Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)

            ' [ Anchor all axes to the front left dock zone
            m_RedAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)


            ' ] Anchor all axes to the front left dock zone

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try
        '

    End Sub

    ''' <summary>
    ''' Rebuilds the legend and series visibility from the three check boxes; called after each data
    ''' load and after each scroll.
    ''' </summary>
    Private Sub ShowSeriesChart()
        '
        Try
            Dim lngIDEquipamento As Integer
            Dim strNomeEquipamento As String
            '
            lngIDEquipamento = Nothing
            strNomeEquipamento = String.Empty

            Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)

            Dim legend As NLegend = chartControl.Legends(0)
            legend.Visible = True
            ' Manual mode drops the automatic series entries; clearing first keeps repeated calls
            ' from adding duplicates.
            legend.Mode = LegendMode.Manual
            legend.Data.Items.Clear()


            ' Each checked pen gets a 3-pixel line item in its series colour and a visible series;
            ' each unchecked pen hides its series and blanks its value box.
            If chkPesoBruto.Checked Then
                NlineEntrada.Visible = True

                Dim item As New NLegendItemCellData With {.Text = "PesoBruto", .MarkShape = Nevron.Chart.LegendMarkShape.Line}
                With item
                    With .MarkLineStyle

                        .Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                        .Color = Color.Red

                    End With
                End With
                legend.Data.Items.Add(item)
            Else
                NlineEntrada.Visible = False
                txtEntrada.Text = String.Empty

            End If

            If chkPesoLiquido.Checked Then


                Dim item As New NLegendItemCellData With {.Text = "PesoLiquido", .MarkShape = Nevron.Chart.LegendMarkShape.Line}
                With item
                    With .MarkLineStyle

                        .Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                        .Color = Color.Green

                    End With
                End With
                legend.Data.Items.Add(item)
                NlineSaida1.Visible = True
            Else
                NlineSaida1.Visible = False
                txtSaida1.Text = String.Empty
            End If

            If chkTemp.Checked Then

                Dim item As New NLegendItemCellData With {.Text = "Temperatura", .MarkShape = Nevron.Chart.LegendMarkShape.Line}
                With item
                    With .MarkLineStyle

                        .Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                        .Color = Color.Blue

                    End With
                End With
                legend.Data.Items.Add(item)
                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If

            ' Legend items appear in the fixed order red, green, blue for whichever pens are
            ' checked.
            chartControl.Refresh()


        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the X paging window from loaded data: the window has the length chosen by the radio
    ''' buttons and ends at the last sample, then the pickers, labels and duration box are updated
    ''' to match.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As System.Data.DataTable = Nothing)
        '
        Dim lngIDEquipamento As Integer
        Dim strNomeEquipamento As String
        '
        lngIDEquipamento = Nothing
        strNomeEquipamento = String.Empty

        ' Rows are ordered by IndexTotal, so row 0 holds the first sample and the last row the
        ' newest; an empty table makes Rows(-1) throw IndexOutOfRangeException, which is swallowed
        ' and leaves the old view.
        If Not m_Chart Is Nothing Then
            Try
                Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
                Dim dataFinal As Date = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time"))
                Dim dataInicial As Date = CDate(pDT_Inicial.Rows(0)("Date_Time"))

                Dim TimeInicialXFinal As TimeSpan = CType(dataFinal - dataInicial, TimeSpan)

                ' [ Update the paging view
                Dim pagingView As NDateTimeAxisPagingView
                Dim axisTimeSpan As TimeSpan

                ' Example: newest sample 10:34:02 with optMinutos and 15 gives a view from
                ' 10:19:02 to 10:34:02.
                If optMinutos.Checked Then
                    axisTimeSpan = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                    pagingView = New NDateTimeAxisPagingView(dataFinal - axisTimeSpan, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))

                ElseIf optHoras.Checked Then
                    axisTimeSpan = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                    pagingView = New NDateTimeAxisPagingView(dataFinal - axisTimeSpan, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                Else
                    axisTimeSpan = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                    pagingView = New NDateTimeAxisPagingView(dataFinal - axisTimeSpan, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                End If

                pagingView.Enabled = True
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                '
                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
                ' [ Update the chart
                fblnControlChart = True

                lblTimeInicial.Text = Format(dataFinal - axisTimeSpan, "HH:mm:ss")
                dtpTimeInicial.Value = CType(dataFinal - axisTimeSpan, DateTime)
                dtpDataInicial.Value = CType(dataFinal - axisTimeSpan, DateTime)

                Dim dtInicial = CType(dataFinal - axisTimeSpan, DateTime)

                lblTimeFinal.Text = Format(dataFinal, "HH:mm:ss")
                dtpTimeFinal.Value = dataFinal
                dtpDataFinal.Value = dataFinal
                ' Whole days count as hours, so 09:34:02 to 10:34:02 shows as 01:00:00 and a
                ' window of 1 day 1 hour as 25:00:00.
                MaskedTextBox1.Text = Format(Fix((dataFinal - dtInicial).TotalHours), "00") & ":" & Format((dataFinal - dtInicial).Minutes, "00") & ":" & Format((dataFinal - dtInicial).Seconds, "00")
                fblnControlChart = False

                chartControl.Refresh()
            Catch exp As IndexOutOfRangeException
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Logs one sample: reads the last row of the equipment's "_grafico" table, appends a row with
    ''' the next keys and the three current readings, refreshes the chart, then passes one pending
    ''' form request to frmMain. Returns True on success; on any error the handler closes the
    ''' database objects and the function returns False.
    ''' </summary>
    Public Function FunblnUpdateChartWCC201(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim lngIDEquipamento, lngSequenciaPacote, lngIndexDataDetail, lngIndexTotal As Integer
        Dim strNomeEquipamento, strQueryDB, strPathFile, strMsg As String
        Dim sngValorEntryPoint As Single
        Dim PrecisionPress As Boolean
        Dim lblnExistsSequence As Boolean
        '
        lngIDEquipamento = Nothing
        lngIndexTotal = Nothing
        lngSequenciaPacote = Nothing
        lngIndexDataDetail = Nothing
        strNomeEquipamento = Nothing
        strQueryDB = Nothing
        strMsg = Nothing
        sngValorEntryPoint = Nothing
        PrecisionPress = Nothing
        lblnExistsSequence = Nothing
        '
        On Error GoTo ErrorHandler
        '
        lngIDEquipamento = Nothing
        Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
        '
        lngIndexTotal = Nothing
        lngSequenciaPacote = Nothing
        lngIndexDataDetail = Nothing

        Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend, Missing.Value, Missing.Value, Missing.Value)
        strQueryDB = "SELECT * FROM [" & strNomeEquipamento & "_grafico] ORDER BY IndexTotal ASC;"
        Dim rs As DAO.Recordset
        rs = db.OpenRecordset(strQueryDB, DAO.RecordsetTypeEnum.dbOpenDynaset, Missing.Value, Missing.Value)
        ' The newest row is the last one by IndexTotal; example: IndexTotal 120, Index 57,
        ' Sequencia 2 gives a new row with 121, 58 and 2. An empty table starts at 1, 1 and 1.
        If Not rs.EOF Then
            rs.MoveLast()

            lngIndexTotal = rs.Fields("IndexTotal").Value
            lngIndexDataDetail = rs.Fields("Index").Value
            lngSequenciaPacote = rs.Fields("Sequencia").Value
            lngIndexDataDetail = lngIndexDataDetail + 1
            lngIndexTotal = lngIndexTotal + 1
            '
        Else
            lngIndexTotal = 1
            lngIndexDataDetail = 1
            lngSequenciaPacote = 1
        End If

        'verifica se o índice é maior que o limite
        If lngIndexDataDetail = 32768 Then
            lngSequenciaPacote = lngSequenciaPacote + 1
            lngIndexDataDetail = 1
        End If

        ' AddNew buffers the new row; nothing reaches the table until Update below.
        rs.AddNew()
        rs.Fields("Sequencia").Value = lngSequenciaPacote
        rs.Fields("Index").Value = lngIndexDataDetail
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = lngIndexTotal
        '
        If pblnErrorLeitura Then
            rs.Fields("PesoBruto").Value = 0
            rs.Fields("PesoLiquido").Value = 0
            rs.Fields("Temperatura").Value = 0
        Else
            '
            strQueryDB = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Mnemonico = 'PBRU' ;"
            sngValorEntryPoint = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQueryDB, "Mnemonico")
            '
            rs.Fields("PesoBruto").Value = sngValorEntryPoint
            '
            If chkPesoBruto.Checked Then
                txtEntrada.Text = CStr(sngValorEntryPoint)
            Else
                txtEntrada.Text = String.Empty
            End If

            strQueryDB = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Mnemonico = 'PLIQU' ;"
            sngValorEntryPoint = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQueryDB, "Mnemonico")
            '
            rs.Fields("PesoLiquido").Value = sngValorEntryPoint
            '
            If chkPesoLiquido.Checked Then
                txtSaida1.Text = CStr(sngValorEntryPoint)
            Else
                txtSaida1.Text = String.Empty
            End If

            strQueryDB = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Mnemonico = 'TAMB' ;"
            sngValorEntryPoint = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQueryDB, "Mnemonico")
            '
            rs.Fields("Temperatura").Value = sngValorEntryPoint
            If chkTemp.Checked Then
                txtTemp.Text = CStr(sngValorEntryPoint)
            Else
                txtTemp.Text = String.Empty
            End If

        End If
        '
        Dim dtAgora As Date = System.DateTime.Now
        rs.Fields("Date_Time").Value = dtAgora
        rs.Fields("date_Time_Text").Value = dtAgora.ToString
        rs.Fields("Tipo_Equip").Value = lngIDEquipamento
        rs.Update()
        ' The DAO objects are closed before the chart reload, which opens its own OLE DB
        ' connection to the same file.
        rs.Close()
        db.Close()


        ' [ Allow zooming and scrolling in the X direction
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False

            Call SubUpdateWCC201Chart(lngSequenciaPacote)
        End If


        ' ] Allow zooming and scrolling in the X direction

        'Tira a mensagem sobre acessar informações do banco de dados
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False

            frmMain.tmrFormShow.Interval = 1 '1 = Form gràfico
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False

            frmMain.tmrFormShow.Interval = 2 '2 = Form Montitoração
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = False

            frmMain.tmrFormShow.Interval = 3 '3 = Form ConfiguraçãoWUI211
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False

            frmMain.tmrFormShow.Interval = 4 '4 = Form Test Comm
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False

            frmMain.tmrFormShow.Interval = 5 '5 = Form Monitora Alarme
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = False

            frmMain.tmrFormShow.Interval = 6 '6 = Form WMP511
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC711 = True Then
            gblnShowfrmConfigWUC711 = False

            frmMain.tmrFormShow.Interval = 7 '7 = Form Config WUC711
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC711_Dwl_Up = True Then
            gblnShowfrmWUC711_Dwl_Up = False

            frmMain.tmrFormShow.Interval = 8 '8 = Form DownLoad & UpLoad
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUI101 = True Then
            gblnShowfrmMonitoraAlarmeWUI101 = False

            frmMain.tmrFormShow.Interval = 10 '10 = Form UI101_MonitoraAlarmes
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI101 = True Then
            gblnShowfrmConfigWUI101 = False

            frmMain.tmrFormShow.Interval = 11 '11 = frmConfigWUI101
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC401 = True Then
            gblnShowfrmConfigWUC401 = False

            frmMain.tmrFormShow.Interval = 12 '12 = frmConfigWUC401
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False

            frmMain.tmrFormShow.Interval = 17 '17 = frmConfigI200
            frmMain.tmrFormShow.Enabled = True
        End If

        ' Success path; the label below is reached only through On Error.
        FunblnUpdateChartWCC201 = True
        Exit Function
        '
ErrorHandler:
        Call SubFechaHistorico(rs, db)
    End Function

    ''' <summary>
    ''' Closes the recordset and then the database, each in its own Try so a failure closing one,
    ''' for example closing an already closed recordset, still lets the other close; Nothing
    ''' arguments are skipped.
    ''' </summary>
    Private Sub SubFechaHistorico(ByVal rs As DAO.Recordset, ByVal db As DAO.Database)
        Try
            If rs IsNot Nothing Then rs.Close()
        Catch ex As Exception
        End Try
        Try
            If db IsNot Nothing Then db.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the main menu and toolbar state, clears the history path so cmdIniciar asks for a
    ''' file again, and closes frmHistorico if it is open.
    ''' </summary>
    Private Sub frmWCC201_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If

    End Sub

    ''' <summary>
    ''' Loads every row of one sequence, in IndexTotal order, into the three series, restyles the
    ''' axes and series, then pages the X axis to the newest sample through UpdateAxis.
    ''' </summary>
    Public Sub SubUpdateWCC201Chart(ByVal pintSequence As Integer)

        '
        Try
            Dim lngIDEquipamento As Integer
            Dim strNomeEquipamento As String
            '
            lngIDEquipamento = Nothing
            strNomeEquipamento = String.Empty

            Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
            Dim olecon As New System.Data.OleDb.OleDbConnection
            Dim olecmd As New System.Data.OleDb.OleDbCommand
            Dim AdaptadorOLE As New System.Data.OleDb.OleDbDataAdapter
            olecon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            olecmd.Connection = olecon
            ' The table name is built from the equipment name; the sequence number is passed as a
            ' parameter.
            olecmd.CommandText = "Select * From [" & strNomeEquipamento & "_Grafico] " _
                & "WHERE Sequencia = ?" _
                & " ORDER BY IndexTotal ASC ;"
            ' OLE DB parameters are matched by position to the ? marks, so the name given here is
            ' not used for matching.
            olecmd.Parameters.AddWithValue("@Sequencia", pintSequence)

            AdaptadorOLE.SelectCommand = olecmd
            Dim objDT_Ole As New System.Data.DataTable
            ' Fill opens and closes the connection itself when it is closed, so no explicit Open
            ' is needed.
            AdaptadorOLE.Fill(objDT_Ole)
            '
            '
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(objDT_Ole, "PesoBruto")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(objDT_Ole, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(objDT_Ole, "PesoLiquido")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(objDT_Ole, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(objDT_Ole, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(objDT_Ole, "Date_Time")

            ' AjusteScalaEixos replaces the three Y scale configurators with new ones that add the
            ' "#0.##" label format.
            Call Me.AjusteScalaEixos()


            Dim dateTimeConfig As New NDateTimeScaleConfigurator
            ' Turned off so the fixed "dd/MM/yy HH:mm:ss" pattern is used for every label.
            dateTimeConfig.EnableUnitSensitiveFormatting = False
            dateTimeConfig.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With dateTimeConfig
                .LabelStyle.Angle = New NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
                ' With tick rounding off the X axis ends at the first and last sample instead of
                ' stretching to the next tick.
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With


            ' [ Set the configurator to the X axis
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeConfig


            '--

            'mostrar apenas o valor
            Call MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)
            'mostrar apenas o valor
            Call MostrarMarcador_Valor(NlineSaida1, False, False)
            ' PesoLiquido is moved off PrimaryY onto SecondaryY; Temperatura is moved onto the
            ' custom blue axis. ShowScale may add both back to PrimaryY below.
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)

            'mostrar apenas o valor
            Call MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
            '--

            UpdateAxis(objDT_Ole)

            ShowSeriesChart()

            ' ShowScale runs last because it overrides the PrimaryY binding just made, based on
            ' the check box.
            ShowScale(chkShowScale.Checked)

            chartControl.Refresh()

            olecon.Dispose()
            olecmd.Dispose()
            AdaptadorOLE.Dispose()
            objDT_Ole.Dispose()
        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' With pblnShow True the green and blue axes are visible and their series stay only on their
    ''' own axes; with False those axes hide and both series are also attached to PrimaryY, so the
    ''' red scale's range covers them.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        '
        Try
            Dim lngIDEquipamento As Integer
            Dim strNomeEquipamento As String
            Dim Bitmask As Single
            '
            lngIDEquipamento = Nothing
            strNomeEquipamento = String.Empty
            Bitmask = Nothing

            Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)

            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow

            If pblnShow Then
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Else
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
            End If

        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the history sequence chosen in gstructDadosTrend into the series, sets a paging window
    ''' sized to the data span, then makes sure the text timestamp column exists and computes the
    ''' per-series and overall extremes used by ResetAxesButton.
    ''' </summary>
    Public Sub SubHistoricoWCC201Chart()
        '
        Dim lngIDEquipamento As Integer
        Dim strNomeEquipamento As String
        '
        Try

            '
            lngIDEquipamento = Nothing
            strNomeEquipamento = String.Empty

            Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
            '
            fblnControlChart = True
            Dim olecon As New System.Data.OleDb.OleDbConnection
            Dim olecmd As New System.Data.OleDb.OleDbCommand
            Dim AdaptadorOLE As New System.Data.OleDb.OleDbDataAdapter
            olecon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            olecmd.Connection = olecon
            olecmd.CommandText = "Select * From [" & strNomeEquipamento & "_Grafico] " _
                & " Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            olecmd.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            AdaptadorOLE.SelectCommand = olecmd
            Dim objDT_Ole As New System.Data.DataTable
            AdaptadorOLE.Fill(objDT_Ole)

            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(objDT_Ole, "PesoBruto")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(objDT_Ole, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(objDT_Ole, "PesoLiquido")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(objDT_Ole, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(objDT_Ole, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(objDT_Ole, "Date_Time")
            '
            '

            Call Me.AjusteScalaEixos()

            'Formatar o eixo X para mostrar data/hora.
            'Mostrar horas minutos e segundo.
            Dim dateTimeConfig As New NDateTimeScaleConfigurator
            dateTimeConfig.EnableUnitSensitiveFormatting = False
            dateTimeConfig.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeConfig.LabelStyle.Angle = New NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
            dateTimeConfig.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

            ' [ Set the configurator to the X axis
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeConfig
            ' ] Set the configurator to the X axis

            '--

            'mostrar apenas o valor
            Call MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)
            'mostrar apenas o valor
            Call MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)

            'mostrar apenas o valor
            Call MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
            '--
            If m_Chart Is Nothing Then Exit Sub

            ' [ Update the paging view
            Dim dtFinal As Date = CDate(objDT_Ole.Rows(objDT_Ole.Rows.Count - 1)("Date_Time"))
            Dim dtInicial As Date = CDate(objDT_Ole.Rows(0)("Date_Time"))

            Dim tsTimeInicialXFinal As TimeSpan = CType(dtFinal - dtInicial, TimeSpan)

            Dim pagingView As NDateTimeAxisPagingView
            Dim axisTimeSpan As TimeSpan

            ' The window starts at the first sample and spans the largest whole unit of the data
            ' span, with a small step near one twentieth of it. Example: 08:00 to 14:30 gives a
            ' 6-hour window and a step of Fix(360/20) = 18 minutes; a 2-day span gives a step of 2
            ' hours.
            If tsTimeInicialXFinal.Days > 0 Then
                axisTimeSpan = New TimeSpan(0, CInt(tsTimeInicialXFinal.Days), 0)
                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(tsTimeInicialXFinal.Days)), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan(CType(Fix((tsTimeInicialXFinal.Days * 24) / 20), Long), NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf tsTimeInicialXFinal.Hours > 0 Then
                axisTimeSpan = New TimeSpan(0, CInt(tsTimeInicialXFinal.Hours), 0)
                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(tsTimeInicialXFinal.Hours)), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(CType(Fix((tsTimeInicialXFinal.Hours * 60) / 20), Long), NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf tsTimeInicialXFinal.Minutes > 0 Then
                axisTimeSpan = New TimeSpan(0, CInt(tsTimeInicialXFinal.Minutes), 0)
                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(tsTimeInicialXFinal.Minutes)), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(CType(Fix((tsTimeInicialXFinal.Minutes * 60) / 20), Long), NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            '
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            ' The pickers and labels show the whole data range, first sample to last, not just the
            ' window.
            lblTimeInicial.Text = Format(dtInicial, "HH:mm:ss")
            dtpTimeInicial.Value = dtInicial
            dtpDataInicial.Value = dtInicial


            ' dtFinal minus the full span is dtInicial again, so the duration box shows the whole
            ' data span: 08:00 to 14:30 gives "06:30:00" even though the window is 6 hours.
            Dim dtInicial2 As Date = CType(dtFinal - tsTimeInicialXFinal, DateTime)

            lblTimeFinal.Text = Format(dtFinal, "HH:mm:ss")
            dtpTimeFinal.Value = dtFinal
            dtpDataFinal.Value = dtFinal
            MaskedTextBox1.Text = Format(Fix((dtFinal - dtInicial2).TotalHours), "00") & ":" & Format((dtFinal - dtInicial2).Minutes, "00") & ":" & Format((dtFinal - dtInicial2).Seconds, "00")
            ' [ Refresh the chart
            ShowSeriesChart()
            chartControl.Refresh()

            olecon.Dispose()
            olecmd.Dispose()
            AdaptadorOLE.Dispose()
            objDT_Ole.Dispose()

            fblnControlChart = False

            ' Runs after the OLE DB objects are disposed because it opens the same file through
            ' DAO.
            Sub_CheckFieldDate_Time_Text()

            ' FindMaxValue and FindMinValue give positions that are then read through Item,
            ' yielding the largest and smallest value of each series.
            fdbdMaxValueEntrada = NlineEntrada.Values.Item(NlineEntrada.Values.FindMaxValue)
            fdbdMinValueEntrada = NlineEntrada.Values.Item(NlineEntrada.Values.FindMinValue)

            fdbdMaxValueSaida1 = NlineSaida1.Values.Item(NlineSaida1.Values.FindMaxValue)
            fdbdMinValueSaida1 = NlineSaida1.Values.Item(NlineSaida1.Values.FindMinValue)

            'TAMB
            fdbdMaxValueTAMB = NlineTemperatura.Values.Item(NlineTemperatura.Values.FindMaxValue)
            fdbdMinValueTAMB = NlineTemperatura.Values.Item(NlineTemperatura.Values.FindMinValue)

            'fazer ordenação pelo insertion sort
            Dim intNumeroElementos As Integer = 0



            ' New Integer(5) has upper bound 5, so it holds the six extremes at indexes 0 to 5.
            intNumeroElementos = 5
            Dim arrV As Array = New Integer(intNumeroElementos) {}

            ' CInt rounds to the nearest whole number, with halves going to the even one: 12.5
            ' becomes 12 and 13.5 becomes 14.
            arrV.SetValue(CInt(fdbdMaxValueEntrada), 0)

            arrV.SetValue(CInt(fdbdMaxValueSaida1), 1)
            '
            arrV.SetValue(CInt(fdbdMaxValueTAMB), 2)

            arrV.SetValue(CInt(fdbdMinValueTAMB), 3)

            arrV.SetValue(CInt(fdbdMinValueEntrada), 4)

            arrV.SetValue(CInt(fdbdMinValueSaida1), 5)

            ' After the ascending sort index 0 holds the smallest extreme and index 5 the largest,
            ' which become the overall minimum and maximum.
            ordenacaoPorInsercao(arrV)

            fdblValorMax = arrV(intNumeroElementos)
            fdblValorMin = arrV(0)
        Catch ex_IndexOutOfRangeException As IndexOutOfRangeException

            fblnControlChart = False

        Catch ex As Exception
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Ascending insertion sort in place: each element is lifted out, larger elements to its left
    ''' shift one slot right, and it drops into the gap. Example: [5,2,9] becomes [5,5,9] while 2 is
    ''' held, then [2,5,9]; 9 needs no shift.
    ''' </summary>
    Private Sub ordenacaoPorInsercao(ByRef arr As System.Array)
        '
        Dim tmp As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        '
        For i = 1 To arr.Length - 1
            tmp = arr.GetValue(i)
            j = i - 1

            ' AndAlso stops the comparison once j reaches -1, so index -1 is never read.
            While j >= 0 AndAlso CInt(arr.GetValue(j)) > tmp
                arr.SetValue(arr.GetValue(j), j + 1)
                j = j - 1
            End While

            arr.SetValue(tmp, j + 1)
        Next

    End Sub

#End Region 'Procedimento de inicialização.

#Region "Cria ou ajusta a escala do eixo das unidades de engenharia"

    ''' <summary>
    ''' Gives the three Y axes fresh colour-matched scale configurators that replace those set in
    ''' Initialize and label values with "#0.##", so 7 shows as "7" and 3.456 as "3.46".
    ''' </summary>
    Private Sub AjusteScalaEixos()
        '
        Dim lngIDEquipamento As Integer
        Dim strNomeEquipamento As String
        '
        lngIDEquipamento = Nothing
        strNomeEquipamento = String.Empty

        Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)

        '[ Red AXIS
        Dim scale As New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
        scale.RulerStyle.BorderStyle.Color = Color.Red
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Red
        scale.MajorGridStyle.ShowAtWalls = New ChartWallType() _
        {ChartWallType.Back, ChartWallType.Left}
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        ']
        '[GREEN AXIS 
        scale = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        scale.RulerStyle.BorderStyle.Color = Color.Green
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        ']
        '[ BLUE AXIS
        scale = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        scale.RulerStyle.BorderStyle.Color = Color.Blue
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        ']

    End Sub

#End Region 'Cria ou ajusta a escala do eixo das unidades de engenharia.

#Region "Update DateTime Scale"
    ' Updates the DateTime scale configurator
    Private Sub UpdateDateTimeScale()
        ' When a date-time configurator is held, the automatic units are limited to second,
        ' minute, hour and day and unit-sensitive label formatting is turned on.
        If Not m_DateTimeScale Is Nothing Then
            Dim list As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})

            ' build array from the list
            Dim AutoDateTimeUnits(list.Count - 1) As NDateTimeUnit
            Dim i As Integer
            For i = 0 To AutoDateTimeUnits.Length - 1
                Try
                    AutoDateTimeUnits(i) = CType(list(i), Nevron.NDateTimeUnit)

                Catch ex As Exception
                End Try
            Next

            m_DateTimeScale.EnableUnitSensitiveFormatting = True
            m_DateTimeScale.AutoDateTimeUnits = AutoDateTimeUnits
            m_Chart.Refresh()
        End If
    End Sub
#End Region ' Update DateTime Scale

#Region "LINEA"
    ''' <summary>
    ''' Adds a line series to m_Chart positioned by X values, with border, markers and value labels
    ''' in the given colour; the loaders later hide the markers and labels.
    ''' </summary>
    Private Function CreateLineSeries(ByVal LightColor As Color, ByVal DarkColor As Color) As NLineSeries
        Dim sLine As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' X values must be used so the dates filled from Date_Time place each point on the time
        ' axis; otherwise points would be spaced by their index.
        sLine.UseXValues = True
        ' Update the default border color for the lines
        sLine.BorderStyle.Color = DarkColor
        'colocar valor
        'SINGLE PLOSSIBLE FORMAT VALUES: <id> - unique point ID; <value> - the point value; 
        '<label> - the label text; <percent> - the point percentage; <percent_x_op> - the point percentage by X operation; 
        'used for the FormatValue() method to format a given numeric value; <x_id> - unique point ID for the X value; 
        '<x_value> - the point X value; <cumulative_percent> - the point cumulative percentage.

        sLine.DataLabelStyle.Format = "<value> <label>"
        'new color
        sLine.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        sLine.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0.0F, NGraphicsUnit.Pixel)
        sLine.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        '  
        sLine.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        sLine.DataLabelStyle.Visible = True
        ' [ Specify that the line series will inflate its margins when displayd on the primary Y axis.
        'While the primary Y axis is set to range view mode, it will use this information 
        'to expand the axis range to prevent the lines sticking to its borders. 

        sLine.InflateMargins = True
        sLine.MarkerStyle.Visible = True
        sLine.MarkerStyle.BorderStyle.Color = DarkColor
        sLine.MarkerStyle.FillStyle = New NColorFillStyle(DarkColor)
        sLine.MarkerStyle.PointShape = PointShape.Cylinder
        sLine.MarkerStyle.Width = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        sLine.MarkerStyle.Height = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        '] Specify that the line series will inflate its margins when displayd on the primary Y axis.
        Return sLine
    End Function


    ''' <summary>
    ''' Sets marker and value-label visibility of one series in a single call.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function
#End Region 'LINEA.

#Region "Botões Inicial e Parar"
    ''' <summary>
    ''' Starts logging: the 1 bit of gintOnLineStatus must be set, else a message from the string
    ''' table is shown, and a history file path must be chosen. Then the buttons flip and the 4 bit
    ''' is set, which cmdParar clears and the tool combo box checks.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        '
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'Avisa que é necessário selecionar um arquivo para ser gravado
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", vbExclamation)
            Exit Sub
        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", vbExclamation)
            Exit Sub
        End If
        '
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        gintOnLineStatus = gintOnLineStatus Or 4
        '
    End Sub

    ''' <summary>
    ''' Acts only while logging (cmdIniciar disabled); And Not 4 clears just that bit, so a status
    ''' of 5 becomes 1.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        '
        If Not cmdIniciar.Enabled Then
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            gintOnLineStatus = gintOnLineStatus And Not (4)
        End If
        '
    End Sub
#End Region '"Botões Inicial e Parar"

#Region "criado em maio de 2007 para carregar história"
    ''' <summary>
    ''' Shows frmHistorico, where a history file and sequence are chosen.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        '
        Dim lngIDEquipamento As Integer
        Dim strNomeEquipamento As String
        '
        lngIDEquipamento = Nothing
        strNomeEquipamento = String.Empty
        Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
        frmHistorico.Show()

    End Sub
#End Region 'criado em maio de 2007 para carregar história.

#Region "Data Ineicial"
    ''' <summary>
    ''' Each picker handler first rebuilds the window from the pickers, then stores the picker value
    ''' in its field.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = Me.dtpDataInicial.Value
    End Sub
#End Region 'Data Ineicial.

#Region "Time Final"
    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub
    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub
    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = Me.dtpTimeFinal.Value
    End Sub
#End Region 'Time Final.

#Region "Data Final"

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = Me.dtpDataFinal.Value
    End Sub
#End Region 'Data Final.

#Region "Time Ineicial"
    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = Me.dtpTimeInicial.Value
    End Sub
#End Region 'Time Ineicial.

#Region "Eventos das ferramentas "
    ''' <summary>
    ''' The X cursor value is an OLE automation date shown as a date; the Y value is rounded to 3
    ''' decimals, so 12.34567 shows as "12.346".
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
    End Sub

    ''' <summary>
    ''' The flag is set while the pickers are set to the current moment and the option lists are
    ''' filled, so those changes do not page the chart; the title shows the equipment name followed
    ''' by " Trend".
    ''' </summary>
    Private Sub frmWCC201_Chart_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        dtDataInicial = Me.dtpDataInicial.Value
        dtTimeInicial = Me.dtpTimeInicial.Value
        dtDataFinal = Me.dtpDataFinal.Value
        dtTimeFinal = Me.dtpTimeFinal.Value

        'Mostra o Nome do Equipamento na label do Chart
        Dim lngIDEquipamento As Integer
        Dim strNomeEquipamento As String
        '
        lngIDEquipamento = Nothing
        strNomeEquipamento = String.Empty

        Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
        Me.Text = strNomeEquipamento & " Trend"
        'A partir de Maio de 2008 posso carregar novamente os eventos dos controles sem esperar o primeiro click ou seja acionar os controles.
        Call Sub_LoadControls()

        fblnControlChart = False
        '
    End Sub

    ''' <summary>
    ''' Files without a Date_Time_Text column get one of 255 characters, and every row's Date_Time
    ''' is copied into it; later calls find the column and do nothing. The Finally block closes the
    ''' database even after the recordset was already closed.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        '
        Dim lngIDEquipamento As Integer
        Dim strNomeEquipamento As String
        Dim rs As Recordset
        Dim db As Database
        Dim strSQL As Object
        '
        lngIDEquipamento = Nothing
        strNomeEquipamento = String.Empty
        rs = Nothing
        db = Nothing
        strSQL = Nothing
        '
        Try
            '
            Application.UseWaitCursor = True
            Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
            'verifica se campo existe.
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend, Missing.Value, Missing.Value, Missing.Value)
            If MOD_FunBool_CampoExistente(db, "[" & strNomeEquipamento & "_Grafico]", "Date_Time_Text") = False Then
                Call Mod_SubAdicionaCampo(db, "[" & strNomeEquipamento & "_Grafico]", "Date_Time_Text", DataTypeEnum.dbText, 255, False, False, False)
                '
                strSQL = "SELECT * FROM [" & strNomeEquipamento & "_Grafico] ORDER BY IndexTotal ASC;"
                rs = db.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset, Missing.Value, Missing.Value)
                '
                If Not rs.EOF Then
                    Do While Not rs.EOF
                        rs.Edit()
                        ' Assigning the date value to the text field stores its string form, which
                        ' is what ScrollBar_ValueChanged compares against.
                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value
                        rs.Update()
                        rs.MoveNext()
                    Loop
                    rs.MoveLast()
                End If
                '
                rs.Close()
            End If
            Application.UseWaitCursor = False
            Exit Sub
            '
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            Call SubFechaHistorico(rs, db)
        End Try


    End Sub

    ''' <summary>
    ''' Fills the option lists, creates the two axis cursors and sets the defaults. Item order sets
    ''' the indexes other handlers switch on: in the tool list 1 is Data Zoom, 2 Data Cursor and 3
    ''' Scroll Bar, and each snap-mode index is cast directly to AxisValueSnapMode.
    ''' </summary>
    Private Sub Sub_LoadControls()
        '
        Dim lngIDEquipamento As Integer
        Dim strNomeEquipamento As String
        '
        lngIDEquipamento = Nothing
        strNomeEquipamento = String.Empty

        Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)

        ' [ Fill the cursor axes combobox
        Me.CursorPen.Items.Add("PesoBruto")
        Me.CursorPen.Items.Add("Saída 1")

        Me.CursorPen.Items.Add("Temperatura")

        ' ] Fill the cursor axes combobox

        Me.InteractivityToolComboBox.Items.Add("None")
        Me.InteractivityToolComboBox.Items.Add("Data Zoom")
        Me.InteractivityToolComboBox.Items.Add("Data Cursor")
        Me.InteractivityToolComboBox.Items.Add("Scroll Bar")
        Me.InteractivityToolComboBox.Items.Add("Zoom")
        Me.InteractivityToolComboBox.Items.Add("Offset")

        ' Fill the axis snap mode comboboxes
        Me.HorizontalAxisSnapModeComboBox.Items.Add("None")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        Me.VerticalAxisSnapModeComboBox.Items.Add("None")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Get the chart
        m_Chart = Me.chartControl.Charts.Item(0)

        ' [ Create the axes cursors 
        m_HorizontalAxisCursor = New Nevron.Chart.NAxisCursor
        ' Both cursors report through OnValueChanged, which refreshes both readout boxes.
        m_HorizontalAxisCursor.BeginEndAxis = StandardAxis.PrimaryY
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New Nevron.Chart.NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = StandardAxis.PrimaryX
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' ] Create the axes cursors 

        ' [ Set the defaults
        Me.MouseMoveCheckBox.Checked = True
        Me.CursorPen.SelectedIndex = 0
        Me.InteractivityToolComboBox.SelectedIndex = 0
        Me.HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        Me.VerticalAxisSnapModeComboBox.SelectedIndex = 0

        ' Get the default chart from which the cartesian axes are retrieved
        Dim chart As NChart = chartControl.Charts(0)

        ' The chart is put in the controller's selection so the interactive tools act on it.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

        ' ] Set the defaults
    End Sub
    ''' <summary>
    ''' Applies the snap modes, moves the cursors to the X axis and to the Y axis of the chosen pen
    ''' (0 red PrimaryY, 1 green SecondaryY, 2 blue custom axis), sets which mouse actions move the
    ''' cursors, and rebuilds the single range selection.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        '[ UpdateCursorFromControls
        Dim lngIDEquipamento As Integer
        Dim strNomeEquipamento As String
        '
        lngIDEquipamento = Nothing
        strNomeEquipamento = String.Empty

        Try
            Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
            ' [ Set the axis snap modes
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' Cursors are cleared from the previously chosen Y axis first, so switching pens never
            ' leaves a cursor on two axes.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' ] Set the axis snap modes

            ' [ Add the cursors to the appropriate axes

            If lngIDEquipamento = 24 Then
                Select Case CursorPen.SelectedIndex
                    Case 0
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                        primaryXAxis.Cursors.Clear()

                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 1
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)

                        primaryXAxis.Cursors.Clear()

                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)


                    Case 2
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)

                        primaryXAxis.Cursors.Clear()

                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                End Select
            Else
                Select Case CursorPen.SelectedIndex
                    Case 0
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                        primaryXAxis.Cursors.Clear()

                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 1
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)

                        primaryXAxis.Cursors.Clear()

                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)


                    Case 2
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)

                        primaryXAxis.Cursors.Clear()

                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 3
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)

                        primaryXAxis.Cursors.Clear()

                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)


                End Select
            End If



            ' ] Add the cursors to the appropriate axes

            ' [ Set the cursors mouse synchronization settings
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
            m_VerticalAxisCursor.SynchronizeOnMouseAction = MouseAction.None

            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If

            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
            End If
            ' ] Set the cursors mouse synchronization settings

            ' [ Add a range selection
            Dim cartesianChart As NCartesianChart = CType(Me.chartControl.Charts.Item(0), NCartesianChart)
            cartesianChart.RangeSelections.Clear()

            Dim rangeSelection As New NRangeSelection

            ' Set the axis ids
            rangeSelection.HorizontalAxisId = StandardAxis.PrimaryX
            rangeSelection.VerticalAxisId = StandardAxis.PrimaryY

            ' Set the axis snap modes
            rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Add the range selection
            cartesianChart.RangeSelections.Add(rangeSelection)
            ' ] Add a range selection

        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' Enables only the up-down of the chosen unit, then rebuilds the window ending at the end
    ''' pickers; optHoras and optDias route here too, and both the unchecked and the checked radio
    ''' raise CheckedChanged on a switch.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        ' [ Update the scale controls
        If optMinutos.Checked = True Then
            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False
        ElseIf optHoras.Checked = True Then
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False
        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True
        End If
        ' ] Update the scale controls

        ' [ Update thhe scale
        SubUpdateScalaTempoX()
        ' ] Update thhe scale
    End Sub

    ''' <summary>
    ''' Changing the window length rebuilds the window at once, keeping its end fixed.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        ' [ Update thhe scale
        SubUpdateScalaTempoX()
        ' ] Update thhe scale
    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        ' [ Update thhe scale
        SubUpdateScalaTempoX()
        ' ] Update thhe scale
    End Sub

    ''' <summary>
    ''' Scale visibility is changed only while not logging (cmdIniciar enabled).
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub
    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

            chartControl.Refresh()
        End If

    End Sub
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        '[ Add axes cursors
        Me.vertAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
        Me.horzAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
        '] Add axes cursors
    End Sub
    ''' <summary>
    ''' Replaces the chart's interactive tool with the one chosen: scroll, data zoom, data cursor
    ''' (which puts the cursors on their axes), scroll bar, zoom or offset; other choices remove the
    ''' cursors. The scroll bar is shown only for index 3.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        ' [ Update the SelectedIndexChanged
        Try
            Dim tool As NTool = Nothing
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0 'Axis Scroll
                    tool = New NAxisScrollTool()
                    '[ Remove any existing cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' ] Remove any existing cursors
                Case 1 'Data Zoom
                    Dim tool1 As NAxisScrollTool = New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(tool1)

                    Dim c As NChart = chartControl.Charts(0)
                    tool = m_DataZoomTool

                    '[ Remove any existing cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' ] Remove any existing cursors 
                Case 2 'Data Cursor
                    tool = m_DataCursorTool
                    '[ Add axes cursors
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    '] Add axes cursors
                Case 3 ' ScroBar
                    ' While logging (bit 4 set) the user is warned that scroll-bar mode stops
                    ' chart reloads; FunblnUpdateChartWCC201 keeps writing rows but skips the
                    ' reload in this mode.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", vbExclamation)
                    End If
                    tool = New NAxisScrollTool()
                    '[ Remove any existing cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' ] Remove any existing cursors
                    If cmdIniciar.Enabled Then

                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                        chartControl.Refresh()

                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If
                Case 4 ' Zoom
                    tool = New NZoomTool()
                    '[ Remove any existing cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' ] Remove any existing cursors 
                Case 5 ' Offset
                    tool = New NOffsetTool()
                    '[ Remove any existing cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' ] Remove any existing cursors 
            End Select

            If Not InteractivityToolComboBox.SelectedIndex = 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Tools are cleared before adding, so exactly the chosen tool is active.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()


        Catch ex As Exception
            MsgBox("Error Internal!", vbCritical)
        End Try
        '] 
    End Sub

    ''' <summary>
    ''' Every cursor-related control routes to UpdateCursorFromControls, which rebuilds the whole
    ''' cursor setup from all controls.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        ' [ Update cursors
        UpdateCursorFromControls()
        '] Update cursors
    End Sub
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        '[ Update cursors
        UpdateCursorFromControls()
        '] Update cursors
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        ' [ Update cursors
        UpdateCursorFromControls()
        ']
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        '[ Update the cursor
        UpdateCursorFromControls()
        ']
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        ' [ Update the cursor
        UpdateCursorFromControls()
        ']
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        ' [ Update the cursor
        UpdateCursorFromControls()
        ']
    End Sub

    ''' <summary>
    ''' Reloads the history sequence, which refreshes the stored extremes, removes the cursors,
    ''' turns off Y paging and fixes the PrimaryY range.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        Application.UseWaitCursor = True
        Call SubHistoricoWCC201Chart()
        Dim axisPrimaryY As NAxis = Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryY)
        ' remove axes cursors
        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()
        '
        Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        'rolagem off
        If chkShowScale.Checked Then
            ' The check box is forced off here, so the Else branch below always runs and uses the
            ' overall minimum and maximum.
            Me.chkShowScale.Checked = False
        End If
        If chkShowScale.Checked = True Then
            If fdbdMinValueEntrada = fdbdMaxValueEntrada Then
                fdbdMaxValueEntrada = fdbdMinValueEntrada + 10
            End If

            axisPrimaryY.View = New NRangeAxisView(New NRange1DD(fdbdMinValueEntrada, fdbdMaxValueEntrada), True, True)
        Else

            ' A flat range is widened by 10: if all six extremes are 20, the axis runs from 20 to
            ' 30.
            If fdblValorMax = fdblValorMin Then
                fdblValorMax = fdblValorMin + 10
            End If

            axisPrimaryY.View = New NRangeAxisView(New NRange1DD(fdblValorMin, fdblValorMax), True, True)
        End If

        If chkShowScale.Checked = True Then
            chkShowScale.Checked = False
        Else
            ' Toggling on and then off raises the check box handler twice, ending in
            ' ShowScale(False) when not logging, so the green and blue series are attached to
            ' PrimaryY again.
            Me.chkShowScale.Checked = True
            Me.chkShowScale.Checked = False
        End If

        chartControl.Refresh()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Saves the chart as a 500 by 400 JPEG at screen resolution to the chosen file and also copies
    ''' a JPEG to the clipboard; any failure shows a message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using sfdialog1 As New SaveFileDialog
            Try
                sfdialog1.InitialDirectory = gstrAppPath + "Working"
                sfdialog1.Filter = "(*.jpg)|*.jpg"
                sfdialog1.Title = "Salvar gráfico."

                If sfdialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim fname As String
                    fname = sfdialog1.FileName

                    Me.chartControl.ImageExporter.SaveToFile(fname, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    Me.chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat)

                End If

            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
        End Using
    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        ' [ Update thhe scale
        SubUpdateScalaTempoX()
        ' ] Update thhe scale
    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' Draws one page: a header line at the top of the margin area, the chart in between and a
    ''' footer line at the bottom. Example: margin height 1000 with header and footer 23 high places
    ''' a 954-high chart starting 23 below the top.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim pageRect As New System.Drawing.RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' Setup the font, string format and brush for the custom header.
        Dim headerText As String = "Custom Header"
        Dim footerText As String = "Custom Footer"
        Dim font As New Drawing.Font("Arial", 15)
        Dim stringBrush As System.Drawing.Brush = New SolidBrush(System.Drawing.Color.Black)

        Dim headerSize As Drawing.SizeF = ev.Graphics.MeasureString(headerText, font)
        Dim footerSize As Drawing.SizeF = ev.Graphics.MeasureString(footerText, font)

        ' Draw the header
        Dim headerRect As New System.Drawing.RectangleF(pageRect.Left, _
            pageRect.Top, _
            pageRect.Width, _
            headerSize.Height)

        ev.Graphics.DrawString(headerText, font, stringBrush, headerRect)

        ' Draw the chart in the middle of the available page rectangle.
        Dim chartRect As New NRectangleF(pageRect.Left, _
            headerRect.Bottom, _
            pageRect.Width, _
            pageRect.Height - headerSize.Height - footerSize.Height)

        ' Print the chart
        Dim printView As New NChartPrintView(Me.chartControl.Document, ev.Graphics)

        ' The print view renders the chart document onto the printer graphics and is disposed
        ' right after.
        printView.Print(chartRect)

        printView.Dispose()

        ' Draw the footer
        Dim footerRect As New Drawing.RectangleF(pageRect.Left, _
            pageRect.Bottom - footerSize.Height, _
            pageRect.Width, _
            footerSize.Height)
        ev.Graphics.DrawString(footerText, font, stringBrush, footerRect)

        font.Dispose()
        stringBrush.Dispose()
        '
    End Sub

    ''' <summary>
    ''' Page setup starts from the document's current settings; on Cancel nothing changes, otherwise
    ''' the settings are copied back and the preview renders through OnPrintPage.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        '
        Try
            Using pageDialog As New PageSetupDialog
            pageDialog.PrinterSettings = m_PrintDocument.PrinterSettings
            pageDialog.PageSettings = m_PrintDocument.DefaultPageSettings

            If pageDialog.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If

            m_PrintDocument.PrinterSettings = pageDialog.PrinterSettings
            m_PrintDocument.DefaultPageSettings = pageDialog.PageSettings

            Using printPreviewDialog As New PrintPreviewDialog
            printPreviewDialog.Document = m_PrintDocument
            printPreviewDialog.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        '
    End Sub

#End Region 'Print
End Class
