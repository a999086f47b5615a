' Records and plots trend readings for one monitored device. Each acquisition call appends a row
' of input, output and temperature values to a table named after the equipment in the selected
' history database, then redraws the current sequence. The history path instead loads one chosen
' sequence in full. Date and time pickers, unit radio buttons and count boxes set the visible X
' window as a paging view, and moving the scroll bar writes the window back into those controls.
' The flags fblnControlChart and fblnCameFromScroll stop those writes from feeding back into the
' window. Equipment code 25 adds a fourth series and axis throughout.
Imports DAO
Imports System.Math
Imports System.Data.OleDb
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom

''' <summary>
''' Initialize builds the chart, its Y axes and line series once, and each later load reuses them.
''' SubUpdateWUC211Chart and SubHistoricoWUC211Chart clear and refill the existing series rather
''' than creating new ones.
''' </summary>
Public Class frmWUC211_Chart

    ''' <summary>
    ''' Set to the control's first chart in Initialize and again in Sub_LoadControls.
    ''' CreateLineSeries adds series to it, so it must be assigned before any series is created.
    ''' </summary>
    Private m_Chart As Nevron.Chart.NChart
    ''' <summary>
    ''' The red axis is the chart's PrimaryY and carries Entrada. When scales are hidden, ShowScale
    ''' also scales the other series against it.
    ''' </summary>
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    ''' <summary>
    ''' A custom vertical axis created in Initialize that carries Temperatura in blue.
    ''' </summary>
    Private m_BlueAxis As NAxis
    ''' <summary>
    ''' Created only when the equipment code is 25, together with NlineSaida2. Otherwise both stay
    ''' Nothing, so the code that touches them sits behind the same code check.
    ''' </summary>
    Private m_BrownAxis As NAxis
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As Nevron.Chart.NDataBindingManager
    Private NlineEntrada As NLineSeries
    Private NlineSaida1 As NLineSeries
    Private NlineTemperatura As NLineSeries
    Private NlineSaida2 As NLineSeries
    Private dtDataInicial As Date
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date
    Private horzAxisCursor As Nevron.Chart.NAxisCursor = New Nevron.Chart.NAxisCursor
    Private vertAxisCursor As Nevron.Chart.NAxisCursor = New Nevron.Chart.NAxisCursor
    ''' <summary>
    ''' This cursor is attached to the X axis. Its value is an OLE Automation date, so it is shown
    ''' through DateTime.FromOADate. Sub_LoadControls creates it before any combo selection raises
    ''' UpdateCursorFromControls.
    ''' </summary>
    Private m_HorizontalAxisCursor As Nevron.Chart.NAxisCursor
    ''' <summary>
    ''' Attached to the Y axis of the pen chosen in CursorPen. Its value is shown rounded to three
    ''' decimals.
    ''' </summary>
    Private m_VerticalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_DataCursorTool As Nevron.Chart.WinForm.NDataCursorTool
    Private m_DataZoomTool As Nevron.Chart.WinForm.NDataZoomTool
    ''' <summary>
    ''' These hold the X axis and Y axis that currently carry the cursors. UpdateCursorFromControls
    ''' sets them, and the interactivity and reset handlers read them to clear the cursors.
    ''' </summary>
    Private primaryXAxis As Nevron.Chart.NAxis
    Private primaryYAxis As Nevron.Chart.NAxis
    ''' <summary>
    ''' The PrimaryX axis whose scroll bar events are wired in Initialize. ScrollBar_ValueChanged
    ''' reads its scroll value.
    ''' </summary>
    Private axis As Nevron.Chart.NAxis
    Private axisY As Nevron.Chart.NAxis
    ''' <summary>
    ''' True while code itself writes the date and time pickers (form load, UpdateAxis, history
    ''' load). During that time the pickers' ValueChanged handlers return at once instead of
    ''' rebuilding the paging view from values that are only partly written.
    ''' </summary>
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Per-series minimum and maximum of the last sequence loaded by SubHistoricoWUC211Chart, taken
    ''' from the plotted values.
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
    ''' The lowest and highest of the rounded per-series extremes, read from the sorted array in
    ''' SubHistoricoWUC211Chart. ResetAxesButton_Click uses them as the shared Y range.
    ''' </summary>
    Public fdblValorMax As Double = 0
    Public fdblValorMin As Double = 0

    '#########################################################################
    '################## Funções Principal                ################        
    '#########################################################################
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' The main form is set as MDI parent and shown before the chart is built, so this form
        ' opens as a child inside it.
        frmMain.Show()
        ' Initialize creates the axes and series. The handlers of this form rely on NlineEntrada
        ' and the axes, so it must run before them.
        Initialize()
        Me.lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")
        ' The data cursor and data zoom tools are created once and kept in fields. The
        ' interactivity combo reuses these instances each time they are selected.
        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()

    End Sub


    'Start chart plot
    Public Sub Initialize()
        Dim pintCodEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        ' Sub_GetIDandNomeEqui fills the equipment code and name through ByRef arguments. The code
        ' decides here whether the brown axis and Saida2 series exist, and other methods re-read
        ' it the same way before touching them.
        Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)

        Me.chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI

        ' Define a gradient fill for the background of the chart.
        Dim backgroundFill As New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, _
            Nevron.GraphicsCore.GradientVariant.Variant2, System.Drawing.Color.White, _
            System.Drawing.Color.FromArgb(234, 234, 244))
        Me.chartControl.BackgroundStyle.FillStyle = backgroundFill

        ' Create the header of the chart.
        Dim headerLabel As Nevron.Chart.NLabel = Me.chartControl.Labels.AddHeader("Trend")
        headerLabel.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        headerLabel.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        headerLabel.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        headerLabel.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        headerLabel.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        headerLabel.TextStyle.ShadowStyle.Color = Color.White
        headerLabel.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        headerLabel.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
            New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' Get the cartesian chart from the chart control.
        m_Chart = Me.chartControl.Charts(0)
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
            New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))
        ' Get the default two axes and create two more custom axes.
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' SecondaryY becomes the green axis and starts hidden. ShowScale later shows or hides the
        ' green, blue and brown axes together.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False
        ' A custom vertical axis is added in the same front-left dock zone as the standard Y axes,
        ' so each series can have its own scale.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False
        'Vendo o tipo de equipamento a MOnitorar
        If pintCodEquip = 25 Then
            m_BrownAxis = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_BrownAxis.Visible = False
        End If

        ' Each series is first detached from PrimaryY, and from SecondaryY and its own axis where
        ' given, by passing False. SubUpdateWUC211Chart and SubHistoricoWUC211Chart attach each
        ' one to its own axis once data is loaded.
        NlineEntrada = CreateLineSeries(Color.Red, Color.Red)
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"

        NlineSaida1 = CreateLineSeries(Color.Green, Color.Green)
        NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida1.Name = "Saida1"

        NlineTemperatura = CreateLineSeries(Color.Blue, Color.Blue)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineTemperatura.Name = "Temperatura"

        If pintCodEquip = 25 Then
            NlineSaida2 = CreateLineSeries(Color.Brown, Color.Brown)
            NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, False)
            NlineSaida2.Name = "Saida2"

        End If


        ' Each axis gets a linear scale coloured like its series, so a line can be matched to its
        ' axis by colour. Only the red scale draws grid lines, on the left and back walls.
        ' AjusteScalaEixos replaces these configurators on every data load.
        Dim redConfigurator As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = redConfigurator
        redConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        redConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        redConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        redConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        redConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        redConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)

        Dim greenConfigurator As New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = greenConfigurator
        greenConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        greenConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        greenConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        greenConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        greenConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)

        Dim blueConfigurator As New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = blueConfigurator
        blueConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        blueConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        blueConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        blueConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        blueConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)

        If pintCodEquip = 25 Then
            Dim brownConfigurator As New NLinearScaleConfigurator()
            m_BrownAxis.ScaleConfigurator = brownConfigurator
            brownConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
            brownConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
            brownConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
            brownConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
            brownConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        End If

        ' UpdateAxisAnchors must run after all axes exist, because it docks each one, including
        ' the brown axis when the code is 25.
        UpdateAxisAnchors()


        Me.chartControl.Refresh()

        ' The PrimaryX scroll bar drives paging. Moving it copies the window into the pickers and
        ' readouts, and its reset button reloads the whole history sequence.
        axis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)

        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged

        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        'Printer
        m_PrintDocument = New Printing.PrintDocument()
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage


    End Sub
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
        ' Reset reloads the whole history sequence, which rebuilds the paging view to span all its
        ' rows. The wait cursor covers the database read.
        Application.UseWaitCursor = True

        SubHistoricoWUC211Chart()

        Application.UseWaitCursor = False

    End Sub
    ''' <summary>
    ''' Runs when the X scroll bar moves. It refreshes visibility and legend, copies the new window
    ''' to the pickers, then looks up the row whose stored date text equals the scroll position. In
    ''' Scroll Bar mode it shows the values of the checked pens.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim db As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing
        Try
            ' This flag stops the picker writes in UpdatePreviewChart from re-entering
            ' SubUpdateScalaTempoXFromDateTimePicker. It is cleared in the Finally block.
            fblnCameFromScroll = True
            Dim pintCodEquip As Integer = 0
            Dim pstrNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)
            ShowSeriesChart()
            UpdatePreviewChart()
            ' The scroll value is an OLE Automation date. Its ToString form must equal
            ' date_Time_Text exactly for the query to return a row. A position between samples
            ' returns nothing and leaves the value boxes as they were.
            Dim dtValue As Date = Date.FromOADate(axis.ScrollBar.Value)
            'buscar dados do banco
            Dim stringConexao As String
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            ' Only rows of the history sequence currently chosen in gstructDadosTrend can match.
            stringConexao = "SELECT * FROM [" + pstrNomeEquip + "_grafico] WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND date_Time_Text = '" & dtValue.ToString & "';"

            rs = db.OpenRecordset(stringConexao, RecordsetTypeEnum.dbOpenDynaset)
            ' Index 3 is the Scroll Bar entry added in Sub_LoadControls. The row values are shown
            ' only in that mode, while the cursor readouts below update in every mode.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                If Not rs.EOF Then
                    If chkEntrada.Checked Then
                        txtEntrada.Text = rs.Fields("Entrada").Value
                    Else
                        txtEntrada.Text = String.Empty
                    End If
                    If chkSaida1.Checked Then
                        txtSaida1.Text = rs.Fields("Saida1").Value
                    Else
                        txtSaida1.Text = String.Empty
                    End If
                    ' The Saida2 column is read only for code 25, the only case where its text box
                    ' is made visible.
                    If pintCodEquip = 25 Then
                        If chkSaida2.Checked Then
                            txtSaida2.Text = rs.Fields("Saida2").Value
                        Else
                            txtSaida2.Text = String.Empty
                        End If
                    End If
                    If chkTemp.Checked Then
                        txtTemp.Text = rs.Fields("Temperatura").Value
                    Else
                        txtTemp.Text = String.Empty
                    End If
                    txtAxisX.Text = dtValue.ToString
                End If
            End If

            XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
        Catch ex As Exception
            ' Any failure, such as a missing file or table, is only printed. The Finally block
            ' still clears the flag and closes whatever was opened.
            Debug.Print("Error: ScrollBar_ValueChanged ")
        Finally
            fblnCameFromScroll = False
            If rs IsNot Nothing Then rs.Close()
            If db IsNot Nothing Then db.Close()
        End Try
    End Sub
    Private Sub UpdatePreviewChart()
        Try

            ' The PrimaryX paging view is read back as a date/time view. If it is of another type
            ' the result is Nothing, the next line throws, and the empty Catch below ends the
            ' method silently.
            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView = IIf(TypeOf (chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView) Is  _
               Nevron.Chart.NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)

            Dim time As DateTime = pagingView.Begin
            ' The date and the time pickers both receive the full begin and end moments. With
            ' fblnCameFromScroll set by ScrollBar_ValueChanged, their handlers leave the window
            ' alone.
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin
            Dim tsLength As New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + tsLength
            dtpTimeFinal.Value = pagingView.Begin + tsLength
            ' Whole days of the difference count as hours. For example, 26 h shows as 26:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The largest non-zero unit of the window picks the radio button and its count. For
            ' example, 1 day 3 h selects Dias with 1, and 2 h 30 min selects Horas with 2. The day
            ' count is capped at the box's Maximum. A window under one minute changes neither
            ' control.
            Dim ts As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            If (System.Math.Abs(ts.Days) > 0) Then
                ' Checking a radio button raises optMinutos_CheckedChanged, and changing nUDHoras
                ' or nUDMinutos raises their handlers. Each of these calls SubUpdateScalaTempoX.
                ' nUDDias has no such call.
                optDias.Checked = True
                nUDDias.Value = Math.Min(ts.Days, nUDDias.Maximum)
            Else
                If (System.Math.Abs(ts.Hours) > 0) Then
                    optHoras.Checked = True
                    nUDHoras.Value = ts.Hours
                Else
                    If (System.Math.Abs(ts.Minutes) > 0) Then
                        optMinutos.Checked = True
                        nUDMinutos.Value = ts.Minutes
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    'atualiza o intervalo de exibição do chart
    Private Sub SubUpdateScalaTempoX()
        Try

            ' End and start are rebuilt from the date picker's day and the time picker's clock
            ' time, because each pair splits one moment over two controls.
            Dim dtDataFinal As DateTime = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, _
               dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtDataInicial As DateTime = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, _
               dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim tsDuracao As TimeSpan = dtDataFinal - dtDataInicial

            ' A span of zero or less, or a chart that is not built yet, leaves the current window
            ' unchanged.
            If (tsDuracao.TotalSeconds <= 0 Or m_Chart Is Nothing) Then
                Return
            End If
            Dim tsTime As TimeSpan
            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView

            ' The window ends at the picked end time and reaches back by the count in the enabled
            ' unit box. For example, an end of 10:30 with Horas = 2 gives a 2-hour view starting
            ' 08:30. The start pickers matter here only for the span check above.
            If (Me.optMinutos.Checked = True) Then
                tsTime = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - tsTime, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))
                pagingView.Enabled = True
            ElseIf (Me.optHoras.Checked = True) Then
                tsTime = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - tsTime, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))
                pagingView.Enabled = True
            Else
                tsTime = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - tsTime, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day))
                pagingView.Enabled = True
            End If
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView


            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' One NAxisScrollTool is added only when the controller holds none, so repeated calls
            ' do not stack scroll tools.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            Dim time As DateTime = pagingView.Begin
            ' The pickers are rewritten to the new bounds. Each write raises its ValueChanged
            ' handler, which calls SubUpdateScalaTempoXFromDateTimePicker unless a caller has
            ' already set fblnControlChart or fblnCameFromScroll.
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin
            Dim tsLength As New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + tsLength
            dtpTimeFinal.Value = pagingView.Begin + tsLength
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


            Me.chartControl.Refresh()
        Catch ex As Exception
            ' Any failure shows a generic message, and whatever was already applied to the chart
            ' stays.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub
    'atualiza o intervalo de exibição do chart
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            ' Returns while code is writing the pickers or mirroring a scroll, so only edits made
            ' by the user reach the chart.
            If fblnControlChart Or fblnCameFromScroll Then
                Exit Sub
            End If

            Dim dtDataFinal As DateTime = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, _
               dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtDataInicial As DateTime = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, _
               dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim tsDuracao As TimeSpan = dtDataFinal - dtDataInicial

            ' An end before the start is refused with a message. An end equal to the start changes
            ' nothing.
            If (tsDuracao.TotalDays < 0) Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If (tsDuracao.TotalSeconds = 0) Then
                Return
            End If

            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView = Nothing

            ' The view starts at the picked start, and its length is the largest non-zero unit of
            ' the span, with the rest dropped. For example, 1 day 5 h gives a 1-day view, 3 h 20
            ' min a 3-hour view, and 45 s a 45-second view. The duration box below still shows the
            ' full span, for example 29:00:00 for 1 day 5 h.
            If tsDuracao.Days > 0 Then

                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, New Nevron.NDateTimeSpan(Fix(tsDuracao.Days), Nevron.NDateTimeUnit.Day))
                pagingView.Enabled = True

            ElseIf tsDuracao.Hours > 0 Then

                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, New Nevron.NDateTimeSpan(Fix(tsDuracao.Hours), Nevron.NDateTimeUnit.Hour))
                pagingView.Enabled = True

            ElseIf tsDuracao.Minutes > 0 Then

                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, New Nevron.NDateTimeSpan(Fix(tsDuracao.Minutes), Nevron.NDateTimeUnit.Minute))
                pagingView.Enabled = True

            Else

                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, New Nevron.NDateTimeSpan(Fix(tsDuracao.Seconds), Nevron.NDateTimeUnit.Second))
                pagingView.Enabled = True

            End If

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())


            MaskedTextBox1.Text = Format(Fix((dtDataFinal - dtDataInicial).TotalHours), "00") & ":" & Format((dtDataFinal - dtDataInicial).Minutes, "00") & ":" & Format((dtDataFinal - dtDataInicial).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The radio button and its count follow the same largest-unit rule as
            ' UpdatePreviewChart, so the span controls reflect the range the user picked.
            Dim ts As TimeSpan = dtDataFinal - dtDataInicial

            If (System.Math.Abs(ts.Days) > 0) Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(ts.Days, nUDDias.Maximum)
            Else
                If (System.Math.Abs(ts.Hours) > 0) Then
                    optHoras.Checked = True
                    nUDHoras.Value = ts.Hours
                Else
                    If (System.Math.Abs(ts.Minutes) > 0) Then
                        optMinutos.Checked = True
                        nUDMinutos.Value = ts.Minutes
                    End If
                End If
            End If

            Me.chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Docks every Y axis in the front-left zone so the coloured scales line up on the left side.
    ''' The brown axis exists, and is docked, only for code 25.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            Dim pintCodEquip As Integer = 0
            Dim pstrNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            If pintCodEquip = 25 Then
                m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            End If
            Me.chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    'Mostra as linhas no chart
    Private Sub ShowSeriesChart()
        ' Rebuilds the legend by hand from the check boxes. The legend is set to manual mode and
        ' cleared, then one coloured item is added per checked pen, so it lists only visible
        ' lines, in a fixed order.
        Try
            Dim pintCodEquip As Integer = 0
            Dim pstrNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)

            ' Create legend.
            Dim legend As Nevron.Chart.NLegend = Me.chartControl.Legends(0)
            legend.Visible = True
            legend.Mode = Nevron.Chart.LegendMode.Manual
            legend.Data.Items.Clear()

            If Me.chkEntrada.Checked Then
                Me.NlineEntrada.Visible = True
                'Create legend items for the first series
                Dim legendItemBF As New NLegendItemCellData() With {.Text = "Entrada", .MarkShape = Nevron.Chart.LegendMarkShape.Rectangle}
                With legendItemBF.MarkLineStyle
                    .Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .Color = Color.Red
                End With
                legend.Data.Items.Add(legendItemBF)
            Else
                ' An unchecked pen is hidden and its value box emptied, so no reading is shown
                ' next to a hidden line.
                Me.NlineEntrada.Visible = False
                txtEntrada.Text = String.Empty
            End If
            If Me.chkSaida1.Checked Then
                'Create legend items for the second one
                Dim legendItemAF As New NLegendItemCellData() With {.Text = "Saida1", .MarkShape = Nevron.Chart.LegendMarkShape.Rectangle}
                With legendItemAF.MarkLineStyle
                    .Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .Color = Color.Green
                End With
                legend.Data.Items.Add(legendItemAF)

                Me.NlineSaida1.Visible = True
            Else
                Me.NlineSaida1.Visible = False
                txtSaida1.Text = String.Empty
            End If
            If Me.chkTemp.Checked Then
                'Create legend items for the third one
                Dim legendItemH As New NLegendItemCellData() With {.Text = "Temperatura", .MarkShape = Nevron.Chart.LegendMarkShape.Rectangle}
                With legendItemH.MarkLineStyle
                    .Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .Color = Color.Blue
                End With
                legend.Data.Items.Add(legendItemH)
                Me.NlineTemperatura.Visible = True
            Else
                Me.NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If
            ' Saida2 and its check box take part only for code 25, because NlineSaida2 exists only
            ' then.
            If pintCodEquip = 25 Then
                If Me.chkSaida2.Checked Then
                    'Create legend items for the fourth one
                    Dim legendItemS2 As New NLegendItemCellData() With {.Text = "Saida2", .MarkShape = Nevron.Chart.LegendMarkShape.Rectangle}
                    With legendItemS2.MarkLineStyle
                        .Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                        .Color = Color.Brown
                    End With
                    legend.Data.Items.Add(legendItemS2)
                    Me.NlineSaida2.Visible = True
                Else
                    Me.NlineSaida2.Visible = False
                    txtSaida2.Text = String.Empty
                End If
            End If
            Me.chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    'Ajusta a escala de X 
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        If m_Chart Is Nothing Then
            Exit Sub
        End If
        Try
            ' The table must come sorted by IndexTotal, so its first and last rows hold the oldest
            ' and newest sample times. An empty table makes this lookup throw, and the Catch
            ' blocks only print the error.
            Dim dtDataFinal As Date = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            Dim dtDataInicial As Date = pDT_Inicial.Rows(0).Item("Date_Time")

            Dim tsDuracao As TimeSpan = dtDataFinal - dtDataInicial
            Dim tsTime As TimeSpan
            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView
            ' The window ends at the newest sample and reaches back by the count in the enabled
            ' unit box, so a live redraw keeps the latest data in view. For example, with Minutos
            ' = 15 and the newest sample at 14:40, the view runs from 14:25 to 14:40.
            If optMinutos.Checked = True Then
                tsTime = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - tsTime, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))


            ElseIf optHoras.Checked = True Then
                tsTime = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - tsTime, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))

            Else
                tsTime = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - tsTime, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day))

            End If
            pagingView.Enabled = True

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The flag makes the picker handlers return at once while the start and end values are
            ' written, each in two steps.
            fblnControlChart = True
            'carrega campo de horario
            Me.lblTimeInicial.Text = Format(dtDataFinal - tsTime, "HH:mm:ss")
            Me.dtpTimeInicial.Value = dtDataFinal - tsTime
            Me.dtpDataInicial.Value = dtDataFinal - tsTime

            Dim dt1 As DateTime = dtDataFinal - tsTime
            'carrega campo de horario
            Me.lblTimeFinal.Text = Format(dtDataFinal, "HH:mm:ss")
            Me.dtpTimeFinal.Value = dtDataFinal
            Me.dtpDataFinal.Value = dtDataFinal

            'carrega campo de duração
            Me.MaskedTextBox1.Text = Format(Fix((dtDataFinal - dt1).TotalHours), "00") & ":" & Format((dtDataFinal - dt1).Minutes, "00") & ":" & Format((dtDataFinal - dt1).Seconds, "00")
            fblnControlChart = False
            Me.chartControl.Refresh()
        Catch ex As IndexOutOfRangeException
            Debug.Print(ex.Message)
        Catch ex2 As Exception
            Debug.Print(ex2.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one sample row to the equipment's chart table and refreshes the live display. It
    ''' then passes at most one pending form-show request to the main form's timer.
    ''' </summary>
    Public Function FunblnUpdateChartWUC211(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim plngSequenceNumber As Integer = 0
        Dim plngSeqIndex As Integer = 0
        Dim pstrQuaryString As String = ""
        Dim psngValor As Single = 0

        On Error GoTo l0

        Dim pintCodEquipamento As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintCodEquipamento, pstrNomeEquip)
        Dim plngSeqIndexTotal As Integer = 0
        Dim db As DAO.Database = Nothing

        Dim rs As DAO.Recordset = Nothing
        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' The whole table is opened sorted by IndexTotal, so MoveLast lands on the newest row,
        ' whose counters are continued.
        pstrQuaryString = "SELECT * FROM [" + pstrNomeEquip + "_grafico] ORDER BY IndexTotal ASC;"
        rs = db.OpenRecordset(pstrQuaryString, RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then

            rs.MoveLast()

            plngSeqIndexTotal = CInt(rs.Fields("IndexTotal").Value)
            plngSeqIndex = CInt(rs.Fields("Index").Value)
            plngSequenceNumber = CInt(rs.Fields("Sequencia").Value)

            ' Index counts rows within one Sequencia, and IndexTotal counts rows over the whole
            ' table. Both advance by one. An empty table starts all three counters at 1.
            plngSeqIndex = plngSeqIndex + 1
            plngSeqIndexTotal = plngSeqIndexTotal + 1

        Else

            plngSeqIndexTotal = 1
            plngSeqIndex = 1
            plngSequenceNumber = 1

        End If
        ' Index wraps at 32768. For example, a last row with Sequencia 4 and Index 32767 gives a
        ' new row with Sequencia 5 and Index 1, while IndexTotal keeps rising. The live chart
        ' plots only the new sequence, so it starts again from that row.
        If plngSeqIndex = 32768 Then
            plngSequenceNumber = plngSequenceNumber + 1
            plngSeqIndex = 1
        End If
        rs.AddNew()
        rs.Fields("Sequencia").Value = plngSequenceNumber
        rs.Fields("Index").Value = plngSeqIndex
        ' Varredura and Tipo_Grafico are written as 1 on every row stored here.
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = plngSeqIndexTotal
        ' On a read error the row is still stored, with zero for input, output 1 and temperature,
        ' so the sample keeps its place on the time axis.
        If pblnErrorLeitura Then
            rs.Fields("Entrada").Value = 0
            rs.Fields("Saida1").Value = 0
            rs.Fields("Temperatura").Value = 0
        Else

            ' Each reading is fetched from the equipment's Modbus table in Trab.mdb by its
            ' mnemonic through MDBFunSng_GetValueFromConfig. The same value goes into the row and,
            ' if its pen is checked, into the matching text box.
            pstrQuaryString = "SELECT * FROM [" + pstrNomeEquip + "_Modbus] WHERE Mnemonico = 'EAI1' ;"
            psngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", pstrQuaryString, "Mnemonico")
            rs.Fields("Entrada").Value = psngValor
            If chkEntrada.Checked Then
                txtEntrada.Text = psngValor
            Else
                txtEntrada.Text = String.Empty
            End If

            pstrQuaryString = "SELECT * FROM [" + pstrNomeEquip + "_Modbus] WHERE Mnemonico = 'VOUT1' ;"
            psngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", pstrQuaryString, "Mnemonico")
            rs.Fields("Saida1").Value = psngValor
            If chkSaida1.Checked Then
                txtSaida1.Text = psngValor
            Else
                txtSaida1.Text = String.Empty
            End If
            If pintCodEquipamento = 25 Then
                pstrQuaryString = "SELECT * FROM [" + pstrNomeEquip + "_Modbus] WHERE Mnemonico = 'VOUT2' ;"
                psngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", pstrQuaryString, "Mnemonico")
                rs.Fields("Saida2").Value = psngValor
                If chkSaida2.Checked Then
                    txtSaida2.Text = psngValor
                Else
                    txtSaida2.Text = String.Empty
                End If
            End If
            pstrQuaryString = "SELECT * FROM [" + pstrNomeEquip + "_Modbus] WHERE Mnemonico = 'TAMB' ;"
            psngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", pstrQuaryString, "Mnemonico")
            rs.Fields("Temperatura").Value = psngValor
            If chkTemp.Checked Then
                txtTemp.Text = psngValor
            Else
                txtTemp.Text = String.Empty
            End If

        End If
        ' Date_Time and date_Time_Text come from one Date.Now reading.
        ' ScrollBar_ValueChanged matches rows on the text column.
        Dim pdtAgora As Date = Date.Now
        rs.Fields("Date_Time").Value = pdtAgora
        rs.Fields("date_Time_Text").Value = pdtAgora.ToString()
        rs.Fields("Tipo_Equip").Value = pintCodEquipamento

        rs.Update()

        rs.Close()
        rs = Nothing
        db.Close()
        db = Nothing
        ' In Scroll Bar mode (index 3) the row is stored but the series are not reloaded, so the
        ' window being browsed stays still. In any other mode the scroll bar is hidden and the
        ' current sequence is redrawn.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False

            SubUpdateWUC211Chart(plngSequenceNumber)
        End If

        ' Only the first raised flag in this chain is handled per call. It is cleared, its number
        ' is written to the main form's timer Interval, and the timer is enabled. Any other raised
        ' flags wait for later calls.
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
                                        If gblnShowfrmMonitoraAlarmeWUI101 Then
                                            gblnShowfrmMonitoraAlarmeWUI101 = False
                                            frmMain.tmrFormShow.Interval = 10
                                            frmMain.tmrFormShow.Enabled = True

                                        Else
                                            If gblnShowfrmConfigWUI101 Then
                                                gblnShowfrmConfigWUI101 = False
                                                frmMain.tmrFormShow.Interval = 11
                                                frmMain.tmrFormShow.Enabled = True

                                            Else
                                                If gblnShowfrmConfigWUC401 Then
                                                    gblnShowfrmConfigWUC401 = False
                                                    frmMain.tmrFormShow.Interval = 12
                                                    frmMain.tmrFormShow.Enabled = True

                                                Else
                                                    If gblnShowfrmConfigI200 Then
                                                        Debug.Print("Ativando a tela Config I200")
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
        FunblnUpdateChartWUC211 = True
        Exit Function
' Any error lands here, is printed, and any open recordset and database are closed. The function then returns False.
l0:
        Debug.Print(Err.Description)
        If Not rs Is Nothing Then rs.Close()
        If Not db Is Nothing Then db.Close()
    End Function

    ''' <summary>
    ''' Restores the chart menu item and toolbar button, and clears the history file path so Iniciar
    ''' asks for a file again. It also closes the history form if that is open.
    ''' </summary>
    Private Sub frmWUC211_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
    End Sub

    'Mostra o grafico com os dados recebidos
    Public Sub SubUpdateWUC211Chart(ByVal pintSequence As Integer)
        ' Redraws the live chart from one sequence. Every row of that Sequencia is read through
        ' OLE DB in IndexTotal order. Each series takes its own value column as Y and the shared
        ' Date_Time column as X, and UpdateAxis then sets the window to end at the newest row.
        Try
            Dim pintCodEquip As Integer = 0
            Dim pstrNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)

            Dim connection As New OleDbConnection()
            Dim command As New OleDbCommand()
            Dim adapter As New OleDbDataAdapter()
            connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " + gstructDadosTrend.strPathFileHistoricoTrend
            command.Connection = connection
            command.CommandText = "Select * From [" + pstrNomeEquip + "_Grafico] WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
            ' The sequence number is passed as a positional parameter. The Jet OLE DB provider
            ' matches ? markers by order, not by the name given here.
            command.Parameters.AddWithValue("@Sequencia", pintSequence)
            adapter.SelectCommand = command

            ' Read the data from the database
            Dim table As New DataTable()
            adapter.Fill(table)

            ' Values and XValues are cleared before each fill, so a series holds exactly the rows
            ' of this sequence. Both come from the same table, so the points pair up by row
            ' position.
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(table, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(table, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(table, "Saida1")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(table, "Date_Time")


            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(table, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(table, "Date_Time")

            If pintCodEquip = 25 Then
                NlineSaida2.Values.Clear()
                NlineSaida2.Values.FillFromDataTable(table, "Saida2")
                NlineSaida2.XValues.Clear()
                NlineSaida2.XValues.FillFromDataTable(table, "Date_Time")

            End If

            AjusteScalaEixos()

            ' RoundToTickMax and RoundToTickMin off make the X axis end at the data extremes, not
            ' at rounded ticks. "HH" is the 24-hour field, so 14:05 is labelled 14:05.
            Dim datetimeConfigurator As New NDateTimeScaleConfigurator()

            datetimeConfigurator.EnableUnitSensitiveFormatting = False
            datetimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With datetimeConfigurator
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)
                .LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = datetimeConfigurator

            ' Diplay the line series on which ever axes you like
            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            If pintCodEquip = 25 Then
                MostrarMarcador_Valor(NlineSaida2, False, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
                NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, True)
            End If

            ' UpdateAxis reads the first and last rows of the filled table, so it runs before the
            ' table is disposed. ShowSeriesChart and ShowScale then apply the check boxes.
            UpdateAxis(table)

            ShowSeriesChart()

            'Mostra as escalas
            ShowScale(chkShowScale.Checked)

            chartControl.Refresh()

            connection.Dispose()
            command.Dispose()
            adapter.Dispose()
            table.Dispose()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub
    'Mostra as escalas
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        ' With scales shown, the green, blue and brown axes are visible and each series is scaled
        ' only on its own axis. With scales hidden, those axes disappear and Saida1, Temperatura
        ' and Saida2 are also scaled against the red PrimaryY, so the lines share one visible
        ' range.
        Try
            Dim pintCodEquip As Integer = 0
            Dim pstrNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)

            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            If pintCodEquip = 25 Then

                m_BrownAxis.Visible = pblnShow
            End If
            If pblnShow Then
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
                If pintCodEquip = 25 Then
                    NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)

                End If

            Else
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
                If pintCodEquip = 25 Then
                    NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, True)

                End If
            End If
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try


    End Sub

    ''' <summary>
    ''' Loads the history sequence chosen in gstructDadosTrend and shows it whole. The series are
    ''' filled as in SubUpdateWUC211Chart, but the window starts at the first row and spans the full
    ''' duration. Afterwards the per-series and overall extremes are stored for
    ''' ResetAxesButton_Click.
    ''' </summary>
    Public Sub SubHistoricoWUC211Chart()
        Try
            Dim pintCodEquip As Integer = 0
            Dim pstrNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)
            ' The flag stays set until the pickers have received the loaded range, so their
            ' handlers do not rebuild the window along the way.
            fblnControlChart = True
            Dim connection As New OleDbConnection()
            Dim command As New OleDbCommand()
            Dim adapter As New OleDbDataAdapter()
            connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " + gstructDadosTrend.strPathFileHistoricoTrend
            command.Connection = connection
            command.CommandText = "Select * From [" + pstrNomeEquip + "_Grafico] " & _
            " Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            command.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            adapter.SelectCommand = command

            ' Read the data from the database
            Dim table As New DataTable()
            adapter.Fill(table)

            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(table, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(table, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(table, "Saida1")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(table, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(table, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(table, "Date_Time")

            If pintCodEquip = 25 Then
                NlineSaida2.Values.Clear()
                NlineSaida2.Values.FillFromDataTable(table, "Saida2")
                NlineSaida2.XValues.Clear()
                NlineSaida2.XValues.FillFromDataTable(table, "Date_Time")

            End If


                AjusteScalaEixos()

                Dim datetimeConfigurator As New NDateTimeScaleConfigurator()

                datetimeConfigurator.EnableUnitSensitiveFormatting = False
                datetimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
                With datetimeConfigurator
                    .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)
                    .LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)
                End With

                m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = datetimeConfigurator

                ' Diplay the line series on which ever axes you like
                MostrarMarcador_Valor(NlineEntrada, False, False)
                NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

                MostrarMarcador_Valor(NlineSaida1, False, False)
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)

                MostrarMarcador_Valor(NlineTemperatura, False, False)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
                NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
                If pintCodEquip = 25 Then
                    MostrarMarcador_Valor(NlineSaida2, False, False)
                    NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                    NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
                    NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, True)
                End If

            If m_Chart Is Nothing Then
                Exit Sub
            End If
            'Ajustar range
            Dim dtDataFinal As Date = table.Rows(table.Rows.Count - 1).Item("Date_Time")
            Dim dtDataInicial As Date = table.Rows(0).Item("Date_Time")

            Dim tsDuracao As TimeSpan = dtDataFinal - dtDataInicial

            Dim tsTime As TimeSpan
            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView = Nothing

            ' The view covers the whole span, measured in its largest non-zero unit with the rest
            ' dropped. SmallChange is about one twentieth of the span in the next smaller unit: 3
            ' days gives 72 / 20 = 3.6, truncated to 3 hours; 2 hours gives 6 minutes; 10 minutes
            ' gives 30 seconds. A span under one minute matches no branch and leaves the paging
            ' view Nothing.
            If tsDuracao.Days > 0 Then

                tsTime = New TimeSpan(0, tsDuracao.Days, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, New Nevron.NDateTimeSpan(Fix(tsDuracao.Days), Nevron.NDateTimeUnit.Day))
                pagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix((tsDuracao.Days * 24) / 20)), Nevron.NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

            ElseIf tsDuracao.Hours > 0 Then

                tsTime = New TimeSpan(0, tsDuracao.Hours, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, New Nevron.NDateTimeSpan(Fix(tsDuracao.Hours), Nevron.NDateTimeUnit.Hour))
                pagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix((tsDuracao.Hours * 60) / 20)), Nevron.NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

            ElseIf tsDuracao.Minutes > 0 Then

                tsTime = New TimeSpan(0, tsDuracao.Minutes, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, New Nevron.NDateTimeSpan(Fix(tsDuracao.Minutes), Nevron.NDateTimeUnit.Minute))
                pagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix((tsDuracao.Minutes * 60) / 20)), Nevron.NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            'carrega campo de horario
            Me.lblTimeInicial.Text = Format(dtDataInicial, "HH:mm:ss")
            ' fblnControlChart is still True here, so writing the start and end pickers does not
            ' trigger SubUpdateScalaTempoXFromDateTimePicker.
            Me.dtpTimeInicial.Value = dtDataInicial
            Me.dtpDataInicial.Value = dtDataInicial

            ' dt1 equals dtDataInicial, so the duration field shows the full span. Whole days
            ' count as hours.
            Dim dt1 As DateTime = dtDataFinal - tsDuracao
            'carrega campo de horario
            Me.lblTimeFinal.Text = Format(dtDataFinal, "HH:mm:ss")
            Me.dtpTimeFinal.Value = dtDataFinal
            Me.dtpDataFinal.Value = dtDataFinal

            'carrega campo de duração
            Me.MaskedTextBox1.Text = Format(Fix((dtDataFinal - dt1).TotalHours), "00") & ":" & Format((dtDataFinal - dt1).Minutes, "00") & ":" & Format((dtDataFinal - dt1).Seconds, "00")

            ShowSeriesChart()
            chartControl.Refresh()

            connection.Dispose()
            command.Dispose()
            adapter.Dispose()
            table.Dispose()

            fblnControlChart = False
            ' Runs after the flag is cleared. It adds and fills date_Time_Text in files that lack
            ' it, which ScrollBar_ValueChanged needs for its lookups.
            Sub_CheckFieldDate_Time_Text()
            ' FindMaxValue and FindMinValue return a position, which is read back through
            ' Values.Item to get the value itself.
            fdbdMaxValueEntrada = CDbl(NlineEntrada.Values.Item(NlineEntrada.Values.FindMaxValue))
            fdbdMinValueEntrada = CDbl(NlineEntrada.Values.Item(NlineEntrada.Values.FindMinValue))
            fdbdMaxValueSaida1 = CDbl(NlineSaida1.Values.Item(NlineSaida1.Values.FindMaxValue))
            fdbdMinValueSaida1 = CDbl(NlineSaida1.Values.Item(NlineSaida1.Values.FindMinValue))
            fdbdMaxValueTAMB = CDbl(NlineTemperatura.Values.Item(NlineTemperatura.Values.FindMaxValue))
            fdbdMinValueTAMB = CDbl(NlineTemperatura.Values.Item(NlineTemperatura.Values.FindMinValue))
            ' New Integer(n) gives indexes 0 to n, so the array has six slots for three series and
            ' eight when Saida2 is present, one slot per extreme. CInt rounds to the nearest
            ' integer, with halves going to the even one, so 37.6 becomes 38 and 12.5 becomes 12.
            Dim variables As Integer = 0
            If pintCodEquip = 25 Then
                fdbdMaxValueSaida2 = CDbl(NlineSaida2.Values.Item(NlineSaida2.Values.FindMaxValue))
                fdbdMinValueSaida2 = CDbl(NlineSaida2.Values.Item(NlineSaida2.Values.FindMinValue))
                variables = 7
            Else
                variables = 5
            End If

            ' Crear un arreglo con cinco variables
            Dim arr As Array = New Integer(variables) {}
            arr.SetValue(CInt(fdbdMaxValueEntrada), 0)
            arr.SetValue(CInt(fdbdMaxValueSaida1), 1)
            arr.SetValue(CInt(fdbdMaxValueTAMB), 2)
            arr.SetValue(CInt(fdbdMinValueTAMB), 3)
            arr.SetValue(CInt(fdbdMinValueEntrada), 4)
            arr.SetValue(CInt(fdbdMinValueSaida1), 5)
            If pintCodEquip = 25 Then
                arr.SetValue(CInt(fdbdMaxValueSaida2), 6)
                arr.SetValue(CInt(fdbdMinValueSaida2), 7)
            End If
            ' After the ascending sort, slot 0 holds the lowest rounded extreme and the last slot
            ' the highest. For example, maxima 40, 12, 30 and minima 18, 0, 5 sort to 0, 5, 12,
            ' 18, 30, 40, giving a minimum of 0 and a maximum of 40.
            ordenacaoPorInsercao(arr)
            fdblValorMax = arr(variables)
            fdblValorMin = arr(0)

        Catch ioEx As IndexOutOfRangeException
            Debug.Print(ioEx.Message)
            fblnControlChart = False
        Catch ex As Exception
            Debug.Print(ex.Message)
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Sorts ascending in place by insertion. Each element is lifted out as key, and larger
    ''' elements before it shift one slot right until its place is found. For 5, 2, 9: the 2 moves
    ''' ahead of the 5, and the 9 stays, giving 2, 5, 9. Values are compared as Integer. Arrays of
    ''' zero or one element are left unchanged.
    ''' </summary>
    Private Sub ordenacaoPorInsercao(ByRef arr As Array)
        Dim key As Integer = 0
        Dim pos As Integer = 0

        For i As Integer = 1 To arr.Length - 1
            key = arr.GetValue(i)
            pos = i - 1

            ' AndAlso stops the comparison once pos reaches -1, so index -1 is never read.
            While (pos >= 0 AndAlso CInt(arr.GetValue(pos)) > key)
                arr.SetValue(arr.GetValue(pos), pos + 1)
                pos = pos - 1
            End While

            arr.SetValue(key, pos + 1)
        Next i
    End Sub
    'ajusta as escalas de medidas do Y
    Private Sub AjusteScalaEixos()
        ' Gives each Y axis a new linear configurator in its series' colour on every data load,
        ' replacing the ones from Initialize and adding the label format.
        Dim pintCodEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)

        Dim linearConfigurator As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        ' "#0.##" keeps at least one integer digit and at most two decimals. For example, 3.14159
        ' shows as 3.14, 0.5 as 0.5, and 7 as 7.
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        linearConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        If pintCodEquip = 25 Then
            linearConfigurator = New NLinearScaleConfigurator()
            m_BrownAxis.ScaleConfigurator = linearConfigurator
            linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
            linearConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
            linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
            linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
            linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
            linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        End If
    End Sub

    ''' <summary>
    ''' Lets the date/time scale choose its label unit among seconds, minutes, hours and days, with
    ''' unit-sensitive formatting. Returns at once while m_DateTimeScale holds no scale.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If
        ' The ArrayList is copied item by item into a typed NDateTimeUnit array, the form
        ' AutoDateTimeUnits takes.
        Dim autoDateTimeUnits As New ArrayList(New Nevron.NDateTimeUnit() {Nevron.NDateTimeUnit.Second, Nevron.NDateTimeUnit.Minute, Nevron.NDateTimeUnit.Hour, Nevron.NDateTimeUnit.Day})
        Dim units As Nevron.NDateTimeUnit() = New Nevron.NDateTimeUnit(autoDateTimeUnits.Count - 1) {}
        For i As Integer = 0 To units.Length - 1
            Try
                units(i) = CType(autoDateTimeUnits(i), Nevron.NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units

        m_Chart.Refresh()

    End Sub


    ''' <summary>
    ''' Adds a line series to m_Chart, so m_Chart must already be set. UseXValues places each point
    ''' at its own X value, the Date_Time column, instead of at its row index. Markers and value
    ''' labels are styled here, but MostrarMarcador_Valor switches both off once data is loaded.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim Series As NLineSeries
        Series = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        Series.UseXValues = True
        Series.BorderStyle.Color = darkColor
        Series.DataLabelStyle.Format = "<value> <label>"
        Series.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        Series.DataLabelStyle.ArrowStrokeStyle.Width = New Nevron.GraphicsCore.NLength(0, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        Series.DataLabelStyle.ArrowLength = New Nevron.GraphicsCore.NLength(2.5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        Series.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8)
        Series.DataLabelStyle.Visible = True
        Series.InflateMargins = True
        Series.MarkerStyle.Visible = True
        Series.MarkerStyle.BorderStyle.Color = darkColor
        Series.MarkerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(darkColor)
        Series.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder
        Series.MarkerStyle.Width = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        Series.MarkerStyle.Height = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)

        Return Series
    End Function


    ''' <summary>
    ''' Switches point markers and value labels together for one series. Every call in this form
    ''' passes False for both.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function

    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        'Ver se foi selecionado um arquivo para salvar o histórico.

        'Ver se o programa está OnLine
        If (gintOnLineStatus And &H1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
        ElseIf IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & _
            vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & _
             vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
        Else
            ' Starting sets the bit with value 4 in gintOnLineStatus, the same bit the
            ' interactivity handler tests before its warning. Only Parar stays active. Several
            ' handlers treat an enabled Iniciar button as not logging.
            cmdIniciar.Enabled = False
            cmdHistorico.Enabled = False
            cmdParar.Enabled = True
            gintOnLineStatus = gintOnLineStatus Or 4
        End If

    End Sub

    ''' <summary>
    ''' Acts only while logging, that is while Iniciar is disabled. It clears the bit with value 4
    ''' and enables Iniciar and Histórico again.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        If cmdIniciar.Enabled = True Then

        Else
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            gintOnLineStatus = gintOnLineStatus And Not 4

        End If

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim pintCodEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)

        frmHistorico.Show()
    End Sub

    ''' <summary>
    ''' Each picker change first rebuilds the window from all four pickers, then records the
    ''' picker's value in its form field.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value

    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()

        dtDataFinal = dtpDataFinal.Value
      
    End Sub


    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value

    End Sub


    ''' <summary>
    ''' Shared by both cursors. The X cursor holds an OLE Automation date and is shown as a date
    ''' string. The Y cursor is rounded to three decimals, so 12.34567 shows as 12.346.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()


    End Sub

    Private Sub frmWUC211_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' fblnControlChart stays True while the four pickers are set to the current time, because
        ' each write would otherwise rebuild the paging view. The title is built from the
        ' equipment name.
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        Dim pintCodEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)
        Me.Text = pstrNomeEquip & " Trend"

        ' Sub_LoadControls runs while the flag is still set and fills the combos, whose selection
        ' changes wire the cursors.
        Sub_LoadControls()
        fblnControlChart = False

    End Sub

   
    ''' <summary>
    ''' Adds a 255-character text column, Date_Time_Text, to the chart table when it is missing, and
    ''' copies each row's Date_Time into it so older files can be searched by
    ''' ScrollBar_ValueChanged. Files that already have the column are left untouched.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim db As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing
        Try
            ' The wait cursor is switched off on both the success path and the error path.
            Application.UseWaitCursor = True
            Dim pintCodEquip As Integer = 0
            Dim pstrNomeEquip As String = ""


            Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)

            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            If Not MOD_FunBool_CampoExistente(db, "[" & pstrNomeEquip & "_Grafico]", "Date_Time_Text") Then
                Call Mod_SubAdicionaCampo(db, "[" & pstrNomeEquip & "_Grafico]", "Date_Time_Text", DataTypeEnum.dbText, 255, False, False, False)


                Dim stringConexao As String

                stringConexao = "SELECT * FROM [" + pstrNomeEquip + "_Grafico] ORDER BY IndexTotal ASC;"
                rs = db.OpenRecordset(stringConexao, RecordsetTypeEnum.dbOpenDynaset)

                If Not rs.EOF Then
                    Do While Not rs.EOF()
                        rs.Edit()
                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value
                        rs.Update()
                        rs.MoveNext()
                    Loop
                    rs.MoveLast()

                End If
            End If

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            If rs IsNot Nothing Then rs.Close()
            If db IsNot Nothing Then db.Close()
        End Try

    End Sub
    Private Sub Sub_LoadControls()
        Dim pintCodEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)


        ' The pen order here matches the Case numbers in UpdateCursorFromControls: 0 red, 1 green,
        ' 2 blue, 3 brown.
        CursorPen.Items.Add("Entrada")
        CursorPen.Items.Add("Saída 1")
        CursorPen.Items.Add("Temperatura")
        If pintCodEquip = 25 Then
            CursorPen.Items.Add("Saída 2")
            chkSaida2.Visible = True
            txtSaida2.Visible = True
        End If

        ' Item order is fixed. InteractivityToolComboBox_SelectedIndexChanged,
        ' ScrollBar_ValueChanged and FunblnUpdateChartWUC211 test these positions by number, and 3
        ' means Scroll Bar.
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' UpdateCursorFromControls casts the snap mode index straight to AxisValueSnapMode, so
        ' these entries follow that enum's order.
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        m_Chart = chartControl.Charts(0)

        ' Both cursors are created before any Checked or SelectedIndex assignment below. Each of
        ' those assignments raises UpdateCursorFromControls, which attaches the cursors.
        m_HorizontalAxisCursor = New Nevron.Chart.NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryY)
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New Nevron.Chart.NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        MouseMoveCheckBox.Checked = True
        ' CursorPen is selected before the interactivity combo because its handler sets
        ' primaryXAxis and primaryYAxis, and the interactivity handler clears cursors on those
        ' axes.
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim chart As Nevron.Chart.NChart = chartControl.Charts(0)
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub

    'Update Chart after the user changes his choice of cursor and axes snap modes through the User Interface
    Private Sub UpdateCursorFromControls()
        ' Moves the cursor pair to the pen chosen in CursorPen. The horizontal cursor goes on
        ' PrimaryX, and the vertical one on that pen's Y axis. The mouse sync flags and the range
        ' selection are rebuilt on every call.
        Try
            Dim pintCodEquip As Integer = 0
            Dim pstrNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(pintCodEquip, pstrNomeEquip)
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' The previous pen's Y axis loses its cursor first, so switching pens leaves the
            ' vertical cursor on one axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' With code 24 the pen list has three entries, so only pens 0 to 2 are handled. The
            ' other branch also handles pen 3, which the list offers only for code 25.
            If pintCodEquip = 24 Then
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

            ' The sync flags start from zero and are OR-ed together from the three check boxes.
            ' With Down and Move checked, the cursors follow both mouse presses and mouse moves.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Down
            End If
            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Up
            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Move
            End If

            Dim cartesianChart As NCartesianChart = CType(Me.chartControl.Charts(0), NCartesianChart)
            cartesianChart.RangeSelections.Clear()

            ' The range selection always uses PrimaryX and PrimaryY, with the same snap modes as
            ' the cursors, whichever pen is selected.
            Dim rangeSelection As New NRangeSelection()
            rangeSelection.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
            rangeSelection.VerticalAxisId = Fix(StandardAxis.PrimaryY)
            rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            cartesianChart.RangeSelections.Add(rangeSelection)
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all three unit radio buttons. Only the count box of the checked unit stays
    ''' enabled, and the window is rebuilt back from the end time.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked = True Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If

        SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Changing the minute count rebuilds the window at once, and the hour box below does the same.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        ' Scale visibility is applied here only while Iniciar is enabled. While logging,
        ' SubUpdateWUC211Chart applies the check box on each redraw.
        If cmdIniciar.Enabled Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        Else
        End If
    End Sub

    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        Else
        End If

    End Sub

    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks


    End Sub

    ''' <summary>
    ''' Installs one controller tool matching the selection. After the Select, Tools is cleared and
    ''' the chosen tool added. The X scroll bar is hidden in every mode except Scroll Bar.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try
            ' Add tool into the controller.
            Dim tool As NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    ' None
                    tool = New NAxisScrollTool()
                    ' Every mode except Data Cursor removes the cursors from the axes
                    ' UpdateCursorFromControls attached them to.
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select
                Case 1
                    ' Data Zoom
                    Dim AxisScrollTool As New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(AxisScrollTool)
                    Dim chart As Nevron.Chart.NChart = chartControl.Charts(0)
                    tool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                   

                    Exit Select
                Case 2
                    ' Data Cursor

                    tool = m_DataCursorTool
                    ' Data Cursor puts both cursors back on the current pen's axes.
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Exit Select
                Case 3
                    ' Choosing Scroll Bar while the bit with value 4 is set shows a warning.
                    ' FunblnUpdateChartWUC211 then keeps storing rows without redrawing the
                    ' series.
                    If (gintOnLineStatus And &H4) = &H4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda" & _
                        " continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If
                    ' Scroll Bar
                    tool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The scroll bar and its reset button are made usable only while Iniciar is
                    ' enabled.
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

                    Exit Select
                Case 4
                    ' Zoom
                    tool = New NZoomTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                   

                    Exit Select
                Case 5
                    ' Offset
                    tool = New NOffsetTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select
            End Select

            If Not InteractivityToolComboBox.SelectedIndex = 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)

        End Try
    End Sub

    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Reloads the current history sequence and resets the view. The cursors are removed, Y paging
    ''' is turned off, the scales are hidden so each series shares PrimaryY, and PrimaryY is fixed
    ''' to the overall extremes found by SubHistoricoWUC211Chart.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Application.UseWaitCursor = True
        SubHistoricoWUC211Chart()

        ' Get the first axis
        Dim axis As Nevron.Chart.NAxis = Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()
        Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        'apenas para fazer reset corretamente, sem zoon e no tamanho correto
        If chkShowScale.Checked Then
            chkShowScale.Checked = False
        End If

        If chkShowScale.Checked Then
            ' Force a specific value range on the axis.
            If fdbdMinValueEntrada = fdbdMaxValueEntrada Then
                fdbdMaxValueEntrada = fdbdMinValueEntrada + 10
            End If

            axis.View = New NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdbdMinValueEntrada, fdbdMaxValueEntrada), True, True)
        Else
            'Se não for selecionado mostrar scala, corrigir o zoon
            'resetar zoom
            ' Force a specific value range on the axis.
            If fdblValorMax = fdblValorMin Then
                ' Equal extremes are widened by 10, so a minimum and maximum of 5 and 5 become a
                ' range of 5 to 15.
                fdblValorMax = fdblValorMin + 10
            End If
            axis.View = New NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdblValorMin, fdblValorMax), True, True)
        End If
        If chkShowScale.Checked Then
            chkShowScale.Checked = False
        Else
            ' Checking and then unchecking raises CheckedChanged twice. While Iniciar is enabled
            ' this runs ShowScale again, ending with the scales hidden.
            chkShowScale.Checked = True
            chkShowScale.Checked = False

        End If
        ' Update the chart control to reflect our changes
        chartControl.Refresh()

        Application.UseWaitCursor = False
    End Sub


    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Saves the chart as a 500 by 400 JPEG at screen resolution to the chosen file, starting in
    ''' the Working folder under the application path. It also copies the same image to the
    ''' clipboard as JPEG.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using dlgSalvar As New SaveFileDialog
            Try
                dlgSalvar.InitialDirectory = gstrAppPath & "Working"
                dlgSalvar.Filter = "(*.jpg)|*.jpg"
                dlgSalvar.Title = "Salvar gráfico."
                Dim dlgResult As DialogResult = dlgSalvar.ShowDialog(Me)

                If dlgResult = Windows.Forms.DialogResult.OK Then
                    Dim path As String = dlgSalvar.FileName
                    Me.chartControl.ImageExporter.SaveToFile(path, New Nevron.GraphicsCore.NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution, New Nevron.GraphicsCore.NJpegImageFormat())
                    Me.chartControl.ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat())
                End If

            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub
    ''' <summary>
    ''' Lays out each page from top to bottom: header text, the chart in the space left, then footer
    ''' text. The chart area is the margin box minus both text heights. For example, a margin box
    ''' 1000 units high with 25-unit text lines gives the chart 950 units, starting 25 below the top
    ''' margin.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        'Get print area rectangle.
        Dim printBounds As New System.Drawing.RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, _
            ev.MarginBounds.Width, ev.MarginBounds.Height)

        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"
        Dim printFont As New System.Drawing.Font("Arial", 15)
        Dim printBrush As System.Drawing.Brush = New SolidBrush(System.Drawing.Color.Black)
        Dim headerSize As System.Drawing.SizeF = ev.Graphics.MeasureString(header, printFont)
        Dim footerSize As System.Drawing.SizeF = ev.Graphics.MeasureString(footer, printFont)

        'Get the header area.
        Dim headerRect As New System.Drawing.RectangleF(printBounds.Left, printBounds.Top, printBounds.Width, headerSize.Height)

        'Draw the header (assume header is string)
        ev.Graphics.DrawString(header, printFont, printBrush, headerRect)

        'Get print view area.
        Dim printViewRect As New Nevron.GraphicsCore.NRectangleF(printBounds.Left, headerRect.Bottom, _
            printBounds.Width, printBounds.Height - headerSize.Height - footerSize.Height)

        'Create print view.
        Dim printView As New Nevron.Chart.View.NChartPrintView(Me.chartControl.Document, ev.Graphics)
        ' The print view draws the chart document onto the page's Graphics inside the computed
        ' rectangle and is disposed right after.
        printView.Print(printViewRect)
        printView.Dispose()

        'Get the footer area.
        Dim footerRect As New System.Drawing.RectangleF(printBounds.Left, printBounds.Bottom - footerSize.Height, printBounds.Width, _
            footerSize.Height)

        'Draw the footer (assume footer is string).
        ev.Graphics.DrawString(footer, printFont, printBrush, footerRect)

        'Finally dispose the font and brush.
        printFont.Dispose()
        printBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Shows page setup using the print document's current settings, applies the result, then opens
    ''' a preview whose pages come from OnPrintPage. Cancelling the setup skips the preview.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try


            Using setupDlg As New System.Windows.Forms.PageSetupDialog()
                setupDlg.PrinterSettings = m_PrintDocument.PrinterSettings
                setupDlg.PageSettings = m_PrintDocument.DefaultPageSettings

                Dim dlgResult As DialogResult = setupDlg.ShowDialog()
                If dlgResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

                m_PrintDocument.PrinterSettings = setupDlg.PrinterSettings
                m_PrintDocument.DefaultPageSettings = setupDlg.PageSettings
            End Using

            Using previewDlg As New PrintPreviewDialog()
                previewDlg.Document = m_PrintDocument
                previewDlg.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
